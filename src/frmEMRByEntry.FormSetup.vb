' Builds and wires up the entry form. It embeds child forms and user controls in their panels and,
' from the run mode (Hanbang, FromEntry, Setup4), picks which database and table names to use. It
' fills the doctor, visit-type and Chojae combos, makes sure this month's tables exist, and
' releases sessions and files on close. FirstLoad drives setup: ChojaeSetting,
' Environment_Setting, fonts and settings, then User_Setting unless Hanbang is set. User_Setting
' in turn runs Table_Name, Kicho_DbSetting, JinchalLoad and Table_Create. DBNAME, JITEM and the
' table-name fields are shared state, so Table_Name must run before Kicho_DbSetting copies them
' into the child forms.
Option Explicit On

Imports System.Linq
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

#Disable Warning
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style

Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType
Imports DevComponents.WinForms.Controls
Imports DevComponents.Editors


Imports pelnodexCalculateStructure

Imports ComPublic
Imports ComPublic.CommFN.CommFN
Imports ComPublic.GroupControl
Imports ComPublic.RightOfUser
Imports ComPublic.Database
Imports ComPublic.OdbcDatabase.OdbcDatabase

Imports pelnodexModels.My.Resources
Imports pelnodexModels
Imports pelnodexModels.EntryModels.TreatmentFn
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modIBSheet
Imports pelnodexModCommon.modIBSheet.IBSheetList
Imports pelnodexModCommon.clsEmr


Imports pelnodexModComRecord
Imports System.Threading.Timer

Imports pelnodexModels.EntryModels.Jinchal
Imports pelnodexModels.EntryModels
Imports pelnodexModels.EntryModels.OrderFn
Imports pelnodexModels.EntryModels.OrderModels
Imports pelnodexModels.EntryModels.OrderCodeFn
Imports pelnodexVarSetup
Imports pelnodexModCommon

Imports DevComponents.WinForms
Imports System.ComponentModel.Design

Imports pelnodexRefInterface
Imports pelnodexModels.CalculateStructures.MedicalSpecificClass


