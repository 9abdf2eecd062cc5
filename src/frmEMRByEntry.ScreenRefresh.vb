' Refreshes the inpatient entry form when the patient or the selected tab changes: it sets the
' save buttons, loads each tab's sub-screen for the current patient, shows the matching history
' tabs, clears patient controls and record state, and opens result and chart viewers. Read_Acting
' clears in the order Clear_IB, Clear_Sub, Clear_Data and then loads through Ac_mSearch;
' Read_CalDB skips Clear_IB. Clear_Data replaces Patient, Admission and the other records with
' fresh, initialized instances. The shared FormLoadChk flag is turned off while Clear_Sub and
' History_ListVisible change tabs, so sTab_Records_SelectedTabChanged does not reload records
' during those changes.
Imports System.IO
Imports ComPublic.clsRecord
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.CsChart
Imports pelnodexModCommon.CsEtc
Imports pelnodexModCommon.CsGoodLuck
Imports pelnodexModCommon.CsIni
Imports pelnodexModCommon.CsPatt
Imports pelnodexModCommon.CsString
Imports pelnodexModCommon.CsPrint
Imports pelnodexModCommon.CsDb
Imports pelnodexModCommon.CsFCopy
Imports pelnodexModCommon.CsGrid
Imports pelnodexModCommon.CsControl
Imports pelnodexModCommon.Cs
Imports pelnodexModCommon.CsJisi
Imports pelnodexModCommon.CsSpine
Imports pelnodexModCommon.CsFrm
Imports pelnodexModCommon.CsArr
Imports pelnodexModCommon.CsCount
Imports pelnodexModCommon.CsTreat
Imports pelnodexModCommon.CsFilePath
Imports pelnodexModCommon.CsFPSpd
Imports pelnodexModCommon.CsInput
Imports pelnodexModCommon.CsDrug
#Disable Warning BC40000 '타입 또는 멤버가 사용되지 않습니다.
Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Both save buttons are enabled first. The closing check below may disable them, and the
    ''' Select Case then decides again for two tabs: 전체내역 sets them from the acting list's tag
    ''' alone, and 일괄간호기록 always turns them off.
    ''' </summary>
    Private Sub sTab_Main_Changed()
        btn_mSave.Enabled = True
        btn_reSave.Enabled = True

        ' The closing check runs only when the 수납마감 option is in use and the user's Part is "8".
        ' Any non-empty message from GetCheckMsg for this patient and the Schedule day disables
        ' saving.
        If BaseListR.수납마감.사용 _
            AndAlso CurrentUser.Part = "8" Then
            Dim i_Ymd As String = Format(Schedule, "yyyyMMdd")
            If pelnodexModCommon.PStatusData.GetCheckMsg(CurrentUser, Patient.Saup, Patient.Chart, Me.Weibgu, i_Ymd, Admission.Ibymd) <> "" Then
                btn_mSave.Enabled = False
                btn_reSave.Enabled = False
            End If
        End If

        '전체내역.. 처방내역
        '일괄간호기록
        Dim tabText As String = stab_Main.SelectedTab.Text
        Select Case tabText
            Case "전체내역"
                ' The selected tab of frmJd_ib carries a tag. Saving stays possible only when that
                ' tag is PICKUP or ACTING.
                Dim tabTag As String = Trim(frmJd_ib.Tab_Main.SelectedTab.Tag)
                If tabTag = "PICKUP" OrElse tabTag = "ACTING" Then
                    btn_mSave.Enabled = True
                    btn_reSave.Enabled = True
                Else
                    btn_mSave.Enabled = False
                    btn_reSave.Enabled = False
                End If

                ' Every sheet is made visible and the tab strip is always shown, so the whole
                ' history view can switch between sheets. The 처방내역 case instead calls SheetDisplay
                ' and shows the strip only as needed.
                For i As Integer = 0 To frmPrescription.sprCb.Sheets.Count - 1
                    frmPrescription.sprCb.Sheets(i).Visible = True
                Next

                frmPrescription.SelectSheetName = "전체내역"
                frmPrescription.sprCb.ActiveSheet = frmPrescription.sprCb.Sheets("전체내역")
                frmPrescription.sprCb.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
                ' The same frmPrescription instance is passed to pnlPrescription here and to
                ' pnlPrescription2 for 처방내역, so one grid serves both tabs.
                UserAdd(frmPrescription, pnlPrescription,, True)
            Case "처방내역"
                frmPrescription.SelectSheetName = "진료내역"
                frmPrescription.SheetDisplay()
                frmPrescription.sprCb.ActiveSheet = frmPrescription.sprCb.Sheets("진료내역")
                frmPrescription.sprCb.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.AsNeeded
                UserAdd(frmPrescription, pnlPrescription2,, True)
            Case "일괄간호기록"
                btn_mSave.Enabled = False
                btn_reSave.Enabled = False
                ' Batch nurse records take the current signing settings, and saving through the
                ' main buttons stays off on this tab.
                frmNsBatchAdd.BaseSetting(CurrentUser, EMRSIGN, EMRSignAuto, EMRSignFile)
        End Select

        ' History tabs are re-evaluated after every main tab change, and FormLoadChk ends True
        ' afterwards.
        History_ListVisible()
    End Sub
    ''' <summary>
    ''' Loads data only for the main tab that is currently selected. HistoryLoaded is set True only
    ''' for 전체내역 and 처방내역, the two cases that run frmHistory.mSearch. The prescription search uses
    ''' the Ymd argument, while the history search always uses the Schedule day.
    ''' </summary>
    Private Sub SheetSearch(ByVal Ymd As String, Optional ByRef HistoryLoaded As Boolean = False, Optional ddTextReset As Boolean = False)
        Dim tabkey As String = Trim(frmJd_ib.Tab_Main.SelectedTab.Tag)
        Select Case stab_Main.SelectedTab.Text
            Case "전체내역"
                frmPrescription.mSearch(Patient, KBYS, Ymd)

                ' The index selected in cmbHistorySet is passed on unchanged as HistoryAfterNow.
                Dim i As Integer = SettingControl1.cmbHistorySet.SelectedIndex
                Dim AA As New pelnodexModCommon.ComPublicMSearchArgs With {
                    .Ymd = Format(Schedule, "yyyyMMdd"),
                    .FormClear = True,
                    .HistoryAfterNow = i,
                    .DdTextReset = ddTextReset
                }
                frmHistory.mSearch(AA)

                HistoryLoaded = True
            Case "처방내역"
                ' When a patient is loaded, the reference screen is cancelled and chart sections
                ' are read for Patient.Ymd before the prescriptions are searched.
                If Patient.Chart <> "" Then
                    frmChamgo.mCancel()
                    ReadJc(Patient.Ymd)
                End If

                frmPrescription.mSearch(Patient, KBYS, Ymd)

                Dim i As Integer = SettingControl1.cmbHistorySet.SelectedIndex
                Dim AA As New pelnodexModCommon.ComPublicMSearchArgs With {
                    .Ymd = Format(Schedule, "yyyyMMdd"),
                    .FormClear = True,
                    .HistoryAfterNow = i,
                    .DdTextReset = ddTextReset
                }
                frmHistory.mSearch(AA)

                HistoryLoaded = True
            Case "진료이미지"
                ' JinryoImage(True) returns True when an external chart viewer handled the
                ' request, and then the embedded image screen is disabled. It returns False when
                ' no viewer applies or the setup is incomplete, and then the image folders are
                ' made and images are loaded here.
                If JinryoImage(True) = True Then
                    frmJinryoImage.Enabled = False
                Else
                    ' The folders must exist before ImageLoad reads images for the year taken from
                    ' Patient.Ymd.
                    MakeDir(Patient.Ymd)
                    frmJinryoImage.Enabled = True

                    frmJinryoImage.mCancel()
                    frmJinryoImage.ImageLoad(Patient.Ymd)
                End If
            Case "간호기록"
                Dim i_A As String = stab_Ns.SelectedTab.Text
                ' On the 간호기록 sub-tab, the environment is rebuilt from GanhoSummary with "1" and
                ' then searched. On 점검기록, the DRG check screen is only cancelled.
                If i_A = "간호기록" Then
                    stab_Ns.SelectedTab = stabiNs
                    frmNurseRecord.Environment_Setting(False, _
                           CurrentUser, EMRSIGN, EMRSignFile, EMRSignAuto, com_nShift, GanhoSummary.Saup, "1", GanhoSummary.Chart, GanhoSummary.Suname, GanhoSummary.Yuhyung, GanhoSummary.Ymd, GanhoSummary.Jinchal, GanhoSummary.Sex, GanhoSummary.Nai, GanhoSummary.Ibymd, GanhoSummary.Teymd, GanhoSummary.bsCode, GanhoSummary.Jumin, frmJd_ib)
                    frmNurseRecord.mSearch()
                ElseIf i_A = "점검기록" Then
                    frmNsDRG.mCancel()
                End If
            Case "Vital Sign"
                frmVital.Environment_Setting(CurrentUser, _
            EMRSIGN, EMRSignAuto, Patient.Saup, Patient.Ymd, Patient.Chart, Patient.Suname, Patient.Yuhyung, Patient.Jinchal, Admission.It10, Admission.Bscode, Patient.Age, Patient.Sex, PGNAME)
                frmVital.mSearch()

            Case "간호및처치"
                frmTreatment.mSearch()
            Case "임상관찰"
                frmTPR.mSearch()

            Case "I/O Sheet"
                frmIOSheet.Environment_Setting(CurrentUser, Patient.Saup, Patient.Ymd, Patient.Chart, Patient.Suname, Patient.Yuhyung, Patient.Jinchal, Admission.It10, Admission.Bscode, Patient.Age, Patient.Sex, PGNAME)
                frmIOSheet.mSearch()

            Case "PT경과기록"
                frmPTresult.Environment_Setting()
                frmPTresult.mSearch()

            Case "인슐린"
                frmInsulinData.FirstSetting(CurrentUser, Patient.Saup, Patient.Chart, Patient.Ymd, Patient.Suname, Patient.Yuhyung, Patient.Jinchal, Admission.Ibymd, Admission.Bscode, Patient.Age, Admission.Sex, EMRSIGN, EMRSignAuto, EMRSignFile)
                frmInsulinData.ListLoad()

            Case "검안결과"
                UserInput1.HeaderTextDisplay()
                UserInput1.FirstSetting(CurrentUser, Patient.Chart, Patient.Ymd)
                UserInput1.ListLoad()

            Case "투석실경과기록"
                frmTsProgressNote.ProgressClear()
                frmTsProgressNote.FirstSetting(CurrentUser, Patient.Saup, Patient.Chart, Patient.Ymd)

                frmTsProgressNote.ProgressRead(Patient.Saup, Patient.Chart, Patient.Ymd)
        End Select
    End Sub
    ''' <summary>
    ''' Hides every optional history tab and then shows only those that belong to the selected main
    ''' tab. With LoadChk left True, FormLoadChk is False during the changes and always True at the
    ''' end, whatever it was before. Layout is suspended so the tab strip redraws once.
    ''' </summary>
    Private Sub History_ListVisible(Optional ByVal LoadChk As Boolean = True)
        stab_History.SuspendLayout()

        If LoadChk = True Then FormLoadChk = False
        stabi_History.Visible = True

        stabi_History_Ganho.Visible = False

        stabi_History_Yscode.Visible = False
        stabi_History_Bunryu.Visible = False
        stabiHistorySk.Visible = False
        stabi_History_McCode.Visible = False
        stabi_History_Order.Visible = False

        Select Case stab_Main.SelectedTab.Text
            Case "처방내역"
                stabi_History_Yscode.Visible = True
                stabi_History_Bunryu.Visible = True
                stabiHistorySk.Visible = True
                stabi_History_McCode.Visible = True

                ' The order history tab appears only when Hanbang is True, and only on 처방내역.
                If Hanbang = True Then stabi_History_Order.Visible = True

            Case "간호기록", "일괄간호기록"
                stabi_History_Ganho.Visible = True
                stab_History.SelectedTab = stabi_History_Ganho

                ' Nurse history tabs need the nurse code list loaded each time they are shown.
                frmNuresCode.nurseSoLoad()

            Case Else

                stab_History.SelectedTab = stabi_History

        End Select


        If LoadChk = True Then FormLoadChk = True

        stab_History.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Ignored while FormLoadChk is False, so tab selections made during clearing do not trigger
    ''' searches. 경과기록 searches kind "A" and 의사지시기록 searches kind "B".
    ''' </summary>
    Private Sub sTab_Records_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles sTab_Records.SelectedTabChanged
        If FormLoadChk = True Then
            Select Case sTab_Records.SelectedTab.Text
                Case "경과기록"
                    frmElapsedRecord.Environment_Setting()
                    frmElapsedRecord.mSearch("A")

                Case "의사지시기록"
                    frmDoctorRecord.Environment_Setting()
                    frmDoctorRecord.mSearch("B")

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the chart image root and the per-site year folder exist. DirectoryInfo.Create
    ''' also creates missing parents.
    ''' </summary>
    Private Sub MakeDir(ByVal Yy As String)
        '메인폴더.
        Dim di As DirectoryInfo = New DirectoryInfo(WSREC.ChartImgDir)
        If di.Exists = False Then
            di.Create()
        End If

        '년도폴더.
        Dim str As String = Trim(WSREC.ChartImgDir) & Patient.Saup & Mid(Yy, 1, 4) & "\"
        di = New DirectoryInfo(str)
        If di.Exists = False Then
            di.Create()
        End If

    End Sub
    ''' <summary>
    ''' Reads client setup 0002/120: character 1 selects the viewer, character 3 is a type, and
    ''' everything from character 5 on is the client view. Example: "Y 2 " gives gubun Y, type 2 and
    ''' an empty view, so the message is shown and False is returned. "T 1 X" opens the form list
    ''' and returns True. With no matching gubun and ByungAllPrt not "Y", the result is True unless
    ''' notShow is set.
    ''' </summary>
    Private Function JinryoImage(Optional ByVal notShow As Boolean = False, Optional ByVal ctAuto As Double = 0) As Boolean
        Dim i_CLIENTSetup As String = clientSetupRead("0002", "120")
        Dim i_Gubun As String = Mid(i_CLIENTSetup, 1, 1)
        Dim i_Type As String = Mid(i_CLIENTSetup, 3, 1)
        Dim i_ClientView As String = Trim(Mid(i_CLIENTSetup, 5))

        ' Any gubun other than Y, T or C forces type 0, including F. For F the type check below
        ' therefore never fails.
        Select Case UCase(i_Gubun)
            Case "Y", "T", "C"
            Case Else
                i_Type = "0"
        End Select

        ' Unknown types fall back to 0, so only type 2 can trigger the missing-view message.
        Select Case Trim(i_Type)
            Case "1", "2"
            Case Else
                i_Type = "0"
        End Select

        If Trim(i_Type) = "2" And Trim(i_ClientView) = "" Then
            Msg("환경설정(클라이언트 120번)을 확인하세요.!!")
            JinryoImage = False
            Exit Function
        End If

        If UCase(i_Gubun) = "Y" Then
            EMRNewChartShow(ctAuto)
            JinryoImage = True
        ElseIf UCase(i_Gubun) = "T" Then
            EMRFormListShow()
            JinryoImage = True
        ElseIf UCase(i_Gubun) = "F" Then
            EMRFormChartShow()
            JinryoImage = True
        ElseIf UCase(i_Gubun) = "C" Then
            EMRFormListShow()
            JinryoImage = True
        ElseIf UCase(WSREC.ByungAllPrt) = "Y" Then
            EMRNewChartShow(ctAuto)
            JinryoImage = True
        Else
            If notShow = False Then
                JinryoImage = True
            Else
                JinryoImage = False
            End If
        End If
    End Function
    Private Sub EMRNewChartShow(Optional ByVal ctAuto As Double = 0)
    End Sub
    Private Sub ClearInjuk()
        txt_Jumin.Text = ""
        txt_Saupkiho.Text = ""
        txt_Tel.Text = ""
        txt_Piboname.Text = ""
        txt_SaupMyung.Text = ""
        txt_HPTel.Text = ""
        txt_jongbl.Text = ""
        txt_JungNo.Text = ""
        txt_XrayNo.Text = ""
        txt_LDRG.Text = ""
        txt_LDRGName.Text = ""
        txt_juso.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the admission header, personal fields, patient state grid, fixed assessment scores,
    ''' memo boxes, signing state and running counters. When a patient is still loaded, it can also
    ''' release the chart-in-use record. Daegi is not read in this method.
    ''' </summary>
    Public Sub Clear_IB(Optional ByVal Daegi As Boolean = False, Optional ByVal Prevymd As String = "")
        Dim tYmd As String = Format(Schedule, "yyyyMMdd")
        Dim str As String = clientSetupRead("0002", "126")

        txt_Chart.Text = ""
        com_Yuhyung.SelectedIndex = -1
        txt_Suname.Text = ""
        txt_SexAge.Text = ""
        com_Chojae.SelectedValue = ""
        com_ExamIndex.Text = ""
        txt_tdbTime.Text = ""
        txt_IbYmd.Text = ""
        txt_HD.Text = ""
        txt_bySil.Text = ""
        txt_Yewe.Text = ""
        txt_Gigan.Text = ""
        txt_Joje.Text = ""
        Call ClearInjuk()

        chk_Pregnant.Checked = False
        chk_Request.Checked = False
        chk_NotIbwon.Checked = False
        chk감염X.Checked = False
        chk감염X.Visible = False
        With sprPState.Sheets(0)
            ' Row 0 is skipped. Cells are found by tags pState1 up to pState(RowCount-1), so a
            ' sheet with 4 rows clears pState1, pState2 and pState3.
            For i As Integer = 1 To sprPState.Sheets(0).RowCount - 1
                .GetCellFromTag(Nothing, "pState" & i).Value = Nothing
            Next
        End With
        With sprFixedForm.Sheets(0)
            .GetCellFromTag(Nothing, "낙상").Value = ""
            .GetCellFromTag(Nothing, "욕창").Value = ""
            .GetCellFromTag(Nothing, "통증").Value = ""
            .GetCellFromTag(Nothing, "MMSE").Value = ""
            .GetCellFromTag(Nothing, "GDS").Value = ""
            .GetCellFromTag(Nothing, "CDR").Value = ""
        End With
        ' The memo fonts are reset before their text is cleared below.
        Call BugFixRtfCopyError()

        txt_FirstCC.Text = ""
        txt_WardMemo.Text = ""
        txt_Diagnosis.Text = ""
        txt_Operation.Text = ""
        Txt_Special.Text = ""
        txt_POD.Text = ""
        dt_Opymd.Text = "" : dt_Opymd.Tag = ""
        com_Gyobu.Items.Clear()
        com_Gyobu.Text = ""

        ' Auto-signing survives a clear only when EMRSIGN is 2.
        If EMRSIGN <> 2 Then EMRSignAuto = 0

        ' The certificate password and confirmation are dropped only for certIndex 1. certSave is
        ' reset for every user.
        If CurrentUser.certIndex = 1 Then
            CurrentUser.certPass = ""
            CurrentUser.certYes = False
        End If
        CurrentUser.certSave = False

        ' Totals and the maximum sequence counters restart at zero for the next patient.
        SCHONGTO = 0
        SHAESU = 0
        MAXJYSEQ = 0
        MAXJISEQ = 0

        ' Patient still holds the previous patient at this point, because callers such as
        ' Read_Acting run Clear_IB before Clear_Data replaces Patient. When Setup107 is "Y", that
        ' patient's in-use mark is deleted for Prevymd, which defaults to the Schedule day.
        If Trim(Patient.Chart) <> "" Then
            If Trim(Prevymd) = "" Then
                Prevymd = Trim(tYmd)
            End If
            With WSREC
                If UCase(.Setup107) = "Y" Then
                    ChartUsingDelete(Patient.Saup, Patient.Weibgu, Patient.Chart, Patient.Yuhyung, Patient.Jinchal, _
                                     Prevymd)
                End If
            End With
        End If
        tipInfo.RemoveAll()
        Call frmfood.FoodClear()

        ' The 진찰 combo is rebuilt after the header controls have been emptied.
        Call JinchalComboSet()

    End Sub
    ''' <summary>
    ''' CodePage is read from SuClient.ini (0002/142) only while it is empty and defaults to "N", so
    ''' the file is read at most once per value. FormLoadChk is False during the tab changes below
    ''' and True afterwards.
    ''' </summary>
    Public Sub Clear_Sub()
        If CodePage = "" Then
            CodePage = IniFile_Read(BasePath & "\SuClient.ini", "0002", "142")
            If CodePage = "" Then CodePage = "N"
        End If

        FormLoadChk = False
        tab_MainInfo.SelectedTabIndex = 0
        '"기타 탭설정.. "
        Select Case Trim(WSREC.Setup28)
            Case "3"
                stab_Etc.SelectedTab = stabi_Etc_SkCode
            Case "4"
                stab_Etc.SelectedTab = stabi_Etc_Susul
            Case Else
                stab_Etc.SelectedTab = stabi_Etc_Memo
        End Select

        ' CodePage "Y" makes the progress record the default records tab. Otherwise the doctor
        ' order record is the default.
        If UCase(CodePage) = "Y" Then
            sTab_Records.SelectedTab = stabiElapsedRecord
        Else
            sTab_Records.SelectedTab = stabiDoctorRecord
        End If

        frmCalendar.calClear()
        frmPrescription.mCancel()
        frmSkcodes.mCancel()
        frmHistory.mCancel()

        frmDoctorRecord.mCancel()
        frmElapsedRecord.mCancel()
        frmChamgo.mCancel()

        ' The psych list is cancelled only when Setup191 is 3.
        If Val(WSREC.Setup191) = 3 Then frmPsyList.mCancel()
        FormLoadChk = True

    End Sub
    ''' <summary>
    ''' Replaces every patient-level record with a fresh initialized instance. It then sets the
    ''' title by type and runs the first chart load for this entry form.
    ''' </summary>
    Public Sub Clear_Data()
        Patient = New jrRecord
        Patient.Initialize()
        JN = New jnRecord
        JN.Initialize()
        ' The (0) bound gives each array one default element, not an empty array.
        ChartSections = New jcRecord(0) {}
        Js = New jsRecord(0) {}
        Jy = New jyRecord(0) {}
        Accident = New wjtRecord
        Accident.Initialize()
        Admission = New ittRecord
        Admission.Initialize()
        careR = New careSupplyRecord
        careR.Initialize()
        GanhoSummary = New frmByEntry.GanhoRec

        Call TitleSet() '타이틀.. 타입별.. 타이틀 변경..

        Methods.FirstChartLoadByEntry(Me, CurrentUser, Patient, PGNAME, EMRSignAuto)
    End Sub
    ''' <summary>
    ''' Loads a patient chosen from the acting list. Clearing follows the order IB, Sub, Data so
    ''' that Clear_IB still sees the previous patient. The Schedule day is used as the visit date,
    ''' not a date from jdR.
    ''' </summary>
    Public Sub Read_Acting(ByVal jdR As ComPublic.JdIbRecord) Implements IByEntry.Read_Acting
        Dim tYmd As String = Format(Schedule, "yyyyMMdd")

        Call Clear_IB(False)
        Call Clear_Sub()
        Call Clear_Data()

        txt_Chart.Text = jdR.Chart
        ' Sex and age are joined with a slash, so Sex "M" and Nai "45" show as "M/45".
        txt_SexAge.Text = jdR.Sex & "/" & jdR.Nai
        com_Yuhyung.SelectedValue = jdR.Yuhyung

        Ac_mSearch(jdR.Chart, jdR.Yuhyung, jdR.Jinchal, tYmd, jdR.Ibymd, jdR.Teymd, jdR.itAuto, jdR.ichAuto)

    End Sub
    Public Sub Ac_mSearch(ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, Optional ByVal Ibymd As String = "", Optional ByVal Teymd As String = "", Optional ByVal Itauto As Integer = 0, Optional ByVal Chauto As Integer = 0)

        ' Only chart, type, 진찰, date, admission date and the two auto keys are forwarded. The
        ' other JrSet arguments are blanks, 0 or "00".
        JrSet(Chart, Yuhyung, Jinchal, Ymd, "", "", Ibymd, "", "", "", "", 0, "", "00", Itauto, Chauto)

        ' If the chart box is still empty after JrSet, focus returns to it for new input.
        If Trim(txt_Chart.Text) = "" Then
            txt_Chart.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Chart, type and date are captured before clearing. Clear_IB is not called here, unlike
    ''' Read_Acting. The 진찰 value passed to mSearch is read from the combo again after the clears.
    ''' </summary>
    Public Sub Read_CalDB() Implements IByEntry.Read_CalDB
        Dim Chart As String = txt_Chart.Text
        Dim Yuhyung As String = com_Yuhyung.SelectedValue
        Dim Jinchal As String = com_Jinchal.SelectedValue
        Dim Ymd As String = Format(Schedule, "yyyyMMdd")

        Dim C_Opymd As String = com_Chojae.SelectedValue
        Dim C_OpTime As String = txt_tdbTime.Text
        Dim C_Opem As String = ""
        Dim C_SigTime As String = ""
        Dim C_TrTime As String = ""
        Dim C_OpDay As String = ""
        Dim C_OpName As String = ""
        Dim C_Ansethe As String = ""
        Dim C_SubInjul As String = ""
        Dim C_yewe As String = txt_Yewe.Text
        Dim C_exTime As String = ""
        Dim C_exam As String = com_ExamIndex.SelectedValue
        C_OpTime = Replace(C_OpTime, ":", "")
        C_OpTime = Replace(C_OpTime, " ", "")


        Call Clear_Sub()
        Call Clear_Data()

        mSearch(Chart, Yuhyung, com_Jinchal.SelectedValue, Format(Schedule, "yyyyMMdd"))
        frmPrescription.sprCb.Focus()

    End Sub

    ''' <summary>
    ''' A history row is turned into nurse text and added only while the 간호기록 tab is selected. The
    ''' return value tells the caller whether the row was used.
    ''' </summary>
    Public Function Read_HistoryToNurse(ddR As ddRecord) As Boolean Implements IByEntry.Read_HistoryToNurse
        Dim i_Tab As String = stab_Main.SelectedTab.Text
        If i_Tab = "간호기록" Then
            Dim i_S As String = TextUtils.GetNurseStringByDdR(ddR)
            Call Read_Nurse("1", i_S)
            Read_HistoryToNurse = True
        Else
            Read_HistoryToNurse = False
        End If
    End Function

    Private Sub btnTop_안과검사_Click(sender As Object, e As EventArgs) Handles btnTop_안과검사.Click
        If Patient.Chart = "" Then
            Msg("환자를 먼저 선택하세요.!!")
            Exit Sub
        End If

        ' The eye exam form opens in the "병동" context for the current chart, date and 진찰.
        pelnodexModCommon.CsRef.PelnodexEMRJiwon.Cls안과검사.FormLoad(
                CurrentUser, Me, "병동", Patient.Chart, Patient.Ymd, Patient.Jinchal)

    End Sub

    Private Sub btn_Gumsa_Click(sender As Object, e As EventArgs) Handles btn_Gumsa.Click, btn_Xray.Click, btn_Pandok.Click, btn_bloodIn.Click
        Dim i_Gubun As String = ""
        ' The four buttons share this handler and are told apart by Name.
        Select Case sender.Name
            Case btn_Gumsa.Name
                i_Gubun = "03"
            Case btn_Xray.Name
                i_Gubun = "05"
            Case btn_Pandok.Name
                i_Gubun = "09"
        End Select
        GyulKwa(i_Gubun)
    End Sub

    ''' <summary>
    ''' Results of the current patient: 03 lab, 05 radiology, 09 reading; the blood-in button
    ''' passes no kind and gets the lab results.
    ''' </summary>
    Private Sub GyulKwa(ByVal Gubun As String)
        If Trim(Patient.Chart) = "" Then
            Msg("환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Kinds 05 and 09 open radiology results. Every other value, including the empty one,
        ' opens lab results.
        If Gubun = "05" Or Gubun = "09" Then
            pelnodexModCommon.FormManager.Show방사선결과(CurrentUser, Patient, Accident, Hanbang, Format(Schedule, "yyyyMMdd"), JINSU, Nothing)
        Else
            pelnodexModCommon.FormManager.Show검사결과(CurrentUser, Patient, Accident, Hanbang, Format(Schedule, "yyyyMMdd"), JINSU, Nothing)
        End If
    End Sub

    Private Sub EMRFormListShow()
        ' A new context menu object is created on each call to list the EMR forms for this chart,
        ' date and 외입구분.
        Call New pelnodexControls.EMRFormContextMenuStrip().ShowFormList(CurrentUser, Patient.Chart, Patient.Ymd, Patient.Weibgu)
    End Sub

    Private Sub EMRFormChartShow()
        ' The viewer class is loaded from the DLL by reflection and called late-bound, so a
        ' missing DLL or method fails only at run time.
        Dim Emr As Object = DllReflection("cspEMRNewViewer.dll", "clsEMRNewViewer")
        Emr.EMRViewer(CurrentUser, Patient.Chart, Format(Schedule, "yyyyMMdd"))
    End Sub

    ''' <summary>
    ''' Emptying a rich box through Text keeps the last selection's font and colour, which then
    ''' travel with the next copy into it; each memo box is set back to its own font first.
    ''' </summary>
    Private Sub BugFixRtfCopyError()
        For Each rtb As RichTextBox In New RichTextBox() {txt_WardMemo, txt_FirstCC, Txt_Special}
            rtb.SelectAll()
            rtb.SelectionFont = rtb.Font
            rtb.SelectionColor = rtb.ForeColor
        Next
    End Sub

    ''' <summary>
    ''' The sub-screens that never joined a panel are not disposed with the form.
    ''' </summary>
    Private Sub memoryDispose()
        For Each f As IDisposable In New IDisposable() {frmChamgo, frmPsyList, frmHbA1c, frmHsubOrder}
            ' Forms that were never created are skipped by the null-conditional call, and a
            ' collection is forced after disposal.
            f?.Dispose()
        Next
        GC.Collect()
    End Sub
End Class
#Enable Warning BC40000 '타입 또는 멤버가 사용되지 않습니다.
