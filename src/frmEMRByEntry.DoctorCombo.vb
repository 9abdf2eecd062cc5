' Ties com_Jinchal to the search. After a user pick it refreshes frmJd_ib, then searches the
' entered chart with the selected values and the schedule date.
Imports System.Windows
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports pelnodexModComSpread.Module1

Partial Public Class frmEMRByEntry

    Private Sub com_Jinchal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles com_Jinchal.SelectedIndexChanged
        If itemValueChanged Then Exit Sub

        If FormLoadChk = False Then Exit Sub
        ' Only changes made while the combo has focus go on. Selections set by code stop here.
        If com_Jinchal.Focused = False Then Exit Sub

        Call frmJd_ib.mSearch()

        If txt_Chart.Text <> "" Then
            Call mSearch(txt_Chart.Text, CStr(com_Yuhyung.SelectedValue), CStr(com_Jinchal.SelectedValue), Format(Schedule, "yyyyMMdd"), "", "", 0, 0, False)
        End If
    End Sub

End Class
