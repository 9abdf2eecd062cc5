' Stand-in for the maker's doctor's-order-sheet printing (ComPublic DoctorOrderPrint): instead of
' printing it opens a plain window that shows what would be printed for whom and for which day.

Namespace Global.ComPublic

    Public Enum DoctorOrderPrintType
        All
        Entire
        QPrescriptionQUInpatOrderDrug
        QPrescriptionQUInjectionDrug
    End Enum

    Public Class DoctorOrderPrint
        Public PrintType As DoctorOrderPrintType = DoctorOrderPrintType.All
        Public Preview As Boolean
        Private ReadOnly jr As Object, it As Object, wj As Object, hanbang As Boolean

        Public Sub New(jr As Object, it As Object, wj As Object, hanbang As Boolean)
            Me.jr = jr : Me.it = it : Me.wj = wj : Me.hanbang = hanbang
        End Sub

        Public Sub OrderPrintReady(ymd As String)
            Dim f As New StandInForm("의사지시서 출력")
            f.ShowArgs("OrderPrintReady", ymd, PrintType.ToString, If(Preview, "미리보기", "출력"), jr, wj)
            f.Show()
        End Sub
    End Class

End Namespace
