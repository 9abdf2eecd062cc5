Imports System.Reflection

''' <summary>
''' J2, J5-J9, J23: frmByEntry opened through clsEMRByEntry as the start program does. Besides the demo patient (J2)
''' the tests use a patient of their own (chart Mine, admitted ten days ago), so the orders they save and delete
''' are theirs alone; the constructor and Dispose clear its rows.
''' </summary>
Public Class ByEntryTests
    Implements IDisposable
    ''' <summary>
    ''' Records the message boxes the form raises: tests read their text through Texts and All and
    ''' set the reply through Answer. Dispose releases it before the rows are cleared.
    ''' </summary>
    Private ReadOnly dlg As New Dialogs
    ''' <summary>
    ''' Mine is the tests' own inpatient. Code and Code2 get different names, so a test can type one
    ''' over the other and see the name column change.
    ''' </summary>
    Private Const Mine As String = "00007101", MyName As String = "김병동", Code As String = "TBE7101", Code2 As String = "TBE7102"
    ''' <summary>
    ''' Days are kept as yyyyMMdd. The first six characters give the yyyyMM month tables used
    ''' throughout.
    ''' </summary>
    Private ReadOnly Today8 As String = Format(Date.Today, "yyyyMMdd")
    ''' <summary>
    ''' Three days back is the operation day J2 expects txt_Pod to count as 3, and the earlier day
    ''' J6 picks. It can fall in the previous month, so Clean covers both months.
    ''' </summary>
    Private ReadOnly Earlier8 As String = Format(Date.Today.AddDays(-3), "yyyyMMdd")
    ''' <summary>
    ''' Holds the jr_auto of orders J2 puts on the shared demo patient Chart. Clean removes only
    ''' Mine's orders, so Dispose deletes these by id.
    ''' </summary>
    Private ReadOnly J2Autos As New List(Of Object)

    Public Sub New()
        ' The admission day is ten days back, so both Today8 and Earlier8 lie inside the stay.
        Dim ib = Format(Date.Today.AddDays(-10), "yyyyMMdd")
        ' Clean runs before the patient and codes are added, so rows left by a run that stopped
        ' early are not doubled.
        Clean()
        AddInpatient(Mine, MyName, "7001011000001", "04", ib, "501")
        TestCode(Code, "병동시험약")
        TestCode(Code2, "병동시험약2")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dlg.Dispose()
        Clean()
        ' Only this month's tables are touched, because J2 puts its order on Today8. Each jy row
        ' is deleted before its jr row.
        For Each a In J2Autos
            Exec("DELETE FROM jinryo01.jy" & Left(Today8, 6) & " WHERE jy_jrauto = @p0", a)
            Exec("DELETE FROM jinryo01.jr" & Left(Today8, 6) & " WHERE jr_auto = @p0", a)
        Next
    End Sub

    Private Sub Clean()
        RemovePatient(Mine)
        TestCode(Code)
        TestCode(Code2)
        ' Removes the po rows J2 adds for the demo patient.
        Exec("DELETE FROM po WHERE po_chart = @p0", Chart)
        ' jinryo01 takes the ordinary orders and hjinryo01 the hanbang ones J23 saves. Each is
        ' cleared for this month and for Earlier8's month, which are the same table on most days.
        For Each db In {"jinryo01", "hjinryo01"}
            For Each m In {Left(Today8, 6), Left(Earlier8, 6)}
                RemoveOrders(Mine, db, m)
            Next
        Next
    End Sub

    ''' <summary>A jr row and one jy row of the code, written straight to jinryo01's month tables; returns jr_auto.</summary>
    Private Function PutOrder(chart As String, ymd As String) As Object
        Dim m = Left(ymd, 6)
        ' Missing month tables are made from the jinryo templates, so the inserts below do not
        ' fail in a month with no table yet.
        Exec("CREATE TABLE IF NOT EXISTS jinryo01.jr" & m & " LIKE jinryo.jr")
        Exec("CREATE TABLE IF NOT EXISTS jinryo01.jy" & m & " LIKE jinryo.jy")
        ' The insert and LAST_INSERT_ID run in one call, so the value read is this row's jr_auto.
        ' jr_jinchal '01' and jr_dc '0' make it a live visit that Live counts.
        Dim jr = Scalar("INSERT INTO jinryo01.jr" & m & " (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_chojae, jr_dc) VALUES ('01', '1', @p0, '04', '01', @p1, '1', '0'); SELECT LAST_INSERT_ID()", chart, ymd)
        ' The jy row is tied to the jr row through jy_jrauto and carries Code with daily amount,
        ' times and total all 1.
        Exec("INSERT INTO jinryo01.jy" & m & " (jy_jrauto, jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_yscode, jy_myung, jy_ilto, jy_haesu, jy_chongto, jy_dc)" &
             " VALUES (@p0, '01', '1', @p1, '04', '01', @p2, 1, @p3, '병동시험약', 1, 1, 1, '0')", jr, chart, ymd, Code)
        Return jr
    End Function

    ''' <summary>Byungsil on the chart's latest admission, as start.exe byungsil admin CHART.</summary>
    Private Function OpenOn(chart As String) As frmByEntry
        Dim u = User()
        ' Takes the latest admission by it_ibymd; a chart with no it row makes Rows(0) throw. Its
        ' type, admission day, doctor and discharge day go to Byungsil.
        Dim r = My_SELECT(myCon, "SELECT * FROM it WHERE it_chart = '" & chart & "' ORDER BY it_ibymd DESC LIMIT 1", WSREC.DBDir).Rows(0)
        Call New clsEMRByEntry().Byungsil(myCon, WSREC, WKSREC, BasePath, u, chart, r("it_yuhyung"), r("it_ibymd"), r("it_jinchal"), r("it_teymd"))
        ' Pumping messages lets the form Byungsil opens finish loading before OpenForm looks it
        ' up.
        Dialogs.Pump()
        Return OpenForm(Of frmByEntry)()
    End Function

    Private Shared Function Sheet(f As frmByEntry) As FarPoint.Win.Spread.SheetView
        Return f.frmPrescription.sprCb.Sheets("진료내역")
    End Function

    Private Shared Function Codes(f As frmByEntry) As List(Of String)
        Dim sh = Sheet(f)
        Return Enumerable.Range(0, sh.RowCount).Select(Function(r) Trim(sh.Cells(r, 0).Text)).Where(Function(c) c <> "").ToList()
    End Function

    ''' <summary>Types the code into the last (empty) row of the order sheet.</summary>
    Private Shared Sub TypeOrder(f As frmByEntry)
        ' The sheet is focused on its last row before the code is written there.
        f.frmPrescription.LastFocus()
        Dim sh = Sheet(f)
        sh.Cells(sh.RowCount - 1, 0).Text = Code
    End Sub

    ''' <summary>The chart's live (not DC) rows of a month table of a database.</summary>
    Private Function Live(db As String, tbl As String, ymd As String) As Long
        ' The column prefix is the table's first two letters: "jr" gives jr_chart, jr_ymd and
        ' jr_dc.
        Dim p = Left(tbl, 2)
        ' A month table not yet made counts as 0 instead of failing the query.
        If Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @p0 AND table_name = @p1", db, tbl & Left(ymd, 6)) = 0 Then Return 0
        ' Counts only Mine's rows of that day and leaves out DC rows ('1'). Example:
        ' Live("jinryo01", "jy", Today8) counts the rows of jinryo01.jy plus this yyyyMM.
        Return CLng(Scalar("SELECT COUNT(*) FROM " & db & "." & tbl & Left(ymd, 6) & " WHERE " & p & "_chart = @p0 AND " & p & "_ymd = @p1 AND " & p & "_dc <> '1'", Mine, ymd))
    End Function

    <Fact>
    Public Sub J2_Byungsil_loads_the_header_and_the_days_orders()
        ' The order goes on the demo patient, so its id is kept for Dispose.
        J2Autos.Add(PutOrder(Chart, Today8))
        ' Sets the operation day to Earlier8 on the demo patient's admissions, so the post-op day
        ' box must read 3.
        Exec("INSERT INTO po (po_chart, po_ibymd, po_ymd, po_susulymd) SELECT it_chart, it_ibymd, @p1, @p1 FROM it WHERE it_chart = @p0", Chart, Earlier8)
        Dim f = OpenOn(Chart)
        Assert.Equal(Chart, f.txt_Chart.Text)
        Assert.Equal("홍길동", f.txt_Suname.Text)
        ' txt_Pod is not public, so it is read through reflection.
        Assert.Equal("3", CType(GetType(frmByEntry).GetProperty("txt_Pod", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Control).Text)
        Assert.Contains(Code, Codes(f))
        ' Loading must raise no message naming the site code or the resident number.
        Assert.DoesNotContain(dlg.Texts, Function(t) t.Contains("사업장기호") OrElse t.Contains("주민번호"))
    End Sub

    <Fact>
    Public Sub J2_with_certificates_on_the_years_emrcert_table_is_made_from_its_template()
        Dim site = WSREC
        ' With Setup30 set to "Y", opening the form must make this year's emrcert table.
        WSREC.Setup30 = "Y"
        Try
            OpenOn(Mine)
        Finally
            ' WSREC is put back in Finally, so the assignment runs even when opening throws.
            WSREC = site
        End Try
        ' The table name is emrcert plus the four-digit year of Today8.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @p0 AND table_name = @p1", WSREC.DBDir, "emrcert" & Left(Today8, 4))))
    End Sub

    <Fact>
    Public Sub J5_choosing_a_row_of_the_ward_list_loads_the_patient()
        PutOrder(Mine, Today8)
        Call New clsEMRByEntry().ByEnty(myCon, WSREC, WKSREC, BasePath, User())
        Dialogs.Pump()
        Dim f = OpenForm(Of frmByEntry)()
        ' The list view is a non-public property of the ward list form, read by reflection.
        Dim list = CType(GetType(ComPublic.frmJdIb).GetProperty("lvList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.JinryoMainForm), ListView)
        ' Single fails the test if Mine is missing or listed twice.
        Dim row = list.Items.Cast(Of ListViewItem).Single(Function(i) CType(i.Tag, ComPublic.JdIbRecord).Chart = Mine)
        row.Selected = True
        ' OnClick is protected, so the click is raised by reflection with the row already
        ' selected.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
        Assert.Equal(Mine, f.txt_Chart.Text)
        Assert.Equal(MyName, f.txt_Suname.Text)
        Assert.Contains(Code, Codes(f))
    End Sub

    ''' <summary>The ward list's state filter boxes keep the patients whose ticked state is set on the day.</summary>
    <Fact>
    Public Sub Ward_list_state_filter_keeps_the_patients_with_a_ticked_state()
        ' Gives Mine a state string for today on its current admission.
        Exec("INSERT INTO patientstate (ps_chart, ps_ibymd, ps_ymd, ps_value) SELECT it_chart, it_ibymd, @p1, '010000' FROM it WHERE it_chart = @p0", Mine, Today8)
        Call New clsEMRByEntry().ByEnty(myCon, WSREC, WKSREC, BasePath, User())
        Dialogs.Pump()
        Dim f = OpenForm(Of frmByEntry)()
        Dim list = CType(GetType(ComPublic.frmJdIb).GetProperty("lvList", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.JinryoMainForm), ListView)
        ' A lambda, so each call reads the list as the last mSearch left it.
        Dim charts = Function() list.Items.Cast(Of ListViewItem).Select(Function(i) CType(i.Tag, ComPublic.JdIbRecord).Chart).ToList()
        f.chk_spglist0.Checked = True
        f.JinryoMainForm.mSearch()
        ' With only box 0 ticked, Mine is left out.
        Assert.DoesNotContain(Mine, charts())
        f.chk_spglist1.Checked = True
        f.JinryoMainForm.mSearch()
        ' With box 1 ticked as well, Mine is the only patient kept.
        Assert.Equal({Mine}, charts().ToArray())
    End Sub

    <Theory>
    <InlineData("1")>
    <InlineData("0")>
    Public Sub J5_ChartCheck_loads_the_chart_only_with_the_select_right(right As String)
        ' The demo patient is loaded first, so a refused ChartCheck must leave that patient on
        ' screen.
        Dim f = OpenOn(Chart)
        f.CurrentUser.aSelect = right
        f.ChartCheck(Mine, "04")
        If right = "1" Then
            Assert.Equal(MyName, f.txt_Suname.Text)
        Else
            Assert.Contains(dlg.Texts, Function(t) t.Contains("`조회`권한이 없습니다"))
            Assert.Equal("홍길동", f.txt_Suname.Text)
        End If
    End Sub

    <Fact>
    Public Sub J6_a_day_chosen_on_the_calendar_shows_that_days_orders()
        PutOrder(Mine, Earlier8)
        ' The form opens on today, so the earlier day's order is not on the sheet.
        Dim f = OpenOn(Mine)
        Assert.DoesNotContain(Code, Codes(f))
        ' Setting the calendar's value alone reloads the day's visit and orders, with no further
        ' call.
        f.frmCalendar.dt_Ymd.Value = Date.Today.AddDays(-3)
        Assert.Equal(Earlier8, f.GetJr().Ymd)
        Assert.Contains(Code, Codes(f))
    End Sub

    ''' <summary>The sheet shows the orders of the visit of the doctor the patient is opened under.</summary>
    <Fact>
    Public Sub J6_the_sheet_leaves_out_another_doctors_visit()
        ' Changes the visit's doctor to '02', while OpenOn opens under the admission's jinchal, so
        ' the sheet must skip this visit.
        Exec("UPDATE jinryo01.jr" & Left(Today8, 6) & " SET jr_jinchal = '02' WHERE jr_auto = @p0", PutOrder(Mine, Today8))
        Assert.DoesNotContain(Code, Codes(OpenOn(Mine)))
    End Sub

    <Fact>
    Public Sub J7_a_code_typed_over_another_takes_its_own_name()
        PutOrder(Mine, Today8)
        Dim f = OpenOn(Mine)
        Dim row = Codes(f).IndexOf(Code)
        ' The code is written through the grid inside sprCb rather than the sheet cell, so the
        ' edit takes the typing path. The name column must then show Code2's name.
        f.frmPrescription.sprCb.Controls.OfType(Of DataGridView)().Single()(0, row).Value = Code2 ' as the user types it
        Assert.Equal("병동시험약2", Sheet(f).Cells(row, 1).Text)
    End Sub

    ''' <summary>A ticked DC, or a ticked Pick-up with the ward list on its Pick-up tab, is saved with its date and user.</summary>
    <Theory>
    <InlineData(6, "dc")>
    <InlineData(7, "pu")>
    Public Sub J7_a_ticked_DC_or_pick_up_is_saved_with_its_date_and_user(col As Integer, mark As String)
        PutOrder(Mine, Today8)
        Dim f = OpenOn(Mine)
        Dim tabs = f.JinryoMainForm.Tab_Main
        ' For Pick-up, the ward list's tab tagged PICKUP is selected first; a DC needs no tab.
        If mark = "pu" Then tabs.SelectedTab = tabs.Tabs.Cast(Of DevComponents.DotNetBar.SuperTabItem)().Single(Function(t) t.Tag = "PICKUP")
        ' Column 6 is the DC box and column 7 the Pick-up box.
        Sheet(f).Cells(Codes(f).IndexOf(Code), col).Value = True
        ' dlg.All is the failure message, so a refused save shows why.
        Assert.True(f.SaveRtn(1), dlg.All)
        ' The mark names the columns: jy_dcuser and jy_dcdate, or jy_puuser and jy_pudate.
        Assert.Equal("admin", Scalar("SELECT jy_" & mark & "user FROM jinryo01.jy" & Left(Today8, 6) & " WHERE jy_chart = @p0 AND jy_" & mark & "date <> ''", Mine))
    End Sub

    <Fact>
    Public Sub J7_saving_the_day_writes_jr_and_jy_rows_and_the_ward_memo()
        Dim f = OpenOn(Mine)
        TypeOrder(f)
        f.txt_WardMemo.Text = "병동메모7101"
        f.txt_tdbTime.Text = "09:30"
        f.txt_Yewe.Text = "Y1"
        f.saveClicked()
        Assert.Equal(1L, Live("jinryo01", "jr", Today8))
        Assert.Equal("병동시험약", Scalar("SELECT jy_myung FROM jinryo01.jy" & Left(Today8, 6) & " JOIN jinryo01.jr" & Left(Today8, 6) & " ON jr_auto = jy_jrauto WHERE jy_chart = @p0 AND jy_ymd = @p1 AND jy_yscode = @p2", Mine, Today8, Code))
        Assert.Equal("병동메모7101", Scalar("SELECT sjc_jc FROM sjc WHERE sjc_chart = @p0 AND sjc_index = '1'", Mine))
        f.Close()
        ' The chart is reopened and saved again with nothing typed.
        OpenOn(Mine).saveClicked()
        ' The time is stored without its colon, so "09:30" with "Y1" reads back as "0930 Y1".
        Assert.Equal("0930 Y1", Scalar("SELECT CONCAT(jr_time, ' ', jr_yewe) FROM jinryo01.jr" & Left(Today8, 6) & " WHERE jr_chart = @p0 AND jr_ymd = @p1", Mine, Today8))
    End Sub

    <Fact>
    Public Sub J7_an_apostrophe_in_the_name_or_the_usage_is_saved_and_resaved()
        Exec("UPDATE wj SET wj_suname = @p1 WHERE wj_chart = @p0", Mine, "D'Arcy")
        Dim f = OpenOn(Mine)
        TypeOrder(f)
        ' Column 5 takes a usage text containing an apostrophe.
        Sheet(f).Cells(Codes(f).IndexOf(Code), 5).Text = "8 o'clock"
        f.saveClicked()
        Assert.Equal("D'Arcy", Scalar("SELECT jr_suname FROM jinryo01.jr" & Left(Today8, 6) & " WHERE jr_chart = @p0 AND jr_ymd = @p1", Mine, Today8))
        f.Close()
        f = OpenOn(Mine)
        Sheet(f).Cells(Codes(f).IndexOf(Code), 2).Value = 3
        ' Column 2, the daily amount, was set to 3 and resaved, so the rows first written with
        ' apostrophes are written once more.
        f.reSaveButtonClicked()
        Assert.Equal("3 8 o'clock", Scalar("SELECT CONCAT(jy_ilto, ' ', jy_yongbup) FROM jinryo01.jy" & Left(Today8, 6) & " WHERE jy_chart = @p0", Mine))
    End Sub

    <Fact>
    Public Sub J7_Alt_S_in_the_order_sheet_saves_the_day_through_HotKey()
        Dim f = OpenOn(Mine)
        TypeOrder(f)
        Dim key = GetType(ComPublic.frmPrescriptions).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' ProcessCmdKey is protected. It is called with Alt+S as if pressed in the order sheet and
        ' must report the key handled.
        Assert.True(key.Invoke(f.frmPrescription, {New Message(), Keys.Alt Or Keys.S}))
        Assert.Equal(1L, Live("jinryo01", "jr", Today8))
        ' After this save the form clears the patient, unlike the resave in J8, which keeps the
        ' chart.
        Assert.Equal("", f.txt_Chart.Text)
    End Sub

    <Theory>
    <InlineData("insert", "`입력`권한이 없습니다")>
    <InlineData("chart", "차트번호를 확인하세요")>
    <InlineData("doctor", "진료실을 확인하세요")>
    <InlineData("chojae", "초재진을 확인하세요")>
    <InlineData("chojae Z", "초재진을 확인하세요")>
    <InlineData("referral", "의뢰한 요양기관을 선택하셔야 합니다")>
    Public Sub J7_SaveRtn_refuses_with_its_message_and_saves_nothing(fault As String, message As String)
        Dim f = OpenOn(Mine)
        TypeOrder(f)
        ' Keeps site 1's kSetup4 so it can be put back after the save.
        Dim setup4 = WKSREC(1).kSetup4
        Select Case fault
            Case "insert" : f.CurrentUser.aInsert = "0"
            Case "chart" : f.txt_Chart.Text = ""
            Case "doctor" : f.com_Jinchal.Enabled = True : f.com_Jinchal.SelectedIndex = -1 : f.com_Jinchal.Text = ""
            Case "chojae" : f.com_Chojae.SelectedIndex = -1
            Case "chojae Z"
                ' A choice list holding only "Z": the form must refuse that value as it refuses no
                ' choice.
                f.com_Chojae.DataSource = New BindingSource(New Dictionary(Of String, String) From {{"Z", "Z"}}, Nothing)
                f.com_Chojae.ValueMember = "Key"
            Case "referral" : WKSREC(1).kSetup4 = "Y" : f.chk_Request.Checked = True ' the code help picks no institution
        End Select
        Dim saved = f.SaveRtn(1)
        ' Restored before the asserts, so a failing assert does not leave the site setting
        ' changed.
        WKSREC(1).kSetup4 = setup4
        Assert.False(saved)
        Assert.Contains(dlg.Texts, Function(t) t.Contains(message))
        ' No refusal may leave a live jr row in jinryo01.
        Assert.Equal(0L, Live("jinryo01", "jr", Today8))
    End Sub

    <Fact>
    Public Sub J8_resave_updates_the_days_orders_in_place()
        PutOrder(Mine, Today8)
        Dim f = OpenOn(Mine)
        Dim sh = Sheet(f)
        Dim row = Codes(f).IndexOf(Code)
        sh.Cells(row, 2).Value = 3
        f.reSaveButtonClicked()
        Assert.Equal(3.0, CDbl(Scalar("SELECT jy_ilto FROM jinryo01.jy" & Left(Today8, 6) & " WHERE jy_chart = @p0 AND jy_ymd = @p1 AND jy_dc <> '1'", Mine, Today8)))
        ' There is still one live jy row: the row was changed in place, not marked DC and written
        ' anew.
        Assert.Equal(1L, Live("jinryo01", "jy", Today8))
        Assert.Equal(Mine, f.txt_Chart.Text)
    End Sub

    <Theory>
    <InlineData("1", DialogResult.Yes, False, 1)>
    <InlineData("2", DialogResult.Yes, True, 1)>
    <InlineData("2", DialogResult.No, True, 0)>
    Public Sub J8_next_day_warns_past_the_discharge_date(gubun As String, answer As DialogResult, warns As Boolean, moves As Integer)
        ' Gubun "2" gets today as the discharge day, and gubun "1" gets none.
        Exec("UPDATE it SET it_gubun = @p1, it_teymd = @p2 WHERE it_chart = @p0", Mine, gubun, If(gubun = "2", Today8, ""))
        Dim f = OpenOn(Mine)
        ' Sets the reply to the discharge warning, if one comes.
        dlg.Answer = answer
        ' Example: gubun "2" answered No gives moves 0, so the next day stays Today8; the other
        ' cases move to tomorrow.
        Dim nextDay = Format(Date.Today.AddDays(moves), "yyyyMMdd")
        Assert.Equal(nextDay, f.nextYmdSeek(Today8))
        Assert.Equal(warns, dlg.Texts.Any(Function(t) t.Contains("퇴원일자")))
        ' Schedule must follow the day nextYmdSeek returned.
        Assert.Equal(nextDay, Format(f.Schedule, "yyyyMMdd"))
    End Sub

    <Fact>
    Public Sub J9_delete_marks_the_days_jr_and_jy_rows_DC()
        PutOrder(Mine, Today8)
        Dim f = OpenOn(Mine)
        f.deleteButtonClicked()
        ' After the delete, neither table has a live row for Mine today.
        Assert.Equal(0L, Live("jinryo01", "jr", Today8))
        Assert.Equal(0L, Live("jinryo01", "jy", Today8))
    End Sub

    <Theory>
    <InlineData("nims", "마약류통합관리시스템")>
    <InlineData("right", "`삭제`권한이 없습니다")>
    Public Sub J9_delete_refuses_after_a_narcotics_report_or_without_the_right(fault As String, message As String)
        PutOrder(Mine, Today8)
        ' Sets jy_etc18 to '1', which the delete must take as a narcotics report.
        If fault = "nims" Then Exec("UPDATE jinryo01.jy" & Left(Today8, 6) & " SET jy_etc18 = '1' WHERE jy_chart = @p0", Mine)
        Dim f = OpenOn(Mine)
        If fault = "right" Then f.CurrentUser.aDelete = "0"
        f.deleteButtonClicked()
        Assert.Contains(dlg.Texts, Function(t) t.Contains(message))
        ' Both rows stay live after the refusal.
        Assert.Equal(1L, Live("jinryo01", "jr", Today8))
        Assert.Equal(1L, Live("jinryo01", "jy", Today8))
    End Sub

    ''' <summary>The diagnosis box saves an empty operation day as ''; with every box empty nothing is written.</summary>
    <Fact>
    Public Sub Diagnosis_save_takes_an_empty_operation_day_and_skips_empty_boxes()
        Dim f = OpenOn(Mine)
        ' The save button's handler is private, so it is invoked with no sender.
        Dim save = Sub() GetType(frmByEntry).GetMethod("btn_sJindanSave_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
        save()
        ' With every box empty, no po row is written for Mine.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM po WHERE po_chart = @p0", Mine)))
        f.txt_Diagnosis.Text = "폐렴"
        save()
        ' With only the diagnosis filled, the empty operation day is stored as '', so the pair
        ' reads "|" followed by the diagnosis.
        Assert.Equal("|폐렴", Scalar("SELECT CONCAT(po_susulymd, '|', po_remark) FROM po WHERE po_chart = @p0", Mine))
    End Sub

    <Fact>
    Public Sub J23_hanbang_mode_saves_to_the_hanbang_tables()
        ' The extra "한방" argument opens the ward entry in hanbang mode.
        Call New clsEMRByEntry().ByEnty(myCon, WSREC, WKSREC, BasePath, User(), "한방")
        Dialogs.Pump()
        Dim f = OpenForm(Of frmByEntry)()
        f.ChartCheck(Mine, "04")
        TypeOrder(f)
        f.txt_WardMemo.Text = "한방메모7101"
        Assert.True(f.SaveRtn(1), dlg.All)
        Assert.Equal(1L, Live("hjinryo01", "jr", Today8))
        Assert.Equal(0L, Live("jinryo01", "jr", Today8))
        ' Hanbang orders go to hjinryo01 only, and the memo goes to hsjc rather than sjc.
        Assert.Equal("한방메모7101", Scalar("SELECT sjc_jc FROM hsjc WHERE sjc_chart = @p0", Mine))
    End Sub
End Class
