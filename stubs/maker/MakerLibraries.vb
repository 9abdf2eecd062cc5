' Stand-ins for two of the maker's other libraries that the module calls by class name: the support
' department's order library (clsJiwon) and the fee-calculation module (clsCalcModule). They do none
' of those modules' work: they answer so that the module's own code goes on.
Namespace Global.pelnodexModCommon

    Public Class clsJiwon
        ''' <summary>Support-department check flags of the orders: kept by that module, nothing to do here.</summary>
        Public Shared Sub GdChkUpdate(Gubun As String, Saup As String, Chart As String, Weibgu As String, Yuhyung As String, Jinchal As String, Ymd As String, Optional Hanbang As Boolean = False, Optional labCheck As Boolean = False)
        End Sub

        Public Class YakGuk
            ''' <summary>No dispensing-pharmacy row is known here: 0.</summary>
            Public Shared Function GetChAutoFromJoje(chTbl As String, jrAuto As Double, jyAuto As Double, Gubun As String, Hanbang As Boolean) As Double
                Return 0
            End Function

            Public Shared Sub DCOutageSetting(chTbl As String, clhAuto As Double, Gubun As String, Ilto As Double, Haesu As Integer, Chongto As Integer, a As Double, b As Double, c As Double)
            End Sub
        End Class
    End Class

    Public Class clsCalcModule
        ''' <summary>No price formula is known here: "" and the amounts as they were.</summary>
        Public Shared Function getYsFormula(Gubun As String, ysCode As String, Ymd As String, ByRef Jy23 As Object, ByRef Jy24 As Object, ByRef Jy35 As Object, ByRef Jy39 As Object) As String
            Return ""
        End Function
    End Class

End Namespace
