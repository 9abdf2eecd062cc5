' Hosts the entry form's child forms and user controls in its panels and drives them from the
' form's tab strips, switches and combo boxes. Environment_Setting docks every child into its
' panel and gives it this form as Public_Main, so it has to run before any tab handler that calls
' into those children. The Clear_IB and Clear_Sub routines reset patient fields, counters and
' child forms between charts. While Clear_Sub runs, FormLoadChk is False, so the handlers guarded
' by it skip their searches during the reset.
Option Strict Off
Option Explicit On
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels.pelnodexClass.CS
Imports ComPublic
Imports dradeLor.modByEntry

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Before leaving a main tab, asks the user whether to save unsaved edits on that tab. It then
    ''' enables or disables the delete button for the new tab and refreshes the data-exists colours
    ''' and the sheet for the schedule date. All of this runs only when e.OldValue is set, so a
    ''' first selection with no previous tab does nothing.
    ''' </summary>
    Private Sub sTab_Main_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles sTab_Main.SelectedTabChanged

        ' When tabMoving is Nothing, the null-conditional yields Nothing rather than True, so the
        ' handler carries on.
        If tabMoving?.IsWorking = True Then Exit Sub
        ' Without a chart number, only the first main tab can stay selected.
        If txt_Chart.Text = "" Then
            sTab_Main.SelectedTabIndex = 0
            Exit Sub
        End If

        If e.OldValue IsNot Nothing Then

            ' Matches on the tab item's text, so renaming a tab's caption silently drops its save
            ' prompt.
            Select Case e.OldValue.ToString
                Case "간호기록"
                    If frmNurseRecord.EditExists Then
                        If Msg("저장되지 않은 간호기록이 존재합니다. 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                            frmNurseRecord.mSave(True)
                        End If
                    End If
                    ' Cleared whatever the answer, so choosing No discards the pending edits
                    ' without prompting again on a later tab change.
                    frmNurseRecord.EditExists = False
                Case "Vital Sign"
                    If frmVital.EditExists Then
                        If Msg("저장되지 않은 Vital Sign이 존재합니다. 저장 하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                            frmVital.mSave(True)
                        End If
                    End If
                    frmVital.EditExists = False
            End Select

            ' Assumes e.NewValue is not Nothing whenever e.OldValue is set.
            Select Case e.NewValue.ToString
                Case "처방내역"
                    ' UCase makes "y" count as "Y". Tabs not named below keep whatever
                    ' delete-button state they already had.
                    If UCase(WSREC.Setup153) = "Y" Then
                        btn_mDelete.Enabled = False
                    Else
                        btn_mDelete.Enabled = True
                    End If
                Case "간호기록"
                    btn_mDelete.Enabled = True

                Case "Vital Sign"
                    btn_mDelete.Enabled = True

                Case "간호및처치"
                    btn_mDelete.Enabled = True

                Case "임상관찰"
                    btn_mDelete.Enabled = True

                Case "한방투약"
                    btn_mDelete.Enabled = True

                Case "한방간호및처치"
                    btn_mDelete.Enabled = True
                Case "I/O Sheet"
                    btn_mDelete.Enabled = True
            End Select

            '자료존재
            JinryoMainForm.SetColor_BsDataExists(Claim.Ymd)

            '처방OSPV조회
            SheetSearch(Format(Schedule, "yyyyMMdd"))
        End If

    End Sub


    ''' <summary>
    ''' Guarded by FormLoadChk, so the tab index that Clear_Sub assigns does not start a search.
    ''' </summary>
    Private Sub sTab_Records_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles sTab_Records.SelectedTabChanged
        If Not FormLoadChk Then Exit Sub

        ' Runs for either records tab, including the doctor-record tab.
        frmElapsedRecord.Environment_Setting()
        Select Case sTab_Records.SelectedTab.Text
            Case "경과 기록"
                frmElapsedRecord.mSearch("A")
            Case "의사 지시기록"
                frmDoctorRecord.mSearch("B")
        End Select

    End Sub

    ''' <summary>
    ''' This handler has no FormLoadChk guard, so the first-tab reset done in sw_btnslp_ValueChanged
    ''' reaches it.
    ''' </summary>
    Private Sub sTab_CodeSearch_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles sTab_CodeSearch.SelectedTabChanged
        If txt_Chart.Text = "" Then
            sTab_CodeSearch.SelectedTabIndex = 0
            Exit Sub
        End If

        ' Only the 약수가 tab pushes claim and user context into frmYscode, before its Tab_Click runs
        ' below.
        With frmYscode
            If sTab_CodeSearch.SelectedTab.Text = "과거력" Then
            ElseIf sTab_CodeSearch.SelectedTab.Text = "약수가" Then
                .mUsrR = CurrentUser
                .Hanbang = HANBANG

                .Weibgu = Claim.Weibgu
                .Jinchal = ""
                ' When Weibgu is "1", the date comes from AdmissionRecord.Chungymd; otherwise it
                ' is the claim date. Trim allows padded values.
                If Trim(.Weibgu) = "1" Then
                    .Ymd = AdmissionRecord.Chungymd
                Else
                    .Ymd = Claim.Ymd
                End If


                .PGName = PGNAME
                .Saup = Claim.Saup
            End If

        End With

        ' The 분류별, 상병별 and 묶음별 tabs each follow the same setup, cancel and search sequence, with
        ' the mode strings "1", "2" and "3".
        If sTab_CodeSearch.SelectedTab.Text = "과거력" Then

        ElseIf sTab_CodeSearch.SelectedTab.Text = "약수가" Then

            frmYscode.Tab_Click()
        ElseIf sTab_CodeSearch.SelectedTab.Text = "분류별" Then
            frmCodeBR.Environment_Setting("1")
            frmCodeBR.mCancle("1")
            frmCodeBR.CodeSearch()

        ElseIf sTab_CodeSearch.SelectedTab.Text = "상병별" Then
            frmCodeSK.Environment_Setting("2")
            frmCodeSK.mCancle("2")
            frmCodeSK.CodeSearch()

        ElseIf sTab_CodeSearch.SelectedTab.Text = "묶음별" Then
            frmCodeMC.Environment_Setting("3")
            frmCodeMC.mCancle("3")
            frmCodeMC.CodeSearch()

        End If
    End Sub

    Private Sub sTab_etc_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles sTab_etc.SelectedTabChanged
        If Not FormLoadChk Then Exit Sub

        If txt_Chart.Text = "" Then
            sTab_etc.SelectedTabIndex = 0
            Exit Sub
        End If

        If sTab_etc.SelectedTab.Text = "전달사항" Then
        ElseIf sTab_etc.SelectedTab.Text = "진단/수술명" Then
        ElseIf sTab_etc.SelectedTab.Text = "식이" Then
            frmfood.Environment_Setting()
        End If

    End Sub

    ''' <summary>
    ''' The switch opens or closes a 375-pixel side panel for the current main tab: the history
    ''' panel for 처방내역, or the nurse-code panel for 간호기록.
    ''' </summary>
    Private Sub sw_btnslp_ValueChanged(sender As Object, e As EventArgs) Handles sw_btnslp.ValueChanged
        Dim trYmd As String = Format(Schedule, "yyyyMMdd")
        If txt_Chart.Text = "" Then
            sw_btnslp.Value = False
            Exit Sub
        End If

        If sTab_Main.SelectedTab.Text = "처방내역" Then

            If sw_btnslp.Value Then

                ' Loads data only when the panel is closed, so turning the switch on again while
                ' the panel is open does not search again.
                If Not sPnl_History.IsOpen Then

                    ' Setting the index here raises sTab_CodeSearch_SelectedTabChanged.
                    sTab_CodeSearch.SelectedTabIndex = 0

                    frmHistory.HistoryYmdAdd("00", False, 0)
                    Dim cmbIndex As Integer = cmbHistorySet.SelectedIndex
                    ' HistoryAfterNow receives the combo index, which is -1 when nothing is
                    ' selected.
                    frmHistory.mSearch(New ComPublicMSearchArgs With {.Ymd = trYmd, .FormClear = True, .HistoryAfterNow = cmbIndex})

                    ' Pins the panel to the right edge. For example, a 1200-pixel-wide
                    ' pnl_Prescription gives x = 825 and width 375.
                    sPnl_History.OpenBounds = New Rectangle(pnl_Prescription.Width - 375, 0, 375, pnl_Prescription.Height)
                    sPnl_History.IsOpen = True
                End If
            Else
                sPnl_History.IsOpen = False
            End If
        ElseIf sTab_Main.SelectedTab.Text = "간호기록" Then

            If sw_btnslp.Value Then

                If Not sPnl_NurseCode.IsOpen Then
                    sTab_Record.SelectedTabIndex = 0

                    frmNHistory.HistoryYmdAdd("00", False, 0)
                    Dim cmbIndex As Integer = cmbHistorySet.SelectedIndex
                    frmNHistory.mSearch(New ComPublicMSearchArgs With {.Ymd = trYmd, .FormClear = True, .HistoryAfterNow = cmbIndex})

                    ' Loads the full nurse-code list, with no filter.
                    frmNuresCode.nurseSoLoad(False, "", "") '전체기준으로 로드
                    sPnl_NurseCode.OpenBounds = New Rectangle(Pnl_NurseRecord.Width - 375, 0, 375, Pnl_NurseRecord.Height)
                    sPnl_NurseCode.IsOpen = True
                End If
            Else
                sPnl_NurseCode.IsOpen = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends soMyung on the row after the last row holding data and stamps the current time in
    ''' the 시간 column. If the last data row is 4, row 5 is written; on an empty sheet
    ''' GetLastNonEmptyRow gives -1, so row 0 is written.
    ''' </summary>
    Public Sub NurseSoadd(soMyung As String)
        ' The checkbox decides whether the text goes to the 간호문제 column or the 간호활동 column.
        Dim SoType As String = IIf(frmNuresCode.chk_NuresPro.CheckState = CheckState.Checked, "간호문제", "간호활동")
        With frmNurseRecord.sprNurseRecord.Sheets(0)
            Dim row As Integer = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            .Cells(row, .Columns("시간").Index).Text = Format(Now, "HH:mm")
            .Cells(row, .Columns(SoType).Index).Value = soMyung
            ' Makes the row 10% taller than its preferred height; the result is truncated to an
            ' integer row height.
            .Rows(row).Height = .GetPreferredRowHeight(row) * 1.1
        End With
    End Sub
    ''' <summary>
    ''' JinChFlag records that the user opened the list, so selection changes made in code, without
    ''' a dropdown, are ignored below.
    ''' </summary>
    Private Sub com_Jinchal_DropDown(sender As Object, e As EventArgs) Handles com_Jinchal.DropDown
        JinChFlag = True
    End Sub

    Private Sub com_Jinchal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles com_Jinchal.SelectedIndexChanged
        ' itemValueChanged also suppresses the handler. The flag is reset before searching, so
        ' only one search runs per dropdown.
        If itemValueChanged Then Exit Sub
        If Not JinChFlag Then Exit Sub

        JinChFlag = False
        JinryoMainForm.mSearch()
        If txt_Chart.Text <> "" Then
            ' Reloads this form with the chart, the selected insurance and 진찰 values, and the
            ' schedule date. The remaining arguments are passed as empty strings, zeros and False.
            mSearch(txt_Chart.Text, InsuranceTypeCombo.SelectedValue, com_Jinchal.SelectedValue, Format(Schedule, "yyyyMMdd"), "", "", 0, 0, False)
        End If
    End Sub

    Public Sub Environment_Setting() Implements IPublicMain.Environment_Setting

        ' NewSetting fills the panel with a user control. It first adds the control to Me.Controls
        ' and then to pnl.Controls; a control has one parent, so it ends up in pnl. PublicMainADD
        ' is False for frmVital and frmIOSheet, which leaves Public_Main unset for those two.
        Dim NewSetting = Sub(uCtrl As UserControl, pnl As Control, PublicMainADD As Boolean)
                             If PublicMainADD Then uCtrl.Public_Main = Me
                             uCtrl.Dock = DockStyle.Fill
                             Me.Controls.Add(uCtrl)
                             pnl.Controls.Add(uCtrl)
                         End Sub

        If WSREC.Setup153 <> "Y" Then '전자서명 관련
            btn_Viewer.Visible = False
            btn_Field.Visible = False
        Else

        End If
        ' Val of an empty or non-numeric Setup191 is 0, so the button shows in that case too; only
        ' 0 and 2 show it.
        btn_mMpLtcDRG.Visible = False
        Select Case Val(WSREC.Setup191)
            Case 0, 2
                btn_mMpLtcDRG.Visible = True
            Case Else
                btn_mMpLtcDRG.Visible = False
        End Select

        Call GumSaName()

        ' Both side panels start closed, so the first switch-on in sw_btnslp_ValueChanged loads
        ' their data.
        sPnl_History.IsOpen = False
        sPnl_NurseCode.IsOpen = False

        '달력
        With frmCalendar
            ' TopLevel has to be False before a Form can be placed inside a panel.
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me '* 부모폼를 자신으로 설정:frmCalendar.Public_Main()에서 변수할당
            .Show()

            ' opt_We.Checked later selects which list examComboSet builds.
            .opt_Ib.Checked = True

            .opt_Ib.Visible = False
            .opt_We.Visible = False
            pnl_Calendar.Controls.Add(frmCalendar)
        End With

        '입원이력
        NewSetting(JinryoMainForm, pnl_sub_jb, True)

        '간호이력
        With frmHistory
            .Dock = DockStyle.Fill
            .Public_Main = Me
            .Show()
            SuperTabControlPanel32.Controls.Add(frmHistory)
        End With

        '간호기록 간호바잉크리스트
        With frmNuresCode
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me
            .Show()
            PanelEx3.Controls.Add(frmNuresCode)
        End With

        '간호 이력
        With frmNHistory
            .Dock = DockStyle.Fill
            .Public_Main = Me
            .Show()
            PanelEx7.Controls.Add(frmNHistory)
        End With

        '분류별
        With frmCodeBR
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me '* 부모폼를 자신으로 설정:frmCodeBR.Public_Main()에서 변수할당
            .Show()
            SuperTabControlPanel29.Controls.Add(frmCodeBR)
        End With

        '상병별
        With frmCodeSK
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me   '* 부모폼를 자신으로 설정:frmCodeSK.Public_Main()에서 변수할당
            .Show()
            SuperTabControlPanel37.Controls.Add(frmCodeSK)
        End With


        '묶음별
        With frmCodeMC
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me   '* 부모폼를 자신으로 설정:frmCodeMC.Public_Main()에서 변수할당
            .Show()
            SuperTabControlPanel18.Controls.Add(frmCodeMC)
        End With

        '한방질병
        With frmHsubOrder
            ' frmHsubOrder is hosted only when HanbangYn is set; otherwise it is never added to a
            ' panel.
            If WSREC.HanbangYn Then
                NewSetting(frmHsubOrder, SuperTabControlPanel19, True)
            Else

            End If
        End With

        '약수가
        With frmYscode
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me '* 부모폼를 자신으로 설정:frmYscode.Public_Main()에서 변수할당
            .Show()
            SuperTabControlPanel30.Controls.Add(frmYscode)
        End With

        NewSetting(frmSkcodes, pnl_SKcode, True)

        '식이
        NewSetting(frmfood, TabPl_Food, True)

        '자문  최상위 를 해도 상대 위치값은 선택된 부모에서 시작한다.
        With frmChamgo
            ' frmChamgo stays a hidden top-level window, never added to a panel, and is reached
            ' through frmPrescription.frmConsultation.
            .TopLevel = True
            .Dock = DockStyle.None
            .Public_Main = Me '* 부모폼를 자신으로 설정:frmChamgo.Public_Main()에서 변수할당
            .Visible = False
        End With

        '처방
        With frmPrescription
            ' Both references are set before frmPrescription is docked and given Public_Main.
            .frmConsultation = frmChamgo
            .frmSkCodes = frmSkcodes
        End With
        NewSetting(frmPrescription, pnl_Prescription, True)

        '간호기록
        NewSetting(frmNurseRecord, pnlNurseRecord, True)

        'Nurse DRG
        NewSetting(frmNsDrg, pnlNsDRG, True)

        'VitalSign
        NewSetting(frmVital, SuperTabControlPanel6, False)  '부모폼.frmVital.Public_Main()에서 변수할당

        'SuperTabControlPanel7
        NewSetting(frmTreatment, SuperTabControlPanel7, True)

        'TPR
        NewSetting(frmTPR, SuperTabControlPanel8, True)

        'I/O Sheet
        NewSetting(frmIOSheet, SuperTabControlPanel11, False)

        'PT결과
        NewSetting(frmPTresult, SuperTabControlPanel22, True)

        '경과기록
        NewSetting(frmElapsedRecord, Pnl_Elapsed_Record, True)

        '의사지시기록
        NewSetting(frmDoctorRecord, Pnl_Doctor_Record, True)

        '진료이미지
        With frmJinryoImage
            .TopLevel = False
            .FormBorderStyle = 0
            .Dock = DockStyle.Fill
            .Public_Main = Me   '* 부모폼를 자신으로 설정:frmJinryoImage.Public_Main()에서 변수할당
            .Show()
            pnl_Jinryo_Image.Controls.Add(frmJinryoImage)
        End With

        If UCase(WSREC.Setup153) = "Y" Then '전자서명 관련
            btn_mDelete.Enabled = False
        Else

        End If
        ' The report button follows the MediTong usage flag.
        btn환자안전사고보고.Visible = BaseListR.MediTong.사용
    End Sub

    ''' <summary>
    ''' Binds the insurance-type combo to a code-to-label dictionary: the value is the key, such as
    ''' "04", and the displayed text is the label. SelectedIndex -1 leaves nothing chosen. The
    ''' DataSource is first set to Nothing so the previous binding is dropped.
    ''' </summary>
    Private Sub ComBoxSet()
        Call JinchalComboSet()
        With InsuranceTypeCombo
            .DataSource = Nothing
            Dim dic As New Dictionary(Of String, String)
            dic.Add("04", "04 보험")
            dic.Add("05", "05 의료급여")
            dic.Add("06", "06 일반")
            dic.Add("07", "07 자보")
            dic.Add("08", "08 산재")
            dic.Add("09", "09 보험100%")
            .DataSource = New BindingSource(dic, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
            .SelectedIndex = -1
        End With
    End Sub

    ''' <summary>
    ''' With opt_We checked the combo offers five exam codes, 0 to 4; otherwise it offers two, 0 and
    ''' 1.
    ''' </summary>
    Private Sub examComboSet()
        Dim dic As New Dictionary(Of String, String)

        With com_ExamIndex
            If frmCalendar.opt_We.Checked Then
                dic.Add("0", "0 해당없음")
                dic.Add("1", "1 영유아검진")
                dic.Add("2", "2 일반건강검진")
                dic.Add("3", "3 생애전환기건강검진")
                dic.Add("4", "4 암검진")
            Else
                dic.Add("0", "0 보조활동포함")
                dic.Add("1", "1 보조활동미포함")
            End If

            .DataSource = New BindingSource(dic, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
    End Sub

    Private Sub ClearInjuk()
        lbl_Jumin.Text = "" : PhoneLabel.Text = "" : lbl_Piboname.Text = "" : lbl_Jongbl.Text = ""
        EmployerCodeLabel.Text = "" : CertificateNoLabel.Text = "" : lbl_Saupmyung.Text = "" : lbl_XrayNo.Text = "" : lblHptel.Text = ""
        lbl_LDRGName.Text = "" : LdrgLabel.Text = "" : lbl_Juso.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the patient header and check lists, resets signing and sequence state, and releases
    ''' the chart's in-use mark. It then clears the food form and rebuilds the 진찰 combo. The Daegi
    ''' argument is not read here.
    ''' </summary>
    Public Sub Clear_IB(Optional Daegi As Boolean = False, Optional Prevymd As String = "")
        Dim WRYmd As String = ""

        Call clientSetupRead("0002", "126")

        WRYmd = Format(Schedule, "yyyyMMdd")

        txt_Chart.Text = "" : InsuranceTypeCombo.SelectedIndex = -1 : txt_Suname.Text = "" : txt_SexAge.Text = "" : com_Chojae.SelectedValue = ""
        com_ExamIndex.Text = ""
        txt_tdbTime.Text = ""
        AdmissionDatePicker.Text = "" : txt_HD.Text = "" : txt_bysil.Text = "" : txt_Yewe.Text = "" : txt_Gigan.Text = "" : txt_Joje.Text = ""
        Call ClearInjuk()
        chk_Pregnant.Checked = False : chk_Request.Checked = False
        chk_NotIbwon.Checked = False : chk감염X.Checked = False : chk감염X.Visible = False
        ' Dates are yyyyMMdd strings, so comparing them as strings orders them by date. The
        ' non-short-circuit And still evaluates the date test when the first part is False.
        If (Not HANBANG AndAlso UCase(WSREC.Setup208) = "Y") And Trim(WRYmd) >= Trim(WSREC.Setup209) Then
            chk_NotIbwon.Visible = True
        Else
            chk_NotIbwon.Visible = False
        End If

        chk_chkList0.Checked = False : chk_chkList1.Checked = False : chk_chkList2.Checked = False
        chk_chkList3.Checked = False : chk_chkList4.Checked = False : chk_chkList5.Checked = False
        txt_FirstCC.Text = "" : txt_WardMemo.Text = ""
        txt_Diagnosis.Text = "" : txt_Operation.Text = "" : Txt_Special.Text = "" : txt_Pod.Text = "" : OpenDateInput.Text = ""

        With com_Gyobu
            .Items.Clear()
            .Text = ""

        End With

        ' EMRSignAuto keeps its value only when EMRSIGN is 2.
        If EMRSIGN <> 2 Then
            EMRSignAuto = 0
        End If

        ' Only certificate index 1 loses its stored password and confirmation.
        Select Case CurrentUser.certIndex
            Case 1
                CurrentUser.certPass = ""
                CurrentUser.certYes = False
        End Select

        CurrentUser.certSave = False

        SCHONGTO = 0
        SHAESU = 0
        MaxJySequence = 0
        MaxJiSequence = 0

        tipInfo.RemoveAll()

        ' Prevymd defaults to the schedule date. ChartUsingDelete uses the Claim fields as they
        ' stand, because Claim is not reset in this routine.
        If Trim(Claim.Chart) <> "" Then
            If Trim(Prevymd) = "" Then Prevymd = Trim(WRYmd)
            '한번까지 사용으로 변환 
            If UCase(WSREC.Setup107) = "Y" Then Call ChartUsingDelete(Claim.Saup, Claim.Weibgu, Claim.Chart, Claim.Yuhyung, Claim.Jinchal, Prevymd)
        End If

        Call frmfood.FoodClear()

        Call JinchalComboSet()
    End Sub

    ''' <summary>
    ''' FormLoadChk stays False until the end, so the index changes below do not trigger the guarded
    ''' tab handlers. sTab_Main and sTab_CodeSearch have no such guard.
    ''' </summary>
    Public Sub Clear_Sub()
        FormLoadChk = False
        tab_MainInfo.SelectedTabIndex = 0
        ' The main tab is reset to the first tab only when EntryFix is not "Y".
        If WSREC.EntryFix <> "Y" Then
            sTab_Main.SelectedTabIndex = 0
        End If

        CurrentUser.certIndex = 2
        If UCase(WSREC.Setup153) = "Y" Then '전자서명 관련
            btn_mDelete.Enabled = False
        Else
            btn_mDelete.Enabled = True
        End If

        ' A Setup28 value of "2" selects the second etc tab and "4" selects the third; any other
        ' value selects the first.
        Select Case Trim(WSREC.Setup28)
            Case "2"
                sTab_etc.SelectedTabIndex = 1
            Case "4"
                sTab_etc.SelectedTabIndex = 2
            Case Else
                sTab_etc.SelectedTabIndex = 0
        End Select

        ' A cSetup142 of "Y" opens the 경과 기록 tab; anything else opens the second tab.
        sTab_Records.SelectedTabIndex = IIf(cSetup142 = "Y", 0, 1)

        frmCalendar.calClear()
        frmPrescription.mCancel()
        frmSkcodes.mCancel()
        frmHistory.mCancel()
        frmDoctorRecord.mCancel()
        frmElapsedRecord.mCancel()
        frmChamgo.mCancel()
        ' frmPsyList is cancelled only when Setup191 is 3.
        If Val(WSREC.Setup191) = 3 Then
            frmPsyList.mCancel()
        End If

        FormLoadChk = True

    End Sub

    Public Sub Main_Display() Implements IPublicMain.Main_Display
    End Sub
End Class
