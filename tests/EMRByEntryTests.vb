Imports System.Configuration
Imports System.Reflection
Imports pelnodexModCommon

''' <summary>
''' J4, J12-J16: the EMR ward entry (frmEMRByEntry) opened through clsEMRByEntry as the start program does, on the
''' demo inpatient (read only) or on an inpatient of these tests' own (T2 chart, made and removed here).
''' </summary>
Public Class EMRByEntryTests
    Implements IDisposable
    ''' <summary>
    ''' The Dialogs helper is made on the test's thread, so its timer also ticks inside modal loops
    ''' the form code opens. It answers each modal window with Answer (Yes unless a test changes it)
    ''' and records the window's text in Texts.
    ''' </summary>
    Private ReadOnly dlg As New Dialogs
    ''' <summary>
    ''' The tests' own patient chart and drug code. The constructor removes their rows before adding
    ''' them again, and Dispose removes them at the end.
    ''' </summary>
    Private Const MyChart As String = "T2000001", MyCode As String = "T2Y0001"
    ''' <summary>
    ''' The admission day is three days before today, as eight digits yyyyMMdd. For example, a run
    ''' on the 10th gives the 7th of that month. The same value is passed to AddInpatient and
    ''' mSearch and is matched against po_ibymd and ps_ibymd, so all of these must agree.
    ''' </summary>
    Private ReadOnly Ib As String = Format(Date.Today.AddDays(-3), "yyyyMMdd")

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. It first clears
    ''' anything a crashed run left: the patient and this month's orders in jinryo01, where order
    ''' tables are per month (jr plus yyyyMM, as the J7 query shows). Only then does it add the
    ''' inpatient and the code.
    ''' </summary>
    Public Sub New()
        RemovePatient(MyChart)
        RemoveOrders(MyChart, "jinryo01", Format(Date.Today, "yyyyMM"))
        AddInpatient(MyChart, "김시험", "7001012000001", "00", Ib, "501")
        TestCode(MyCode, "시험약")
    End Sub

    ''' <summary>
    ''' Dialogs goes first. It stops its timer and closes every open form, so no screen still shows
    ''' the patient when its rows are deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        dlg.Dispose()
        RemovePatient(MyChart)
        RemoveOrders(MyChart, "jinryo01", Format(Date.Today, "yyyyMM"))
        TestCode(MyCode)
    End Sub

    ''' <summary>EMRByEntry_Chart with the chart's latest admission, as the start program calls it.</summary>
    Private Shared Function OpenOn(chart As String) As frmEMRByEntry
        ' Sorting descending with LIMIT 1 picks the most recent admission when the chart has
        ' several.
        Dim ib = CStr(Scalar("SELECT it_ibymd FROM it WHERE it_chart = @p0 ORDER BY it_ibymd DESC LIMIT 1", chart))
        ' The entry call returns while its form stays open, so the message queue is pumped before
        ' the form is looked up.
        Call New clsEMRByEntry().EMRByEntry_Chart(User(), "", chart, "00", "01", ib, "")
        Dialogs.Pump()
        Dim f = OpenForm(Of frmEMRByEntry)()
        ' The test fails here with a clear assertion when no entry form opened, instead of failing
        ' later on a null reference.
        Assert.NotNull(f)
        Return f
    End Function

    ''' <summary>Clicks a button (a control or a bar item) as the user does, raising its Click.</summary>
    Private Shared Sub Click(button As Object)
        ' OnClick is protected on controls, so the binding flags take both non-public and public
        ' methods, and the signature is fixed to one EventArgs. This reaches both WinForms
        ' controls and DotNetBar items. Pumping afterwards lets queued follow-up work run; message
        ' boxes raised inside Click are answered by the Dialogs timer in their own modal loop.
        button.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {GetType(EventArgs)}, Nothing).Invoke(button, {EventArgs.Empty})
        Dialogs.Pump()
    End Sub

    ''' <summary>The module's own user settings (My.Settings of dradeLor), a fresh read of what was saved.</summary>
    Private Shared Function Settings() As ApplicationSettingsBase
        ' The MySettings constructor is not public, hence True for nonPublic. A new instance reads
        ' the stored user settings instead of the module's cached ones, so the tests see what was
        ' actually saved.
        Return CType(Activator.CreateInstance(GetType(frmEMRByEntry).Assembly.GetType("dradeLor.My.MySettings"), True), ApplicationSettingsBase)
    End Function

    <Fact>
    Public Sub J4_EMRByEntry_Chart_opens_on_the_patient()
        ' Chart is the shared demo inpatient, which this test only reads.
        Dim f = OpenOn(Chart)
        Assert.True(f.Visible)
        Assert.Equal(Chart, f.txt_Chart.Text)
        Assert.Equal("홍길동", f.Patient.Suname)
        Assert.Equal(CStr(Scalar("SELECT it_ibymd FROM it WHERE it_chart = @p0 ORDER BY it_ibymd DESC LIMIT 1", Chart)), f.Admission.Ibymd)
        ' An empty All shows that opening raised no message box.
        Assert.Equal("", dlg.All)
    End Sub

    <Fact>
    Public Sub J12_ward_memo_is_saved_with_its_formatting_and_read_back()
        Dim f = OpenOn(MyChart)
        f.txt_WardMemo.Text = "Fall risk, guardian stays"
        ' Selecting characters 0 to 3 ("Fall") means the bold button applies to that word only.
        f.txt_WardMemo.Select(0, 4)
        Click(Member(f, "btn_Font_B"))
        Click(Member(f, "btnSave_stab_etc_Memo"))
        Assert.Contains("병동메모가 저장되었습니다.", dlg.All)
        ' The save writes the plain text to sjc_jc and the formatted text to sjc_rtf, both on the
        ' sjc row with index 1.
        Assert.Equal("Fall risk, guardian stays", CStr(Scalar("SELECT sjc_jc FROM sjc WHERE sjc_index = '1' AND sjc_chart = @p0", MyChart)))
        ' VB strings have no escapes, so "\b" is literally a backslash and b, which is RTF's bold
        ' control word. Finding it proves the formatting was stored.
        Assert.Contains("\b", CStr(Scalar("SELECT sjc_rtf FROM sjc WHERE sjc_index = '1' AND sjc_chart = @p0", MyChart)))

        ' Reloading the patient shows the memo again, its first word still bold (ASCII: Mono's RichTextBox reads RTF back in its code page).
        f.mSearch(MyChart, "00", "01", Format(Date.Now, "yyyyMMdd"), Ib)
        ' TrimEnd ignores trailing whitespace or a line break that loading the RTF may add.
        Assert.Equal("Fall risk, guardian stays", f.txt_WardMemo.Text.TrimEnd())
        f.txt_WardMemo.Select(0, 4)
        Assert.True(f.txt_WardMemo.SelectionFont.Bold)
        ' "Fall risk, " is 11 characters, so Select(11, 8) covers exactly "guardian", which must
        ' not have picked up the bold.
        f.txt_WardMemo.Select(11, 8)
        Assert.False(f.txt_WardMemo.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub J12_diagnosis_and_operation_are_saved_then_updated_in_place()
        Dim f = OpenOn(MyChart)
        Dim opDay = Date.Today.AddDays(-2)
        f.txt_Diagnosis.Text = "대퇴골 골절"
        f.txt_Operation.Text = "관혈적 정복술"
        ' The picker is reached through Member because it is not exposed on the form.
        CType(Member(f, "dt_Opymd"), DateTimePicker).Value = opDay
        Click(Member(f, "btnSave_stab_Etc_Jindan"))
        Assert.Contains("저장되었습니다", dlg.All)
        Dim where = " FROM po WHERE po_chart = @p0 AND po_ibymd = @p1"
        ' po_username is expected to be admin, the user that User() logs in with.
        Assert.Equal("대퇴골 골절|관혈적 정복술|" & Format(opDay, "yyyyMMdd") & "|admin",
                     CStr(Scalar("SELECT CONCAT_WS('|', po_remark, po_operation, po_susulymd, po_username)" & where, MyChart, Ib)))

        ' Reloaded, the record is shown and a change updates that same row (by its record day).
        f.mSearch(MyChart, "00", "01", Format(Date.Now, "yyyyMMdd"), Ib)
        Assert.Equal("대퇴골 골절", f.txt_Diagnosis.Text)
        f.txt_Diagnosis.Text = "대퇴골 경부 골절"
        Click(Member(f, "btnSave_stab_Etc_Jindan"))
        ' The second save must update the existing row, so the count for this chart and admission
        ' stays at 1.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*)" & where, MyChart, Ib)))
        ' An update fills po_upuser with the editing user.
        Assert.Equal("대퇴골 경부 골절|admin", CStr(Scalar("SELECT CONCAT_WS('|', po_remark, po_upuser)" & where, MyChart, Ib)))

        ' A changed operation day stays on that row too.
        CType(Member(f, "dt_Opymd"), DateTimePicker).Value = opDay.AddDays(1)
        Click(Member(f, "btnSave_stab_Etc_Jindan"))
        ' GROUP_CONCAT would list every row's day, so a single value shows that no second row was
        ' added for the new day.
        Assert.Equal(Format(opDay.AddDays(1), "yyyyMMdd"), CStr(Scalar("SELECT GROUP_CONCAT(po_susulymd)" & where, MyChart, Ib)))
    End Sub

    ''' <summary>The day's save writes the header's time, user, check time and birthday into jr; reloaded, the time box shows the saved time.</summary>
    <Fact>
    Public Sub J7_saving_the_day_writes_the_headers_time_and_user_into_jr()
        Dim f = OpenOn(MyChart)
        f.stab_Main.SelectedTab = Member(f, "stabi_Main_Order")
        ' LastFocus puts the order sheet on its entry row. The code goes into the sheet's last
        ' row, where a new order is typed.
        f.frmPrescription.LastFocus()
        Dim sh = f.frmPrescription.sprCb.Sheets("진료내역")
        sh.Cells(sh.RowCount - 1, 0).Text = MyCode
        f.com_Yuhyung.SelectedValue = "04" ' the test patient's type 00 is not on the list
        f.txt_tdbTime.Text = "0930"
        ' SaveRtn(1) returns True on success. dlg.All is the failure message, so any message box
        ' explaining a refusal shows up in the test output.
        Assert.True(f.SaveRtn(1), dlg.All)
        ' The day's jr table is named by month (jr plus yyyyMM). The birthday is expected as
        ' 19700101, taken from the test patient's registration.
        Assert.Equal("0930|admin|1|19700101", CStr(Scalar("SELECT CONCAT_WS('|', jr_time, jr_username, jr_chktime, jr_birthday) FROM jinryo01.jr" & Format(Date.Today, "yyyyMM") & " WHERE jr_chart = @p0", MyChart)))
        f.mSearch(MyChart, "00", "01", Format(Date.Now, "yyyyMMdd"), Ib)
        ' The colon is removed because the time box may show the value masked as 09:30.
        Assert.Equal("0930", Replace(f.txt_tdbTime.Text, ":", ""))
    End Sub

    <Fact>
    Public Sub J13_patient_state_flags_are_saved_and_the_list_refreshed()
        ' State 9 is inserted only while the form opens, so the form builds a checkbox for it. It
        ' is removed and the list reloaded right after, which keeps the shared base list clean
        ' while the open form keeps its box.
        Exec("INSERT INTO baselist (bl_gubun, bl_code, bl_name) VALUES ('환자상태', '9', '욕창')")
        BaseListDataRead()
        Dim f = OpenOn(MyChart)
        Exec("DELETE FROM baselist WHERE bl_gubun = '환자상태' AND bl_code = '9'")
        BaseListDataRead()
        Dim spr = CType(Member(f, "sprPState"), FarPoint.Win.Spread.FpSpread)
        Dim sheet = spr.Sheets(0)
        Assert.Equal("욕창", CType(sheet.GetCellFromTag(Nothing, "pState9").CellType, FarPoint.Win.Spread.CellType.CheckBoxCellType).Caption)
        sheet.GetCellFromTag(Nothing, "pState1").Value = True
        sheet.GetCellFromTag(Nothing, "pState3").Value = True
        sheet.GetCellFromTag(Nothing, "pState9").Value = True
        ' The name is changed behind the form's back, so the refreshed ward list can only show it
        ' if the list was really reloaded.
        Exec("UPDATE wj SET wj_suname = '김변경' WHERE wj_chart = @p0", MyChart)

        ' The user clicks the cell tagged Save (row 0): the spread raises CellClick.
        Dim raise = CType(Member(spr, "CellClickEvent"), FarPoint.Win.Spread.CellClickEventHandler)
        ' VB keeps an event's delegate in a hidden field named CellClickEvent. Invoking that
        ' delegate raises CellClick on row 0, the cell tagged Save.
        raise(spr, New FarPoint.Win.Spread.CellClickEventArgs(0, 0, 1, 1, MouseButtons.Left, False, False))
        Dialogs.Pump()

        Assert.Contains("환자의 상태가 저장되었습니다.", dlg.All)
        ' ps_value holds one character per state code. Checking codes 1, 3 and 9 sets positions 1,
        ' 3 and 9 of ten, which gives 1010000010.
        Assert.Equal("1010000010", CStr(Scalar("SELECT ps_value FROM patientstate WHERE ps_chart = @p0 AND ps_ibymd = @p1 AND ps_ymd = @p2", MyChart, Ib, f.Patient.Ymd)))
        Dim list = CType(Member(f.frmJd_ib, "lvList"), ListView)
        ' In the ward list, sub-item 1 holds the chart and sub-item 2 the name.
        Assert.Contains(list.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = MyChart AndAlso i.SubItems(2).Text = "김변경")
    End Sub

    <Fact>
    Public Sub J14_options_are_kept_and_the_next_open_uses_them()
        Dim s = Settings()
        ' The current values are kept so the Finally block can put them back, because user
        ' settings persist after the test run.
        Dim baseTab = s("EMRByEntry_BaseTab"), days = SettingsInt.신병동_조회일수, today = SettingsBool.병동_추가처방당일만표시
        Try
            Call New clsEMRByEntry().EMRByEnty(User())
            Dialogs.Pump()
            Dim first = OpenForm(Of frmEMRByEntry)()
            Dim sc = Member(first, "SettingControl1")
            ' The checks read a fresh Settings and the static settings right after these changes,
            ' with no save button pressed. So each change is expected to be stored as soon as it
            ' is made.
            CType(Member(sc, "chk처방내역기본"), CheckBox).Checked = True
            CType(Member(sc, "iiSelectDays"), DevComponents.Editors.IntegerInput).Value = 13
            CType(Member(sc, "chk추가처방당일표시"), CheckBox).Checked = Not today
            ' Choosing the order list as the default is stored as base tab 1.
            Assert.Equal(1, CInt(Settings()("EMRByEntry_BaseTab")))
            Assert.Equal(13, SettingsInt.신병동_조회일수)
            Assert.Equal(Not today, SettingsBool.병동_추가처방당일만표시)
            first.Close() : first.Dispose()

            Call New clsEMRByEntry().EMRByEnty(User())
            Dialogs.Pump()
            Dim f = OpenForm(Of frmEMRByEntry)()
            Assert.True(CType(Member(Member(f, "SettingControl1"), "chk처방내역기본"), CheckBox).Checked)
            ' CObj makes this compare the two objects as Object; SelectedTab is read late-bound.
            Assert.Equal(CObj(Member(f, "stabi_Main_Order")), CObj(CType(Member(f, "stab_Main"), Object).SelectedTab))
            Assert.Equal(13, f.frmJd_ib.PubSetting.SearchDays)
            Assert.Equal(Not today, f.frmPrescription.PubSetting.ViewOnTheDayAddPres)
        Finally
            ' Save is needed so the restored base tab is written back to the user settings store,
            ' not only to this instance.
            s("EMRByEntry_BaseTab") = baseTab : s.Save()
            SettingsInt.신병동_조회일수 = days
            SettingsBool.병동_추가처방당일만표시 = today
        End Try
    End Sub

    <Fact>
    Public Sub J14_layout_is_saved_and_cleared()
        Dim s = Settings()
        ' The three layout keys are copied into a dictionary first, so the Finally block can
        ' restore and save them.
        Dim keep = {"EMRByEntry_ControlsSize", "pnlMemosSize", "EMRByEntry_TabMainSetting"}.ToDictionary(Function(k) k, Function(k) s(k))
        Try
            Call New clsEMRByEntry().EMRByEnty(User())
            Dialogs.Pump()
            Dim f = OpenForm(Of frmEMRByEntry)()
            Dim sizes = String.Join("|", {"pnlSpecial", "pnlFirstCC", "pnlWardMemo"}.Select(Function(n) CType(Member(f, n), Control).Size).Select(Function(z) z.Width & "," & z.Height))
            Click(Member(Member(f, "SettingControl1"), "btnLayoutSave"))
            Assert.Contains("현재 화면구성이 저장되었습니다.", dlg.All)
            ' The panel sizes are stored as width,height pairs joined by a bar, for example
            ' 300,120|300,120|300,200, in the same panel order as sizes.
            Assert.Equal(sizes, CStr(Settings()("pnlMemosSize")))
            Assert.True(CType(Settings()("EMRByEntry_ControlsSize"), Specialized.StringCollection)?.Count > 0)

            Click(Member(Member(f, "SettingControl1"), "btnLayoutClear"))
            Assert.Contains("화면구성의 설정이 초기화되었습니다.", dlg.All)
            Assert.True(String.IsNullOrEmpty(CStr(Settings()("pnlMemosSize"))))
            ' Clearing empties the size string and sets the control-size collection to Nothing.
            Assert.Null(Settings()("EMRByEntry_ControlsSize"))
        Finally
            For Each k In keep
                s(k.Key) = k.Value
            Next
            s.Save()
        End Try
    End Sub

    <Fact>
    Public Sub J14_acting_time_button_opens_the_acting_time_settings()
        Call New clsEMRByEntry().EMRByEnty(User())
        Dialogs.Pump()
        Click(Member(Member(OpenForm(Of frmEMRByEntry)(), "SettingControl1"), "btn액팅시간설정"))
        ' The button only has to open the acting-time settings window.
        Assert.NotNull(OpenForm(Of frmActingTime)())
    End Sub

    <Fact>
    Public Sub J15_common_form_buttons_are_made_from_the_settings_and_open_the_form()
        Dim useCommon = WSREC.UseCommonForm
        Try
            ' The form code must exist in makefixform with its in-use flag 1, and must be listed
            ' in baselist, before the screen opens. Open() and BaseListDataRead() reload both, so
            ' the menu button gets built.
            Exec("REPLACE INTO makefixform (mff_code, mff_name, mff_sayonggubun) VALUES ('T2F1', '시험서식', '1')")
            Exec("REPLACE INTO baselist (bl_gubun, bl_code, bl_name, bl_value) VALUES ('공통서식추가', 'T2F1', '1', '1')")
            Open()
            BaseListDataRead()
            ' The common-form setting must be on before OpenOn, because the buttons are made while
            ' the form loads.
            WSREC.UseCommonForm = True
            Dim f = OpenOn(MyChart)
            Dim button = CType(Member(f, "btnCommonForm"), DevComponents.DotNetBar.ButtonItem).SubItems.Cast(Of Object).
                OfType(Of DevComponents.DotNetBar.ButtonItem).Single(Function(b) b.Name = "T2F1")
            Assert.Equal("시험서식", button.Text)
            Click(button)
            Dim shown = Application.OpenForms.OfType(Of ComPublic.StandInForm).Single(Function(x) x.Text = "FixedForm")
            Assert.Contains(MyChart, String.Join(" ", shown.Controls.Cast(Of Control).Select(Function(c) c.Text)))
            Assert.Contains("T2F1", String.Join(" ", shown.Controls.Cast(Of Control).Select(Function(c) c.Text)))
        Finally
            ' The flag and the rows are undone even when an assertion fails, so later tests see
            ' the usual base list.
            WSREC.UseCommonForm = useCommon
            Exec("DELETE FROM baselist WHERE bl_gubun = '공통서식추가' AND bl_code = 'T2F1'")
            Exec("DELETE FROM makefixform WHERE mff_code = 'T2F1'")
            BaseListDataRead()
        End Try
    End Sub

    ''' <summary>The added forms come in their order number, used ones only, named from makefixform.</summary>
    <Fact>
    Public Sub MakeFormButtonManager_orders_the_used_forms_by_cfAddNum()
        Dim keep = BaseListR.공통서식사용여부
        Try
            ' T2D is added to makefixform but marked unused below. This shows the filter comes
            ' from cfAddUse, not from makefixform.
            Exec("REPLACE INTO makefixform (mff_code, mff_name, mff_sayonggubun) VALUES ('T2A', '가서식', '1'), ('T2B', '나서식', '1'), ('T2C', '다서식', '1'), ('T2D', '라서식', '1')")
            BaseListR.공통서식사용여부 = New BaseListRecord.CfUseForm
            With BaseListR.공통서식사용여부
                ' The three lists are parallel by index: form, order number and use flag.
                .cfAddForm.AddRange({"T2A", "T2B", "T2D", "T2C"})
                .cfAddNum.AddRange({3, 1, 2, 2})
                .cfAddUse.AddRange({"1", "1", "0", "1"})
            End With
            ' Worked example: the used forms are T2A (3), T2B (1) and T2C (2), while T2D is
            ' dropped. Sorted by number they become T2B, T2C, T2A, each named from makefixform.
            Dim buttons = New MakeFormButtonManager(Nothing).GetButtons()
            Assert.Equal({"T2B", "T2C", "T2A"}, buttons.Select(Function(b) b.Name).ToArray())
            Assert.Equal({"나서식", "다서식", "가서식"}, buttons.Select(Function(b) b.Text).ToArray())
        Finally
            BaseListR.공통서식사용여부 = keep
            Exec("DELETE FROM makefixform WHERE mff_code IN ('T2A', 'T2B', 'T2C', 'T2D')")
        End Try
    End Sub

    ''' <summary>A code not in makefixform, or not in use, has no name: an empty one, never Nothing.</summary>
    <Theory>
    <InlineData("T2NONE")>
    <InlineData("T2OFF")>
    <InlineData(Nothing)>
    Public Sub MakeFixedFormRepository_gives_an_empty_name_for_a_missing_code(code As String)
        Try
            ' T2OFF exists with in-use flag 0, T2NONE does not exist at all, and Nothing stands
            ' for no code. All three must give an empty name.
            Exec("REPLACE INTO makefixform (mff_code, mff_name, mff_sayonggubun) VALUES ('T2OFF', '안쓰는서식', '0')")
            Open()
            Assert.Equal("", MakeFixedFormRepository.GetNameByCode(code))
        Finally
            Exec("DELETE FROM makefixform WHERE mff_code = 'T2OFF'")
        End Try
    End Sub

    <Fact>
    Public Sub J16_long_term_care_grade_loads_saves_and_deletes()
        ' The grade row starts at 3 so the window has a loaded grade to show.
        Exec("INSERT INTO sjc (sjc_index, sjc_chart, sjc_jc) VALUES ('4', @p0, '3')", MyChart)
        Dim f = OpenOn(MyChart)
        Dim grade = Function() CStr(Scalar("SELECT sjc_jc FROM sjc WHERE sjc_index = '4' AND sjc_chart = @p0", MyChart))
        Dim shown As String = Nothing
        ' In the grade window: note the grade it loaded, then choose one (or none) and press the button.
        Dim drive = Sub(choice As String, buttonName As String)
                        ' Drive runs when the grade window comes up as a modal window and returns
                        ' True, which keeps the Dialogs timer from answering it. Drive is cleared
                        ' at once, so any message box the button raises is answered with the
                        ' default Yes.
                        dlg.Drive = Function(w)
                                        If Not TypeOf w Is frmLtCareGrade Then Return False
                                        dlg.Drive = Nothing
                                        Dim cmb = CType(Member(w, "cmbLtGrade"), ComboBox)
                                        shown = CStr(cmb.SelectedItem)
                                        If choice IsNot Nothing Then cmb.SelectedItem = choice
                                        ' Clicking save or delete is what closes the window, since
                                        ' Dialogs leaves it alone.
                                        Click(Member(w, buttonName))
                                        Return True
                                    End Function
                        Click(Member(f, "btn장기요양등급"))
                    End Sub

        drive("2등급", "btnSave")
        Assert.Equal("3등급", shown)
        Assert.Equal("2", grade())

        drive(Nothing, "btnDel")
        Assert.Equal("2등급", shown)
        Assert.Equal("", grade())
        ' Deleting empties sjc_jc but keeps the row, so exactly one row remains.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM sjc WHERE sjc_index = '4' AND sjc_chart = @p0", MyChart)))
        Assert.False(Application.OpenForms.OfType(Of frmLtCareGrade).Any())
    End Sub
End Class
