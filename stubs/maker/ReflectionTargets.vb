' Stand-ins for the classes of the maker's other DLLs that the module loads by name through
' DllReflection/DllRef: cspDaysOrder.clsDaysOrder, cspSeek.clsSeek, cspEMRAuth.clsEMRAuth,
' pelnodexEMRJiwon.clsEMRJiwon, pelnodexHIEClient.clsHIEClient, pelnodexPreCheck.clsSmartCheck /
' clsPreCheck, pelnodexWonmu.clsWonmu and cspEMRNewViewer.clsEMRNewViewer. Screens open a plain
' window showing what they were handed; services answer "nothing done".

Namespace Global.cspDaysOrder
    Public Class clsDaysOrder
        ''' <summary>The batch signing list: its stand-in window (no certificate service here, nothing is signed).</summary>
        Public Sub batchCertList(ParamArray args() As Object)
            Dim f As New ComPublic.StandInForm("일괄전자서명")
            f.ShowArgs("batchCertList", args)
            f.Show()
        End Sub
    End Class
End Namespace

Namespace Global.cspSeek
    Public Class clsSeek
        ''' <summary>Code help window: the stand-in window closes without a choice, so nothing is picked.</summary>
        Public Function dpSearch(wsrec As Object, con As Object, ByRef helpData As String, dpGubun As String, ByRef result As String) As Boolean
            Dim f As New ComPublic.StandInForm("코드도움")
            f.ShowArgs("dpSearch", dpGubun)
            f.ShowDialog()
            result = ""
            Return False
        End Function
    End Class
End Namespace

Namespace Global.cspEMRAuth
    Public Class clsEMRAuth
        ''' <summary>Signature capture: no signature pad here, so no image is written and the request is not signed.</summary>
        Public Function EMRSignRequest(signFile As String, appPath As String) As Boolean
            Return False
        End Function
        Public Sub SignUpdate(con As Object, query As String, column As String, img As Image)
        End Sub
    End Class
End Namespace

Namespace Global.pelnodexEMRJiwon
    Public Class clsEMRJiwon
        Public Sub LabResultList(user As Object)
            Dim f As New ComPublic.StandInForm("일자별결과리스트")
            f.ShowArgs("LabResultList", user)
            f.Show()
        End Sub
        ''' <summary>Lab code making of the support module: not part of this module.</summary>
        Public Sub labCodeMaking(gdAuto As Double)
        End Sub
    End Class
End Namespace

Namespace Global.pelnodexHIEClient
    Public Class clsHIEClient
        Public Sub consentChecking(ParamArray args() As Object)
            Dim f As New ComPublic.StandInForm("진료정보교류 동의")
            f.ShowArgs("consentChecking", args.Skip(3).ToArray)
            f.Show()
        End Sub
    End Class
End Namespace

Namespace Global.pelnodexPreCheck
    ''' <summary>Pre-checks of the smart-check service: nothing found.</summary>
    Public Class clsSmartCheck
        Public Function smartCheckFromJinryo(ParamArray args() As Object) As Boolean
            Return False
        End Function
    End Class
    Public Class clsPreCheck
        Public Function preCheckFromJinryo(pHandle As Integer, ByRef preCheckMessage As String) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace Global.pelnodexWonmu
    Public Class clsWonmu
        Public Sub NameBandSend(chart As String)
            Dim f As New ComPublic.StandInForm("화재대피유형")
            f.ShowArgs("NameBandSend", chart)
            f.ShowDialog()
        End Sub
    End Class
End Namespace

Namespace Global.cspEMRNewViewer
    Public Class clsEMRNewViewer
        Public Sub EMRFieldList(user As Object, ymd As String)
            Dim f As New ComPublic.StandInForm("EMR 필드")
            f.ShowArgs("EMRFieldList", user, ymd)
            f.Show()
        End Sub
        Public Sub EMRViewer(user As Object, chart As String, ymd As String)
            Dim f As New ComPublic.StandInForm("EMR 뷰어")
            f.ShowArgs("EMRViewer", user, chart, ymd)
            f.Show()
        End Sub
    End Class
End Namespace