Partial Public Class frmEMRByEntry
    Inherits OfficeForm
    Implements IPublicMain ' IPublicMainBy.Public_Main 가 지정되면 객체호출시 Public_ 가 인텔리센스됨..
    Implements IPublicMainBy
    Implements IByEntry


    Private Sub ShowTabMainSubItems()
        ' The visibility is the result of the string comparison itself, so any JuyoKwamok other
        ' than exactly "1" hides this tab.
        stabi_검안결과.Visible = WSREC.JuyoKwamok = "1"

        ' Val turns a non-numeric Setup191 into 0, which hides the tab. The same value 3 also
        ' gates frmPsyList in Environment_Setting and btnNsPsy in FirstLoad.
        If Val(WSREC.Setup191) = 3 Then
            stabi_정신치료내역.Visible = True
        Else
            stabi_정신치료내역.Visible = False
        End If

        tabMoving.Hide_Tab()
        ' The flag is kept in _isToosuk as well as deciding whether the stabi_투석실경과기록 tab is
        ' shown.
        _isToosuk = BaseListR.투석실.투석오더사용여부
        If _isToosuk Then
            stabi_투석실경과기록.Visible = True
        Else
            stabi_투석실경과기록.Visible = False
        End If
    End Sub

    Private Sub nShiftComboset()
        ' The order of the Add calls fixes the indexes (0 M, 1 D, 2 E, 3 N), so SelectedIndex 1
        ' preselects "D Day".
        com_nShift.Items.Add("M Midnight")
        com_nShift.Items.Add("D Day")
        com_nShift.Items.Add("E Evening")
        com_nShift.Items.Add("N Night")
        com_nShift.SelectedIndex = 1
    End Sub

    ' -- cc 등록 클릭
    Private Sub btnCC_Click(sender As Object, e As EventArgs) Handles btnCC.Click
        frmNurseRecord.CC_Kicho()
    End Sub

    ''' <summary>
    ''' Index i of PStateArr maps to sheet row i and to the cell tagged "pState" &amp; i. The loop
    ''' starts at 1, so entry 0 is never used.
    ''' </summary>
    Private Sub pStateLoad()
        Dim pstateUseYn = False
        With sprPState.Sheets(0)
            For i As Integer = 1 To BaseListR.PStateArr.Count - 1
                Dim pStateName = BaseListR.PStateArr(i)
                ' A blank name hides the row and strips the checkbox so it can't be ticked. For
                ' example, PStateArr {"x", "A", "", "B"} shows rows 1 and 3, hides row 2 and
                ' ignores "x".
                If Trim(pStateName) = "" Then
                    .Rows(i).Visible = False
                    .GetCellFromTag(Nothing, "pState" & i).CellType = Nothing
                    .GetCellFromTag(Nothing, "pState" & i).Locked = True
                Else
                    pstateUseYn = True
                    .GetCellFromTag(Nothing, "pState" & i).CellType = New CheckBoxCellType() With {.Caption = pStateName}
                    .GetCellFromTag(Nothing, "pState" & i).Locked = False
                End If
                ' The color is applied to hidden rows as well, so PStateColors must have an entry
                ' for every index the loop reaches.
                .GetCellFromTag(Nothing, "pState" & i).ForeColor = BaseListR.PStateColors(i)
            Next
            ' The spread shows only if at least one name was non-blank. With one or no entries in
            ' PStateArr the loop never runs and the spread stays hidden.
            sprPState.Visible = pstateUseYn
        End With
    End Sub

    Private Sub frmEMRByEntry_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' UCase makes the check case-insensitive, so "y" also keeps the DUR session open.
        If UCase(WSREC.Setup64) <> "Y" Then
            HIRADURClose(durClient, durPres, durRltSet)
        End If

        ' 실행시켜 논 개인인증서는 제거
        If EMRSIGN = 2 Then
            If Trim(EMRSignFile) <> "" Then
                ' Dir returns an empty string when the file is absent, so Kill only runs on a file
                ' that exists.
                If Dir(EMRSignFile) <> "" Then
                    Kill(EMRSignFile)
                End If
            End If
        End If
        memoryDispose()
    End Sub

    ''' <summary>
    ''' Into_MainObject = False skips the Public_Main link; frmVital, frmIOSheet, frmInsulinData,
    ''' frmNsBatchAdd and frmHbA1c are added that way. A WinForms control has one parent, so the
    ''' later pnl.Controls.Add moves it off the form and leaves pnl as its parent.
    ''' </summary>
    Private Sub UserAdd(ByVal uCtrl As UserControl, ByVal pnl As Control, Optional ByVal FirstLoad As Boolean = True, Optional ByVal Into_MainObject As Boolean = True)
        If Into_MainObject = True Then
            uCtrl.Public_Main = Me
        End If
        uCtrl.Dock = DockStyle.Fill
        If FirstLoad = True Then
            Controls.Add(uCtrl)
        End If
        pnl.Controls.Add(uCtrl)
    End Sub

    Private Sub FormAdd(ByVal tForm As Form, ByVal pnl As Panel)
        ' TopLevel must be False before a Form is put in another control's Controls collection;
        ' WinForms rejects a top-level control as a child.
        tForm.TopLevel = False
        tForm.FormBorderStyle = FormBorderStyle.None
        tForm.Dock = DockStyle.Fill

        tForm.Show()
        pnl.Controls.Add(tForm)
    End Sub

    Public Sub Environment_Setting() Implements IPublicMain.Environment_Setting
        '환경설정 초기세팅
        If WSREC.Setup153 <> "Y" Then
            btn_Viewer.Visible = False
            btn_Field.Visible = False
        End If
        btn_mSave.Enabled = False
        btn_reSave.Enabled = False
        btn_LtcDRG.Visible = False
        stabi_Etc_HbA1c.Visible = False
        btnTop환자안전사고보고.Visible = BaseListR.MediTong.사용

        ' Setup191 values 0 and 2 show the LtcDRG button and HbA1c tab only outside Hanbang mode.
        ' The HbA1c control itself is still embedded for 0 and 2 further down.
        Select Case Val(WSREC.Setup191)
            Case 0, 2
                If Hanbang = False Then
                    btn_LtcDRG.Visible = True
                    stabi_Etc_HbA1c.Visible = True
                End If
        End Select

        '//------- Cal
        frmCalendar.Public_Main = Me
        frmCalendar.opt_Ib.Checked = True
        frmCalendar.opt_Ib.Visible = False
        frmCalendar.opt_We.Visible = False
        FormAdd(frmCalendar, pnlCalendar)

        '//------- History
        frmHistory.Public_Main = Me
        UserAdd(frmHistory, pnl_History)

        '//처방식이력
        frmfood.Public_Main = Me
        UserAdd(frmfood, pnlFood)

        '//상담기록지
        frmChamgo.TopLevel = True
        frmChamgo.Dock = DockStyle.None
        frmChamgo.Public_Main = Me
        frmChamgo.Visible = False

        '//처방등록 & SK 코드등록
        frmPrescription.frmConsultation = frmChamgo
        ' These references are set before frmPrescription is embedded, so the control holds them
        ' from the moment it is placed.
        frmPrescription.frmSkCodes = frmSkcodes

        UserAdd(frmPrescription, pnlPrescription)
        '//접수 ib
        UserAdd(frmJd_ib, pnlJd_Ib)
        ' The child's own setup runs only after it has been parented into pnlJd_Ib.
        frmJd_ib.Environment_Setting()
        '//경과기록
        UserAdd(frmElapsedRecord, pnlElapsedRecord)
        '//진료기록지
        UserAdd(frmDoctorRecord, pnlDoctorRecord)

        UserAdd(frmSkcodes, pnl_Etc_Skcode)
        UserAdd(frmNurseRecord, pnlNurseRecord)
        UserAdd(frmNsDRG, pnlNsDRG)

        '//종전 처방내용
        frmYscode.Public_Main = Me
        FormAdd(frmYscode, pnl_History_YsCode)

        '//분류코드
        frmCodeSearch_Bunryu.Public_Main = Me
        FormAdd(frmCodeSearch_Bunryu, pnl_History_Bunryu)

        '//SK코드
        frmCodeSearch_Skcode.Public_Main = Me
        FormAdd(frmCodeSearch_Skcode, pnlHistorySk)

        '//MC코드
        frmCodeSearch_McCode.Public_Main = Me
        FormAdd(frmCodeSearch_McCode, pnl_History_McCode)

        '//간호코드
        frmNuresCode.Public_Main = Me
        FormAdd(frmNuresCode, pnl_History_Ganho)

        '//진료실영상
        frmJinryoImage.Public_Main = Me
        FormAdd(frmJinryoImage, pnlJinryoImage)

        '//Vital Sign
        UserAdd(frmVital, pnlVital, True, False)

        '//보호
        frmTreatment.Public_Main = Me
        UserAdd(frmTreatment, pnlTreatment)

        ' TPR차트 Tab
        UserAdd(frmTPR, pnlNTPR)

        ' IO sheet Tab
        UserAdd(frmIOSheet, pnlIOSheet, True, False)

        UserAdd(frmPTresult, pnlPT)
        UserAdd(frmInsulinData, pnlInsulin, True, False)

        '//한번에 간호입력 지시 확인
        UserAdd(frmNsBatchAdd, pnl_Main_NsBatch, True, False)

        UserAdd(frmDementia, pnl_Etc_Dementia)

        If Val(WSREC.Setup191) = 3 Then
            UserAdd(frmPsyList, pnlPsyList)
        End If

        UserAdd(frmTsProgressNote, TabPl_TProgressNote, True, True)
        Select Case Val(WSREC.Setup191)
            Case 0, 2
                UserAdd(frmHbA1c, pnl_Etc_HbA1c, True, False)
        End Select

        If WSREC.HanbangYn Then
            '하이브리드 사용시만 메뉴추가 & 처방입력..
            UserAdd(frmHsubOrder, pnl_History_Order)
        End If
    End Sub

    Private Sub frmEMRByEntry_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The logout log is written before the chart lock is released and the child windows are
        ' closed.
        LoginLogInsert_Out(logAuto, CurrentUser, PGNAME)
        If UCase(WSREC.Setup107) = "Y" AndAlso Trim(Patient.Chart) <> "" Then ChartUsingDelete(Patient.Saup, Patient.Weibgu, Patient.Chart, Patient.Yuhyung, Patient.Jinchal, Patient.Ymd) ' exit releases the patient's chart lock

        '수진자정보 조회용인 frmFirstChart 창이 남아있는 경우 닫기
        Dim firstChartWindown = Application.OpenForms("frmFirstChart")

        If firstChartWindown IsNot Nothing Then
            firstChartWindown.Close()
        End If
        ' The null-conditional call skips Close if frmChamgo was never created.
        frmChamgo?.Close()
        tipInfo.Dispose()

        frmTsProgressNote.Dispose() ' Dispose가 되어야 "OnLoad 함수 실행"

        If clsCert.certExistSeek(CurrentUser, "02", CurrentUser.Jinchal) Then
            ' When a certificate exists, batch certification runs after the cleanup above.
            batchCertList(CurrentUser, PGNAME, Hanbang, False)
        End If

    End Sub

    Friend Sub FirstLoad()
        Me.SuspendLayout()
        With New My.MySettings
            EntrySetting = .BsNameUse
        End With

        Dim nEMRJINSU As Integer
        ' Any Setup204 other than "Y" or "y" gives 0. Both IIf branches are constants, so
        ' evaluating both has no side effect.
        nEMRJINSU = IIf(UCase(WSREC.Setup204) = "Y", 1, 0)
        EMRJINSU = nEMRJINSU
        ' PJINCHAL is filled only for users whose Bu is "06". ChartCheck then uses it as the
        ' doctor instead of looking one up by chart.
        PJINCHAL = IIf(Trim(CurrentUser.Bu) = "06", CurrentUser.SeBu, "")
        ' Val makes a blank or non-numeric Gigan show as 0.
        txt_Gigan.Text = Val(WSREC.Gigan)
        '//접수 ib
        ChojaeSetting()

        '//환경설정 적용
        Environment_Setting()


        Font_BaseSetting()

        SettingLoad()


        ' In Hanbang mode User_Setting is not called here, so Table_Name, JinchalLoad and
        ' Table_Create do not run from FirstLoad.
        If Hanbang = True Then
            frmCalendar.SwitchChange(Hanbang)
        Else
            User_Setting()
        End If

        ' DUR_Start reads com_Jinchal.SelectedValue, so it comes after User_Setting has filled
        ' that combo in the non-Hanbang path.
        DUR_Start(durClient, durPres, durRltSet, FromEntry, Hanbang, Schedule.ToString("yyyyMMdd"), com_Jinchal.SelectedValue, "")

        TitleSet()

        If WSREC.Setup191 = "3" Then
            btnNsPsy.Visible = True
        End If

        Me.ResumeLayout()
    End Sub

    Private Sub Menu1_IbTewonSelected(chart As String, yuhyung As String, jinchal As String, ibYmd As String) Handles Menu1.IbTewonSelected
        ' Every selection searches with the current Schedule date plus the chosen admission date;
        ' the remaining arguments are fixed defaults.
        mSearch(chart, yuhyung, jinchal, Format(Schedule, "yyyyMMdd"), ibYmd, "", 0, 0, False)
    End Sub


    Private Sub frmEMRByEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Menu1.SetView(Me)
        ' The menu asks this function before opening medical info. It returns False, after a
        ' message, unless the order tab is the selected tab.
        Menu1.CanViewMediInfoFunc = New Func(Of Boolean)(
                Function()
                    If stab_Main.SelectedTab.Name <> stabi_Main_Order.Name Then
                        Msg("처방내역 탭에서 진행할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    Else : Return True
                    End If
                End Function)

        ' 매번 조회하면서 레지스트리 읽는건 에바인듯
        setupNhic = clientSetupRead("0002", "152")
        If Strings.Left(setupNhic, 1) = "Y" Then
            btnNhic.Visible = True
        End If

        ' FormLoadChk is set last, after the menu and button state are in place.
        FormLoadChk = True
    End Sub

    Private Sub TitleSet()
        ' For example, Hanbang with ID "A01" and Name "N" gives "한방병동등록 [A01] N"; otherwise the
        ' prefix is empty.
        Me.Text = IIf(Hanbang = True, "한방", "") & "병동등록 [" & CurrentUser.ID & "] " & CurrentUser.Name
    End Sub

    Public Sub ChojaeSetting()
        Dim sYmd = Format(Schedule, "yyyyMMdd")
        With com_Chojae
            ' Unbinding first drops the previous list. When the dictionary comes back empty the
            ' combo stays unbound and empty.
            .DataSource = Nothing
            Dim dic = GetDic_Chojae(Hanbang, sYmd, "1", Patient.Chart, Admission.It5, Admission.It6)
            If dic.Count > 0 Then
                .DataSource = New BindingSource(dic, Nothing)
                .DisplayMember = "Value"
                .ValueMember = "Key"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Required by IPublicMain; this form does no work in it.
    ''' </summary>
    Public Sub Main_Display() Implements IPublicMain.Main_Display
    End Sub

    Private Sub JinchalComboSet()
        ' itemValueChanged is raised for the duration of the refill and lowered afterwards,
        ' marking that window for any code that checks the flag.
        itemValueChanged = True
        MCombox_Doctor(com_Jinchal, Format(Schedule, "yyyyMMdd"), False, Hanbang, False)
        itemValueChanged = False
    End Sub

    Public Sub User_Setting() Implements IPublicMain.User_Setting
        ' Chart and Yuhyung are copied before the Clear calls, so the values passed to ChartCheck
        ' are the ones held on entry.
        Dim Chart As String = Patient.Chart
        Dim Yuhyung As String = Patient.Yuhyung

        '//Database dbName dbState 설정
        Call Table_Name()

        '//순서 No. 1
        Call Kicho_DbSetting()

        '//진찰의 콤보 세팅
        Call JinchalLoad()

        ' Table_Create runs after JinchalLoad because it can fall back to
        ' com_Jinchal.SelectedValue to pick the doctor.
        Call Table_Create()

        Call Clear_IB(False, "")
        Call Clear_Sub()
        Call Clear_Data()

        Call YuhyungComBoxSet()
        JinchalComboSet()
        If Hanbang Then
            btnSelf.Visible = False
        Else
            btnSelf.Visible = True
        End If
        Refresh()

        ' ChartCheck is skipped only when both values are blank. With only a chart, ChartCheck
        ' still clears but loads nothing, since it needs Yuhyung.
        If Trim(Chart) <> "" Or Trim(Yuhyung) <> "" Then
            Call ChartCheck(Chart, Yuhyung)
        End If

        frmJd_ib.mSearch()

        Dim sYmd = Format(Schedule, "yyyyMMdd")

        SheetSearch(sYmd, False, False)
    End Sub

    Public Sub Table_Name() Implements IPublicMain.Table_Name
        '//접수조회일 경우

        If Not FromEntry Then
            '//데이터베이스 이름 설정
            If Hanbang = False Then
                JITEM = "jinryo"

                JRTABLE = "jr"
                JYTABLE = "jy"
                JSTABLE = "js"
                JNTABLE = "jn"
                JCTABLE = "jc"

                KBTABLE = "kb"

                DBNAME = WSREC.JinryoDir
            Else
                JITEM = "hjinryo"

                JRTABLE = "jr"
                JYTABLE = "jy"
                JSTABLE = "js"
                JNTABLE = "jn"
                JCTABLE = "jc"

                KBTABLE = "kb"

                DBNAME = WSREC.MisDir
            End If

        ElseIf FromEntry Then
            If UCase(WSREC.Setup4) = "Y" Then
                JITEM = "chung"

                JRTABLE = "cjr"
                JYTABLE = "cjy"
                ' cjs is used only when JungmyungPrt is "Y"; otherwise the c-prefixed set still
                ' reads the plain js table.
                If UCase(WSREC.JungmyungPrt) = "Y" Then
                    JSTABLE = "cjs"
                Else
                    JSTABLE = "js"
                End If
                JCTABLE = "cjc"
                JNTABLE = "cjn"


                KBTABLE = "ckb"

                ' Weibgu "2" stores to GdiskDir and any other value to DiskDir.
                If Trim(Weibgu) = "2" Then
                    DBNAME = WSREC.GdiskDir
                Else
                    DBNAME = WSREC.DiskDir
                End If

            Else
                JITEM = "jinryo"

                JRTABLE = "jr"
                JYTABLE = "jy"
                JSTABLE = "js"
                JNTABLE = "jn"
                JCTABLE = "jc"

                KBTABLE = "kb"

                DBNAME = WSREC.JinryoDir

            End If
        End If

        ' These names are the same in every mode.
        JITABLE = "ji"

        SYTABLE = "sy"
        CHTABLE = "ch"
        LATABLE = "la"
        SNTABLE = "sn"

    End Sub

    ''' <summary>
    ''' This reads DBNAME and JITEM as Table_Name left them, so it must follow that call. Only
    ''' frmChamgo receives the mode-dependent JCTABLE and JRTABLE. The other children get the
    ''' literal "jr"/"jy"/"js" names, and frmTreatment gets no JITEM.
    ''' </summary>
    Public Sub Kicho_DbSetting() Implements IPublicMain.Kicho_DbSetting
        '//상담기록지
        frmChamgo.DBNAME = DBNAME
        frmChamgo.JITEM = JITEM
        frmChamgo.JCTABLE = JCTABLE
        frmChamgo.JRTABLE = JRTABLE

        '//캘린
        frmCalendar.DBNAME = DBNAME
        frmCalendar.JITEM = JITEM
        frmCalendar.JRTABLE = "jr"

        '//병동등록 ib
        frmJd_ib.DBNAME = DBNAME
        frmJd_ib.JITEM = JITEM
        frmJd_ib.JRTABLE = "jr"
        frmJd_ib.JYTABLE = "jy"

        '//처방등록
        frmPrescription.BaseSetting()

        '//SK코드등록
        frmSkcodes.DBNAME = DBNAME
        frmSkcodes.JITEM = JITEM
        frmSkcodes.JRTABLE = "jr"
        frmSkcodes.JSTABLE = "js"

        '//보호사
        frmTreatment.DBNAME = DBNAME
        frmTreatment.JRTABLE = "jr"
        frmTreatment.JYTABLE = "jy"
    End Sub

    Public Sub JinchalLoad(Optional ByVal JJINCHAL As String = "")
        '//진찰의 콤보에서 선택된 진찰의의 진료과내에서 주치의 로딩
        '//선택된 환자의 경우 담당주치의로 자동 콤보이동

        '//Result 데이터테이블
        Dim JinchalTemp As DataTable

        '//Sql 구문
        Dim Sql As String

        Dim sYmd = Format(Schedule, "yyyyMMdd")

        '//진찰의 콤보박스 클리어
        com_Jinchal.Enabled = True

        ' A doctor is active on sYmd if it has no stop date and started on or before sYmd, or if
        ' it started on or before sYmd and its stop date is on or after it.
        Sql = "SELECT DISTINCT doctor_code, doctor_myung FROM doctor "
        Sql += " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & sYmd & "' ) "
        Sql += " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & sYmd & "' AND doctor_jungji >= '" & sYmd & "' )) "
        If CurrentUser.Bu <> "99" Then
            ' The filter applies only when the user name, JJINCHAL and Local = "M" all hold; Bu
            ' "99" users are never filtered. For example, a blank JJINCHAL lists every active
            ' doctor.
            If Not (Trim(CurrentUser.Name) = "" Or Trim(JJINCHAL) = "" Or Trim(WSREC.Local) <> "M") Then Sql = Sql & " AND doctor_code = '" & MySqlHelper.EscapeString(JJINCHAL) & "' "
        End If
        ' doctor_kwamok is compared as a string: below "80" is the non-Hanbang list, "80" and up
        ' is Hanbang.
        If Not Hanbang Then
            Sql = Sql & " AND doctor_kwamok < '80' "
        Else
            Sql = Sql & " AND doctor_kwamok >= '80' "
        End If

        Sql = Sql & " ORDER BY doctor_code ASC, doctor_ymd DESC "

        JinchalTemp = My_SELECT(myCon, Sql, WSREC.DBDir)

        '//진찰의 콤보에 리스트업 처리
        If JinchalTemp.Rows.Count > 0 Then


            '//콤보 데이터 소스
            Dim ds As New Dictionary(Of String, String)
            For Each row As DataRow In JinchalTemp.Rows
                Dim key_code = Trim(row.Item("doctor_code") & "")
                Dim val_myung = Trim(row.Item("doctor_myung") & "")

                ' A code can come back on several rows when its name differs. The first row seen
                ' for each code is kept, shown as "code name".
                If Not ds.Keys.Contains(key_code) Then
                    ds.Add(key_code, key_code + " " + val_myung)
                End If
            Next

            com_Jinchal.DataSource = New BindingSource(ds, Nothing)
            com_Jinchal.DisplayMember = "Value"
            com_Jinchal.ValueMember = "Key"


            ' The first entry, the lowest code, is preselected. When no rows return the combo is
            ' not rebound and keeps its previous list.
            com_Jinchal.SelectedIndex = 0

        End If
        JinchalTemp = Nothing

        '//주치의가 1명이면 콤보박스 입력불가
        If com_Jinchal.Items.Count < 2 Then
            com_Jinchal.Enabled = False
        End If

    End Sub

    Private Sub Table_Create()
        Dim Sql As String

        Dim sYmd = Format(Schedule, "yyyyMMdd")
        Dim gi_jinchal = ""
        If Not Hanbang Then
            DBNAME = DBNAME
            JITEM = "jinryo"
            ' gi_jinchal starts blank, so the combo's selected doctor is used whenever the lookup
            ' leaves it blank or the kwamok check on that line is true.
            If JinchalKwamokSeek(gi_jinchal, sYmd) < "80" Or Trim(gi_jinchal) = "" Then gi_jinchal = com_Jinchal.SelectedValue
        Else
            DBNAME = WSREC.MisDir
            JITEM = "hjinryo"
            If JinchalKwamokSeek(gi_jinchal, sYmd) >= "80" Or Trim(gi_jinchal) = "" Then gi_jinchal = com_Jinchal.SelectedValue
        End If

        Dim tSaupCode As String = ""

        Sql = SaupRead(gi_jinchal, sYmd)

        ' SaupRead returns a status string. A first character of "N" means failure, and the rest
        ' is shown as the message before any table is created.
        If Mid(Sql, 1, 1) = "N" Then
            Msg(Mid(Sql, 2), MessageBoxButtons.OK, 1, "")
            Return
        End If

        ' Characters 2–3 are the business code; a return such as "X07" gives "07", which is
        ' appended to DBNAME.
        tSaupCode = Mid(Sql, 2, 2)

        ' Each table is suffixed with the first six characters of sYmd (year and month), so a new
        ' set is created per month. The literal prefixes are used here, not the JRTABLE-style
        ' fields.
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "jr" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "jy" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "js" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "jc" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "ji" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "jn" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "kb" & Mid(sYmd, 1, 6))

        Call TableCreate(myCon, JITEM, DBNAME & tSaupCode, "sy" & Mid(sYmd, 1, 6))
        ' ch and la go to the shared DBDir under "support" rather than the per-business database.
        Call TableCreate(myCon, "support", WSREC.DBDir, "ch" & Mid(sYmd, 1, 6))
        Call TableCreate(myCon, "support", WSREC.DBDir, "la" & Mid(sYmd, 1, 6))

        ' fixedform and fixedformlog are created together only when fixedform is missing.
        If Not TableExist(myCon, "", WSREC.DBDir, "fixedform", False) Then
            Call TableCreate(myCon, "", WSREC.DBDir, "fixedform")
            Call TableCreate(myCon, "", WSREC.DBDir, "fixedformlog")
        End If
        Call TableCreate(myCon, "", DBNAME & tSaupCode, "jyreduce")
    End Sub


    Private Sub YuhyungComBoxSet()

        Dim ComboBoxEx = com_Yuhyung
        com_Yuhyung.DataSource = Nothing
        Dim dic = New Dictionary(Of String, String)
        dic.Add("04", "04 보험")
        dic.Add("05", "05 의료급여")
        dic.Add("06", "06 일반")
        dic.Add("07", "07 자보")
        dic.Add("08", "08 산재")
        dic.Add("09", "09 보험100%")

        ComboBoxEx.DataSource = New BindingSource(dic, Nothing)
        ComboBoxEx.DisplayMember = "Value"
        ComboBoxEx.ValueMember = "Key"
        ' The six codes are fixed, and SelectedIndex -1 leaves none chosen after binding.
        ComboBoxEx.SelectedIndex = -1
    End Sub

    Public Sub ChartCheck(ByVal Chart As String, ByVal Yuhyung As String) Implements IPublicMain.ChartCheck
        Dim JinchalForModify As String

        ' The permission check comes before the Clear calls, so a refused user keeps the current
        ' screen.
        If Trim(CurrentUser.aSelect) <> "1" Then
            Msg(CurrentUser.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Return
        End If

        Dim sYmd = Format(Schedule, "yyyyMMdd")

        Call Clear_IB(False, "")
        Call Clear_Sub()
        Call Clear_Data()

        If Trim(Yuhyung) <> "" Then

            '//환자정보 조회 및 사진 등록
            If Trim(PJINCHAL) <> "" Then
                JinchalForModify = PJINCHAL
            Else
                JinchalForModify = JinchalSeekByChart(Chart)
                If JinchalForModify = "" Then JinchalForModify = com_Jinchal.SelectedValue
            End If

            txt_Chart.Text = Chart

            ' Beyond chart, visit type, doctor and date, JrSet gets fixed defaults, including "00"
            ' and two False flags.
            JrSet(Chart, Yuhyung, JinchalForModify, sYmd, "", "", "", "", "", "", "", 0, "", "00", 0, 0, False, False)

            ' When a visit type was given but the chart is blank, the cursor is put in the chart
            ' box for entry.
            If Trim(Chart) = "" Then
                txt_Chart.Focus()
            End If
        End If


    End Sub


End Class
