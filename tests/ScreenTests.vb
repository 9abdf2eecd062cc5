Imports System.Reflection
Imports pelnodexCalculateStructure.clsCalculateStructure

''' <summary>
''' J10 (print), J11 (nursing and clinical tabs), J17 (exit), J18 (side menu) on both entry screens opened through
''' clsEMRByEntry as the start program does; Menu.Init's visibility rules and TextUtils.GetNurseStringByDdR. The tests
''' use a patient of their own (chart Mine, admitted five days ago); the constructor and Dispose clear its rows.
''' </summary>
Public Class ScreenTests
    Implements IDisposable
    Private ReadOnly dlg As New Dialogs
    ''' <summary>
    ''' The tests' own chart and drug code, removed by Clean both before and after each test.
    ''' </summary>
    Private Const Mine As String = "00007301", Code As String = "TSC7301"
    Private ReadOnly Today8 As String = Format(Date.Today, "yyyyMMdd")
    Private ReadOnly Site As pelnodexVarSetup.clsVarSetup.SuRec
    ''' <summary>
    ''' Site and TClick keep the shared settings the tests change, so Dispose can restore them.
    ''' </summary>
    Private ReadOnly TClick As Boolean

    Public Sub New()
        Open()
        ' Open() runs first so the values kept are the ones freshly loaded.
        Site = WSREC : TClick = BaseListR.SocketDaemon.UseTClick
        Dim ib = Format(Date.Today.AddDays(-5), "yyyyMMdd")
        ' Clean runs before AddInpatient so rows from an interrupted run do not clash with the new
        ' ones.
        Clean()
        AddInpatient(Mine, "박화면", "6002021000001", "04", ib, "502")
        TestCode(Code, "화면시험약")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dlg.Dispose()
        WSREC = Site : BaseListR.SocketDaemon.UseTClick = TClick
        Clean()
    End Sub

    Private Sub Clean()
        RemovePatient(Mine)
        TestCode(Code)
        ' The first six characters of today are the year and month, which name the month's order
        ' table.
        RemoveOrders(Mine, "jinryo01", Left(Today8, 6))
    End Sub

    ''' <summary>The screen on Mine, as start.exe byungsil / emrchart admin CHART opens it.</summary>
    Private Shared Function OpenScreen(emr As Boolean) As Object
        Dim u = User()
        If emr Then
            ' Type 04 matches the type AddInpatient gives Mine. The function returns Object, so
            ' callers work late-bound across both form classes.
            Call New clsEMRByEntry().EMRByEntry_Chart(u, "", Mine, "04", "01", "", "")
            Dialogs.Pump()
            Return OpenForm(Of frmEMRByEntry)()
        End If
        Call New clsEMRByEntry().Byungsil(myCon, WSREC, WKSREC, BasePath, u, Mine, "04", "", "01", "")
        Dialogs.Pump()
        Return OpenForm(Of frmByEntry)()
    End Function

    ''' <summary>Clicks a button, a DotNetBar item or a menu item (by member name of owner).</summary>
    Private Shared Sub Click(owner As Object, name As String)
        Dim item = Member(owner, name)
        If TypeOf item Is DevComponents.DotNetBar.BaseItem Then
            ' An item in a drop-down has no tool-strip view until the drop-down opens: raise its Click as the view would.
            Dim view = Member(item, "View")
            ' PerformClick is not used because it needs the item's view. Without one, the
            ' protected OnClick is invoked directly instead.
            If view Is Nothing Then item.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(item, {EventArgs.Empty}) Else view.PerformClick()
        Else
            item.PerformClick()
        End If
        Dialogs.Pump()
    End Sub

    Private Shared Sub SelectTab(f As Object, text As String)
        ' The tab control's name differs only in letter case between the two screens.
        Dim tabs = Member(f, If(TypeOf f Is frmEMRByEntry, "stab_Main", "sTab_Main"))
        For Each t In tabs.Tabs
            If t.Text = text Then tabs.SelectedTab = t
        Next
        ' The assertion fails when no tab has that text, instead of silently staying on the old
        ' tab.
        Assert.Equal(text, tabs.SelectedTab.Text)
        Dialogs.Pump()
    End Sub

    ''' <summary>What the last open stand-in window of that title shows (Nothing when none is open).</summary>
    Private Shared Function StandIn(title As String) As String
        ' LastOrDefault reads the newest window when earlier ones with that title are still open.
        ' The ?. gives Nothing when none is open.
        Return Application.OpenForms.OfType(Of ComPublic.StandInForm)().LastOrDefault(Function(x) x.Text = title)?.Controls(0).Text
    End Function

    ''' <summary>What a stand-in sub-screen (user control) of the screen shows.</summary>
    Private Shared Function Shows(screen As Object) As String
        Return CType(screen, Control).Controls(0).Text
    End Function

    <Fact>
    Public Sub J10_ByEntry_print_hands_the_order_sheet_the_patient_and_day()
        Dim f = OpenScreen(False)
        dlg.Answer = DialogResult.No ' print without saving first
        Click(f, "btn_mPrint")
        Dim shown = StandIn("의사지시서 출력")
        Assert.NotNull(shown)
        Assert.Contains("OrderPrintReady(" & Today8 & ", All, 출력", shown)
        Assert.Contains("Chart=" & Mine, shown)
    End Sub

    <Theory>
    <InlineData("Y", True)>
    <InlineData("N", False)>
    Public Sub J10_ByEntry_saving_an_outside_prescription_previews_it_when_the_site_prints_them(prtProg As String, previews As Boolean)
        WSREC.ChurbangPrtProg = prtProg
        Dim f As frmByEntry = OpenScreen(False)
        f.frmPrescription.LastFocus()
        Dim sh = f.frmPrescription.sprCb.Sheets("진료내역")
        sh.Cells(sh.RowCount - 1, 0).Text = Code
        f.com_Gyobu.Text = "1:0"
        f.Claim.Cherbang = "Y" ' the day's claim marked as an outside prescription (no code of the module sets it: the host's part)
        Assert.True(f.SaveRtn(1), dlg.All)
        ' Dialogs closes modal windows but does not dispose them, so the preview's Document can
        ' still be read here.
        Dim preview = dlg.Forms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
        Assert.Equal(previews, preview IsNot Nothing)
        ' Outside-prescription printing should preview only when ChurbangPrtProg is Y.
        If previews Then Assert.Equal("원외처방전", preview.Document.DocumentName)
    End Sub

    <Theory>
    <InlineData("bBtn원내역전체출력미리보기", "Entire, 미리보기")>
    <InlineData("bBtn원내약퇴원약출력", "QPrescriptionQUInpatOrderDrug, 출력")>
    <InlineData("bBtn원내약주사출력미리보기", "QPrescriptionQUInjectionDrug, 미리보기")>
    Public Sub J10_EMR_in_house_sheets_print_or_preview_for_the_patient(button As String, expected As String)
        Dim f = OpenScreen(True)
        Click(f, button)
        Dim shown = StandIn("의사지시서 출력")
        Assert.NotNull(shown)
        Assert.Contains("OrderPrintReady(" & Today8 & ", " & expected, shown)
        Assert.Contains("Chart=" & Mine, shown)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub J10_print_refused_without_the_print_right(emr As Boolean)
        Dim f = OpenScreen(emr)
        ' An aPrint of 0 removes the user's print right. The refusal must be a message box, and no
        ' print window may open.
        If emr Then DirectCast(f, frmEMRByEntry).CurrentUser.aPrint = "0" Else DirectCast(f, frmByEntry).CurrentUser.aPrint = "0"
        Click(f, If(emr, "bBtn원내약주사출력미리보기", "btn_mPrint"))
        Assert.Contains(dlg.Texts, Function(t) t.Contains("`인쇄`권한이 없습니다"))
        Assert.Null(StandIn("의사지시서 출력"))
    End Sub

    <Fact>
    Public Sub J11_ByEntry_tabs_load_their_sheet_and_take_save_delete_print()
        Dim f As frmByEntry = OpenScreen(False)
        SelectTab(f, "Vital Sign")
        Assert.Contains(Mine, Shows(f.frmVital))
        ' EditExists True stands for unsaved vital sign edits. Leaving the tab prompts, and the
        ' default Yes answer saves, which shows up as mSave(True).
        f.frmVital.EditExists = True
        SelectTab(f, "임상관찰")
        Assert.Contains(dlg.Texts, Function(t) t.Contains("저장되지 않은 Vital Sign"))
        Assert.Contains("mSave(True)", Shows(f.frmVital))
        ' The shared buttons go to the sheet of the current clinical tab, TPR, which records each
        ' call.
        For Each action In {"mSave", "mDelete", "mPrint"}
            Click(f, "btn_" & action)
            Assert.Contains(action & "(", Shows(f.frmTPR))
        Next
    End Sub

    <Fact>
    Public Sub J11_EMR_tabs_load_their_sheet_and_take_save_delete_print()
        Dim f As frmEMRByEntry = OpenScreen(True)
        SelectTab(f, "Vital Sign")
        Assert.Contains(Mine, Shows(f.frmVital))
        f.frmVital.EditExists = True
        SelectTab(f, "임상관찰")
        Assert.Contains(dlg.Texts, Function(t) t.Contains("저장되지 않은 Vital Sign"))
        Assert.Contains("mSave(True)", Shows(f.frmVital))
        Click(f, "btn_mSave")
        Assert.Contains("mSave(", Shows(f.frmTPR))
        Click(f, "btn_mPrint")
        Assert.Contains("mPrint(", Shows(f.frmTPR))
        SelectTab(f, "간호기록")
        Assert.Contains(Mine, Shows(f.frmNurseRecord))
        Click(f, "btnNsDelete")
        Assert.Contains("mDelete(", Shows(f.frmNurseRecord))
    End Sub

    <Theory>
    <InlineData("T", "서식 목록")>
    <InlineData("F", "EMR 뷰어")>
    <InlineData("C", "서식 목록")>
    Public Sub J11_ByEntry_image_tab_shows_the_EMR_form_list_or_viewer_by_client_setting_120(mode As String, title As String)
        ' Client setting 120 is set on site 0002 before the screen opens. The modes T and C are
        ' both expected to show the form list, and F the viewer. The setting is cleared in
        ' Finally.
        clientSetupSave("0002", "120", mode)
        Try
            SelectTab(OpenScreen(False), "진료이미지")
            Assert.Contains(", " & Mine & ", ", StandIn(title))
        Finally
            clientSetupSave("0002", "120", "")
        End Try
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub J11_declining_the_unsaved_edit_prompt_drops_the_edits_unsaved(emr As Boolean)
        Dim f = OpenScreen(emr)
        SelectTab(f, "Vital Sign")
        f.frmVital.EditExists = True
        ' Answering No drops the edits: no save call is made and EditExists goes back to False.
        dlg.Answer = DialogResult.No
        SelectTab(f, "임상관찰")
        Assert.Contains(dlg.Texts, Function(t) t.Contains("저장되지 않은 Vital Sign"))
        Assert.DoesNotContain("mSave", Shows(f.frmVital))
        Assert.False(f.frmVital.EditExists)
        SelectTab(f, "Vital Sign")
        SelectTab(f, "간호및처치")
        ' Leaving Vital Sign again raises no second prompt, so only the first text is recorded.
        Assert.Single(dlg.Texts)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub J17_exit_logs_out_closes_the_consultation_and_releases_the_chart_lock(emr As Boolean)
        ' Setup107 is set to Y before opening. With it, the screen is expected to hold one
        ' ingchart lock row for the patient, today and this computer.
        WSREC.Setup107 = "Y"
        Dim f = OpenScreen(emr)
        ' Both screens take the lock when they load the patient.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM ingchart WHERE ing_chart = @p0 AND ing_ymd = @p1 AND ing_comname = @p2", Mine, Today8, COMNAME)))
        Click(f, If(emr, "btnTop_참고", "btn_Consultation"))
        Dim chamgo As Form = f.frmChamgo
        Assert.True(chamgo.Visible)
        ' logAuto is read before exit, because exit closes the form.
        Dim logAuto = f.logAuto
        Click(f, If(emr, "btn_mExit", "btnEnd"))
        ' lal_llauto ties the logout row to the login row, and kind 2 marks the logout.
        Assert.Equal("2", Scalar("SELECT lal_kind FROM loginacclog WHERE lal_llauto = @p0 AND lal_user = 'admin'", logAuto))
        Assert.DoesNotContain(chamgo, Application.OpenForms.Cast(Of Form))
        ' The count is over the chart alone, so exit must leave no lock row for it on any day.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM ingchart WHERE ing_chart = @p0", Mine)))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub J18_side_menu_opens_screens_for_the_current_patient_and_user(emr As Boolean)
        Dim f = OpenScreen(emr)
        Dim menu = Member(f, "Menu1")
        Click(menu, "KardexToolStripMenuItem")
        Dim shown = StandIn("Kardex")
        Assert.NotNull(shown)
        Assert.Contains("ID=admin", shown)
        Assert.Contains(", " & Mine & ",", shown)
        Click(menu, "채혈업무ToolStripMenuItem")
        ' The ?. gives Nothing when no blood window opened, so the assertion fails instead of
        ' throwing.
        Assert.Equal("admin", OpenForm(Of frmByBlood)()?.CurrentUser.ID)
        Click(menu, "외래기초검사조회ToolStripMenuItem")
        ' This window opens modally, so Dialogs answers and closes it. It is found in Forms, where
        ' it can still be read.
        Dim kc = dlg.Forms.OfType(Of frmKichoGamsa)().Single()
        Assert.Equal(Mine, kc.Public_Main.txt_Chart.Text)
        Assert.Equal("admin", kc.Public_Main.mUsrR.ID)
    End Sub

    ''' <summary>Menu.Init: which items the site settings (WSREC, BaseListR) and the view's Hanbang show.</summary>
    <Theory>
    <InlineData("Y", "3", "y", "1", "Y", False, True,
                "서식 지시오더리스트 환자체크리스트 정신과 위탁검사전송 위탁검사결과조회 복약지도정보 복약지도정보당일 진료정보교류사업 tsmiTnote",
                "물리치료스케줄현황 환자별그룹 간호력정신과")>
    <InlineData("y", "0", "N", "", "y", True, False,
                "물리치료스케줄현황 환자별그룹",
                "서식 지시오더리스트 환자체크리스트 정신과 위탁검사전송 위탁검사결과조회 복약지도정보 복약지도정보당일 진료정보교류사업 tsmiTnote 간호력정신과")>
    <InlineData("", "3x", "Y", "abc", "N", False, False,
                "정신과 위탁검사전송",
                "서식 물리치료스케줄현황 복약지도정보 진료정보교류사업")>
    Public Sub Menu_Init_shows_items_by_site_settings(s153 As String, s191 As String, s114 As String, s111 As String, youngsu As String,
                                                      hanbang As Boolean, tClick As Boolean, shown As String, hidden As String)
        Dim f As frmByEntry = OpenScreen(False)
        ' The site settings are changed after the screen opens, and a new Menu runs Init for them
        ' through SetView. The screen's own menu is not touched.
        WSREC.Setup153 = s153 : WSREC.Setup191 = s191 : WSREC.Setup114 = s114 : WSREC.Setup111 = s111 : WSREC.YoungsuPrt = youngsu
        BaseListR.SocketDaemon.UseTClick = tClick
        f.HANBANG = hanbang
        Dim m As New Menu
        m.SetView(f)
        ' Every item name gets the ToolStripMenuItem suffix except tsmiTnote. The check uses
        ' Available, not Visible.
        Dim item = Function(n As String) CType(Member(m, If(n = "tsmiTnote", n, n & "ToolStripMenuItem")), ToolStripItem).Available
        For Each n In shown.Split(" "c)
            Assert.True(item(n), n & " shown")
        Next
        For Each n In hidden.Split(" "c)
            Assert.False(item(n), n & " hidden")
        Next
        ' The results separator must follow the send item, whatever the settings make it.
        Assert.Equal(item("위탁검사전송"), CType(Member(m, "tss위탁검사결과조회"), ToolStripItem).Available)
    End Sub

    <Theory>
    <InlineData("B", "P", "타이레놀 1/3/7/P")>
    <InlineData("B", "", "타이레놀 1/3/7")>
    <InlineData("b", "P", "타이레놀")>
    <InlineData("A", "P", "타이레놀")>
    Public Sub GetNurseStringByDdR_spells_out_dosage_only_for_drug_rows(gubun As String, yongbup As String, expected As String)
        ' Only Gubun B, and only in uppercase, spells out the dose as dose/times/total (1/3/7),
        ' adding /P when Yongbup is not empty. The lowercase b and A rows give the name alone.
        Dim dd As New ddRecord With {.Gubun = gubun, .Myung = "타이레놀", .Ilto = 1, .Haesu = 3, .Chongto = 7, .Yongbup = yongbup}
        Assert.Equal(expected, TextUtils.GetNurseStringByDdR(dd))
    End Sub
End Class
