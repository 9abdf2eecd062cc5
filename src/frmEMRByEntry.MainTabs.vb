' Guards and follows switches between main tabs. Before a switch, it may run the 수납마감 status check
' for part "8" users. If that passes, leaving the 간호기록 or Vital Sign tab with unsaved edits brings
' up a save prompt. After a switch, it runs sTab_Main_Changed, reloads the sheets for the visit
' date and recolours frmJd_ib for the schedule date.
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup
Imports DevComponents.DotNetBar
Imports pelnodexModCommon

Partial Public Class frmEMRByEntry

    Private Sub stab_Main_SelectedTabChanging(sender As Object, e As TabStripTabChangingEventArgs) Handles stab_Main.SelectedTabChanging
        If Not FormLoadChk Then Return

        Dim vMsg As String

        Dim sFymd As String = Format(Schedule, "yyyyMMdd")

        '수납 마감 처리
        If BaseListR.수납마감.사용 AndAlso CurrentUser.Part = "8" Then
            ' A non-empty message only ends this handler early. e.Cancel is not set, so the tab
            ' still changes, but the unsaved-edit prompts below are skipped.
            vMsg = PStatusData.GetCheckMsg(CurrentUser, Patient.Saup, Patient.Chart, "1", sFymd, Patient.ibymd)
            If vMsg <> "" Then
                Exit Sub
            End If
        End If

        Dim oldTab As String = e.OldTab.Text
        Select Case oldTab
            Case "간호기록"
                If frmNurseRecord.EditExists Then
                    If Msg("저장되지 않은 간호기록이 존재합니다. 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") =
                       DialogResult.Yes Then

                        frmNurseRecord.mSave(True)
                    End If
                End If
                ' EditExists is cleared after a Yes or a No answer, so declining the save stops
                ' later prompts for the same edits.
                frmNurseRecord.EditExists = False

            Case "Vital Sign"
                If frmVital.EditExists Then
                    If Msg("저장되지 않은 Vital Sign이 존재합니다. 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") =
                       DialogResult.Yes Then

                        frmVital.mSave(True)
                    End If
                End If
                frmVital.EditExists = False
        End Select

    End Sub

    Private Sub stab_Main_SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs) Handles stab_Main.SelectedTabChanged
        ' When tabMoving is Nothing the test yields Nothing, which If treats as False, so the
        ' handler goes on.
        If tabMoving?.IsWorking Then Return

        If FormLoadChk = False Then Exit Sub

        Call sTab_Main_Changed()

        SheetSearch(Patient.Ymd, False, False)

        frmJd_ib.SetColor_BsDataExists(Format(Schedule, "yyyyMMdd"))
    End Sub

End Class
