Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports System.Windows
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Partial Public Class frmEMRByEntry

    ''' <summary>
    ''' The common-form buttons open the fixed form their code names for the current patient;
    ''' 서식메인 opens the forms' main list (empty code).
    ''' </summary>
    Private Sub btnCommonFormMain_Click(sender As Object, e As EventArgs) Handles btnCommonFormMain.Click, btnFall.Click, btnFall2.Click, btnBed.Click, btnAche.Click,
                                                                                 btnMMSE.Click, btnGDS.Click, btnCDR.Click, btnJJD.Click, btnDeDiaper.Click
        ' The code stays "" when no case matches, so the patient check below is skipped and
        ' ShowFixedForm runs even when no patient is selected.
        Dim formCode As String = ""
        ' sender is an Object, so .Name is resolved by late binding at run time; each case
        ' compares against the button's own Name.
        Select Case sender.Name
            Case btnFall.Name : formCode = "낙상"
            Case btnFall2.Name : formCode = "낙상사고"
            Case btnBed.Name : formCode = "욕창"
            Case btnAche.Name : formCode = "통증"
            Case btnMMSE.Name : formCode = "MMSE"
            Case btnGDS.Name : formCode = "GDS"
            Case btnCDR.Name : formCode = "CDR"
            Case btnJJD.Name : formCode = "중증도"
            Case btnDeDiaper.Name : formCode = "탈기저귀"
        End Select
        ' Only a named form needs a patient. For the main list, control goes on to ShowFixedForm
        ' without any check.
        If formCode <> "" AndAlso Not PatientSelected() Then Exit Sub
        FormManager.ShowFixedForm(CurrentUser, Patient, Admission, formCode, EMRSIGN, EMRSignAuto)
        ' This runs after ShowFixedForm returns, for every button handled here, including the main
        ' list.
        InjukSetting_FixedFormData(Patient.Ymd)
    End Sub

    Private Function PatientSelected() As Boolean
        ' A blank or whitespace-only Chart counts as no patient. The user is warned before False
        ' is returned, so callers only need to exit.
        If Trim(Patient.Chart) <> "" Then Return True
        Msg("환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
        Return False
    End Function

    ''' <summary>
    ''' PickUp and Acting switch the ward list to its tab of that tag; the list then calls
    ''' ListTabSelectedEvent.
    ''' </summary>
    Private Sub btnPickUp_Click(sender As Object, e As EventArgs) Handles btnPickUp.Click, btnActing.Click
        ' The test is by reference, so only btnActing maps to "ACTING". IIf returns Object, which
        ' is converted to String here.
        Dim tag As String = IIf(sender Is btnActing, "ACTING", "PICKUP")
        For Each t In frmJd_ib.Tab_Main.Tabs
            ' Appending "" turns a Nothing tag into "". Each matching tab is selected in turn, so
            ' the last match wins; with no match the selection is unchanged.
            If Trim(t.Tag & "") = tag Then frmJd_ib.Tab_Main.SelectedTab = t
        Next
    End Sub

    Private Sub btnBatchNs_Click(sender As Object, e As EventArgs) Handles btnBatchNs.Click
        stab_Main.SelectedTab = stabi_Main_AllNs
    End Sub

    Private Sub btnBatch_Click(sender As Object, e As EventArgs) Handles btnBatchToyak.Click, btnBatchVital.Click, btnBatchPrescription.Click,
                                                                       btnBatchBesik.Click, btnBatchDementia.Click, btnNsPsy.Click
        ' The clicked button's Text chooses the batch screen, so changing a caption changes which
        ' screen opens. Schedule is passed as yyyyMMdd text.
        FormManager.ShowBatch(sender.Text, CurrentUser, Format(Schedule, "yyyyMMdd"), Hanbang, EMRSIGN, EMRSignAuto)
    End Sub

    ''' <summary>
    ''' Screens of the current patient: blood sugar, diet, own medicine, first-visit chart, the
    ''' patient-safety report and the two order prints.
    ''' </summary>
    Private Sub btnBST_Click(sender As Object, e As EventArgs) Handles btnBST.Click, btnBesik.Click, btnSelf.Click, btnChojinChart.Click,
                                                                     btnTop환자안전사고보고.Click, btn_Barcode.Click, btn_HyangPrint.Click
        If Not PatientSelected() Then Exit Sub
        ' As with the batch buttons, sender.Text chooses which patient screen opens.
        FormManager.ShowPatientScreen(sender.Text, CurrentUser, Patient, Admission, Accident, EMRSIGN, EMRSignAuto)
    End Sub

    Private Sub btn_LtcDRG_Click(sender As Object, e As EventArgs) Handles btn_LtcDRG.Click
        If Not PatientSelected() Then Exit Sub
        FormManager.ShowDRG점검표(CurrentUser, Patient, Admission)
    End Sub

    Private Sub btn_WardRecord_Click(sender As Object, e As EventArgs) Handles btn_WardRecord.Click
        ' This button has no patient check. The last argument is Schedule as yyyyMMdd only when
        ' 병동_새창당력일자적용 is on; otherwise it is "".
        FormManager.Show병동기록지(CurrentUser, Patient, Admission, Hanbang, EMRSIGN, EMRSignAuto, IIf(SettingsBool.병동_새창당력일자적용, Format(Schedule, "yyyyMMdd"), ""))
    End Sub

    Private Sub btn_Viewer_Click(sender As Object, e As EventArgs) Handles btn_Viewer.Click
        If Not PatientSelected() Then Exit Sub
        EMRFormChartShow()
    End Sub

    ''' <summary>
    ''' The insurance corporation's inpatient inquiry, shown only when client setting 0002/152
    ''' starts with Y; the rest of that setting goes with it.
    ''' </summary>
    Private Sub subNhic_Click(sender As Object, e As EventArgs) Handles btnNhic.Click, subNhic.Click
        If Not PatientSelected() Then Exit Sub
        ' Mid from position 2 drops the first character of setupNhic, the Y flag, and passes the
        ' trimmed remainder.
        FormManager.ShowNhic(CurrentUser, Patient, Accident, Trim(Mid(setupNhic, 2)))
    End Sub

    Private Sub chkNRImportant_CheckedChanged(sender As Object, e As EventArgs) Handles chkNRImportant.CheckedChanged
        ' Changes made before FormLoadChk is True are ignored, so setting the box during form
        ' setup does not start a search.
        If FormLoadChk = False Then Exit Sub
        frmNurseRecord.ImportantOnly = chkNRImportant.Checked
        frmNurseRecord.mSearch()
    End Sub

    Private Sub 주민번호보이기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 주민번호보이기ToolStripMenuItem.Click
        ' With a blank Jumin the text box keeps whatever it already shows.
        If Trim(Accident.Jumin) = "" Then Exit Sub
        ' A 13-character value is shown as six characters, a hyphen, then the remaining seven.
        txt_Jumin.Text = Mid(Accident.Jumin, 1, 6) & "-" & Mid(Accident.Jumin, 7)
    End Sub

End Class
