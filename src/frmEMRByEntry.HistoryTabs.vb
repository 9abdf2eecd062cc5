' Responds to a change of tab in the history strip by preparing and refreshing the child form
' behind the tab. With no chart loaded, it sends the user back to stabi_History. The 약수가 tab
' copies the user and patient context into frmYscode before calling Tab_Click. Each code-search
' tab calls Environment_Setting, mCancle and CodeSearch in that order, passing its own mode string
' "1", "2" or "3".
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports DevComponents.DotNetBar
Imports ComPublic

Partial Public Class frmEMRByEntry

    ''' <summary>
    '''     프로그램 이력 정보를 보여준다.
    ''' </summary>
    Private Sub stab_History_SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs) Handles stab_History.SelectedTabChanged
        If Not FormLoadChk Then Return

        ' Without a chart number, no tab's search can run, so the strip is pulled back to
        ' stabi_History.
        If Patient.Chart = "" Then
            stab_History.SelectedTab = stabi_History
            Return
        End If

        Select Case stab_History.SelectedTab.Text
            ' 과거력 has no action here; it only matches so it falls through quietly.
            Case "과거력"
            Case "약수가"
                With frmYscode
                    .mUsrR = CurrentUser
                    .Hanbang = Hanbang
                    .Weibgu = Patient.Weibgu
                    .Jinchal = ""
                    ' A Weibgu of "1" takes its date from Admission.Chungymd. Any other value,
                    ' blank included, uses the visit date Patient.Ymd.
                    If Trim(.Weibgu) = "1" Then
                        .Ymd = Admission.Chungymd
                    Else
                        .Ymd = Patient.Ymd
                    End If
                    .PGName = PGNAME
                    .Saup = Patient.Saup
                End With
                frmYscode.Tab_Click()
            Case "분류별"
                frmCodeSearch_Bunryu.Environment_Setting("1")
                frmCodeSearch_Bunryu.mCancle("1")
                frmCodeSearch_Bunryu.CodeSearch()
            Case "상병별"
                frmCodeSearch_Skcode.Environment_Setting("2")
                frmCodeSearch_Skcode.mCancle("2")
                frmCodeSearch_Skcode.CodeSearch()
            Case "묶음별"
                frmCodeSearch_McCode.Environment_Setting("3")
                frmCodeSearch_McCode.mCancle("3")
                frmCodeSearch_McCode.CodeSearch()
        End Select
    End Sub

End Class
