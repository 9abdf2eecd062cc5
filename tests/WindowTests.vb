Imports System.Reflection
Imports DevComponents.DotNetBar.SuperGrid
Imports pelnodexVarSetup.clsVarSetup

''' <summary>J19-J22: the project's other windows (blood collection, acting times, reference note, basic exams).</summary>
Public Class WindowTests
    Implements IDisposable
    ''' <summary>
    ''' The tests read dlg.Texts for the messages the windows showed, set dlg.Answer to answer a
    ''' confirmation, and set dlg.Drive to act on a window as it opens; Dispose disposes it before
    ''' running the undo actions.
    ''' </summary>
    Private ReadOnly dlg As New Dialogs
    ''' <summary>
    ''' Each setup step that changes shared rows or settings adds an action here that puts them
    ''' back; Dispose runs these actions.
    ''' </summary>
    Private ReadOnly undo As New List(Of Action)
    ''' <summary>
    ''' Every row the J19 and J21 seeds write carries this chart number, so their clean-up actions
    ''' delete by it.
    ''' </summary>
    Private Const BChart As String = "94000019"
    ''' <summary>
    ''' Both are fixed when the instance is built; "ch" &amp; YM names the current month's table,
    ''' and Ymd is the order and note date the windows are expected to list.
    ''' </summary>
    Private ReadOnly Ymd As String = Format(Now, "yyyyMMdd")
    Private ReadOnly YM As String = Format(Now, "yyyyMM")

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so each test's undo
    ''' list holds only its own restores.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        dlg.Dispose()
        ' Actions run in reverse order. In SeedOrder followed by PrintSetting, the print setting
        ' is restored first, then Setup175/Setup204, and the row clean-up runs last.
        For i = undo.Count - 1 To 0 Step -1
            undo(i)()
        Next
    End Sub

    ' ---- the controls of a window (the designer's Friend members) ----
    Private Shared Function Ctl(Of T)(owner As Object, name As String) As T
        ' Member reads a property or, failing that, a field, public or not, so designer controls
        ' are reachable; a wrong name throws instead of returning Nothing.
        Return CType(Member(owner, name), T)
    End Function

    Private Shared Sub Raise(target As Object, method As String, arg As Object)
        ' This calls the control's own protected handler, as real input would; if the name is
        ' missing, GetMethod returns Nothing and Invoke throws.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {arg})
        ' The pump runs before the caller reads any grid, table or message.
        Dialogs.Pump(2)
    End Sub

    ''' <summary>A mouse click on a cell: it becomes the active row and the grid raises RowClick.</summary>
    Private Shared Sub ClickCell(g As SuperGridControl, row As Integer, Optional col As String = "No")
        ' The column is looked up by name and turned into its index, because the event args carry
        ' positions, not names.
        Dim c = g.PrimaryGrid.Columns.IndexOf(g.PrimaryGrid.Columns(col))
        ' CurrentCell is set before the click is raised, so the handler sees the clicked row as
        ' the active one.
        g.CurrentCell = g.Rows(row).Cells(c)
        Raise(g, "OnCellClick", New DataGridViewCellEventArgs(c, row))
    End Sub

    ''' <summary>
    ''' This is a linear scan for the first row whose GDAUTO text equals the order number. It
    ''' returns -1 when the row is absent, which the cancel test uses to show the row has left the
    ''' list.
    ''' </summary>
    Private Shared Function RowOf(g As SuperGridControl, gdAuto As Long) As Integer
        Dim rows = g.PrimaryGrid.Rows
        For i = 0 To rows.Count - 1
            If CStr(rows(i).Cells("GDAUTO").Value) = CStr(gdAuto) Then Return i
        Next
        Return -1
    End Function

    Private Shared Sub ClickTab(f As frmByBlood, index As Integer)
        ' Setting SelectedTabIndex alone leaves the strip click unraised. The "tab" refusal case
        ' does exactly that, while this helper also raises a left click at point (5,5).
        Dim tab = Ctl(Of DevComponents.DotNetBar.SuperTabControl)(f, "tab_Main")
        tab.SelectedTabIndex = index
        Raise(tab, "OnStripMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' This is the admin record with its rights read under "병동등록". Refusal tests then set single
    ''' rights such as aInsert or aPrint to "0".
    ''' </summary>
    Private Shared Function AuthUser() As userRecord
        Dim u = User()
        authReadFromID(u, "병동등록", False)
        Return u
    End Function

    ' ---- J19 data: one inpatient blood order of today (gd03 + its ch/jy/ji rows), its lab code and bar type ----
    Private Function SeedOrder() As Long
        ' The month tables below are created through myCon, so the connection must be open first.
        Site.Open()
        ' jin names the database that holds the jy and ji month tables.
        Dim jin = WSREC.JinryoDir & "01"
        ' All four month tables the order touches are created before the clean-up deletes from
        ' them or the inserts write to them.
        TableCreate(myCon, "support", WSREC.DBDir, "ch" & YM)
        TableCreate(myCon, "support", WSREC.DBDir, "la" & YM)
        TableCreate(myCon, "jinryo", jin, "jy" & YM)
        TableCreate(myCon, "jinryo", jin, "ji" & YM)
        ' Each entry is "table alias", and the alias gives the column prefix, e.g. "blwait bw"
        ' deletes by bw_gdauto. The gdauto tables are emptied before gd03, because their IN
        ' subquery finds nothing once the gd03 rows are gone.
        Dim clean = Sub()
                        For Each t In {"barlist bar", "blwait bw", "eqwait ew", "la" & YM & " la", "ch" & YM & " ch"}
                            Dim tc = t.Split(" "c)
                            Exec("DELETE FROM " & tc(0) & " WHERE " & tc(1) & "_gdauto IN (SELECT gd_auto FROM gd03 WHERE gd_chart = @p0)", BChart)
                        Next
                        Exec("DELETE FROM gd03 WHERE gd_chart = @p0", BChart)
                        Exec("DELETE FROM wj WHERE wj_chart = @p0", BChart)
                        Exec("DELETE FROM " & jin & ".jy" & YM & " WHERE jy_chart = @p0", BChart)
                        Exec("DELETE FROM " & jin & ".ji" & YM & " WHERE jy_chart = @p0", BChart)
                        Exec("DELETE FROM kgs WHERE gs_code = 'T4CBC'")
                        ' This removes the three labbase codes T4B, T4S and T4M inserted below.
                        Exec("DELETE FROM labbase WHERE lb_code LIKE 'T4%'")
                    End Sub
        ' Running the clean-up first clears rows a run that never reached Dispose left behind;
        ' adding it to undo clears this test's rows afterwards.
        clean()
        undo.Add(clean)
        Exec("INSERT INTO wj (wj_chart, wj_suname, wj_birthday) VALUES (@p0, '채혈시험', '19600101')", BChart)
        ' T4CBC ties the order to bar type T4B, sample type T4S, mid code T4M, labs T4L and
        ' equipment 94. J19 expects the barcode "chart-bar-EDTA-T4M-T4L", where EDTA is the
        ' lb_myung of T4S, and an eqwait row for equipment 94.
        Exec("INSERT INTO kgs (gs_code, gs_dup, gs_subcode, gs_submyung, gs_myung, gs_bartype, gs_sampletype, gs_midcode, gs_labs, gs_equipno) " &
             "VALUES ('T4CBC', 1, 'T4CBC', 'CBC', 'CBC', 'T4B', 'T4S', 'T4M', 'T4L', 94)")
        Exec("INSERT INTO labbase (lb_index, lb_code, lb_myung, lb_enable) VALUES ('F', 'T4B', '자동완료', '1'), ('B', 'T4S', 'EDTA', ''), ('A', 'T4M', '혈액', '')")
        Exec("INSERT INTO " & jin & ".jy" & YM & " (jy_chart, jy_ymd) VALUES (@p0, @p1)", BChart, Ymd)
        ' The newest jy_auto of the chart links the ji row (jy_oauto) and the ch row (ch_jyauto)
        ' to this jy row.
        Dim jyAuto = CLng(Scalar("SELECT MAX(jy_auto) FROM " & jin & ".jy" & YM & " WHERE jy_chart = @p0", BChart))
        Exec("INSERT INTO " & jin & ".ji" & YM & " (jy_oauto, jy_chart, jy_ymd) VALUES (@p0, @p1, @p2)", jyAuto, BChart, Ymd)
        ' gd_jupchk starts at '1'. Completion raises it to "2", a cancel sets it to "0", and a
        ' refused completion must leave it at "1".
        Exec("INSERT INTO gd03 (gd_saup, gd_weibgu, gd_chart, gd_yuhyung, gd_jinchal, gd_ymd, gd_gubun, gd_sebugubun, gd_suname, gd_sex, gd_nai, " &
             "gd_birthday, gd_bscode, gd_time, gd_okchk, gd_jupchk, gd_dc) VALUES ('01', '1', @p0, '04', '01', @p1, '03', '01', '채혈시험', '1', '66', " &
             "'19600101', '005050101', '93015', '0', '1', '')", BChart, Ymd)
        ' gd_auto is read back the same way. It keys the ch row and every table the clean-up
        ' empties.
        Dim gdAuto = CLng(Scalar("SELECT MAX(gd_auto) FROM gd03 WHERE gd_chart = @p0", BChart))
        Exec("INSERT INTO ch" & YM & " (ch_gdauto, ch_ymd, ch_gubun, ch_mcodegubun, ch_yscode, ch_myung, ch_jyauto, ch_dup1, ch_username, ch_chart) " &
             "VALUES (@p0, @p1, '03', 'J', 'T4CBC', 'CBC', @p2, 1, 'admin', @p3)", gdAuto, Ymd, jyAuto, BChart)
        ' the site sends specimens to the analysers (175) and marks the inpatient ji rows (204)
        Dim old175 = WSREC.Setup175, old204 = WSREC.Setup204
        ' The old values are captured before both flags are set to "Y", and the restore below puts
        ' them back after the test.
        WSREC.Setup175 = "Y" : WSREC.Setup204 = "Y"
        undo.Add(Sub()
                     WSREC.Setup175 = old175 : WSREC.Setup204 = old204
                 End Sub)
        ' This clears labels left by earlier tests, so the counts asserted later cover this test
        ' alone.
        LabelPrinter.Printed.Clear()
        Return gdAuto
    End Function

    ''' <summary>Client setting 0002/82 (auto print, count, method, printer) for this computer, put back after.</summary>
    Private Sub PrintSetting(value As String)
        ' When the setting does not exist, old is Nothing and the restore saves an empty string.
        Dim old = clientSetupRead("0002", "82")
        clientSetupSave("0002", "82", value)
        undo.Add(Sub() clientSetupSave("0002", "82", If(old, "")))
    End Sub

    Private Function OpenBlood(u As userRecord) As frmByBlood
        ' The window is shown through FormManager; the open instance is then found by type, which
        ' gives Nothing if none opened.
        pelnodexModCommon.FormManager.Show채혈업무(u)
        Dialogs.Pump()
        Return OpenForm(Of frmByBlood)()
    End Function

    ''' <summary>채혈업무: the order's row clicked in the day list, its first barcode ticked, the collector named, 채혈완료.</summary>
    Private Sub Collect(f As frmByBlood, gdAuto As Long, Optional blooder As String = "김채혈")
        Dim day = Ctl(Of SuperGridControl)(f, "sgc_BloodDaegi")
        Dim r = RowOf(day, gdAuto)
        ' The failure message reports the row count and the first row's cell texts.
        Assert.True(r >= 0, "the order is in the day list " & day.PrimaryGrid.Rows.Count & ":" & String.Join(",", day.PrimaryGrid.Rows(0).Cells.Select(Function(c) CStr(c.Value))))
        ClickCell(day, r)
        ' Clicking column "C" of the first barcode row ticks it, as completion needs a ticked
        ' barcode.
        ClickCell(Ctl(Of SuperGridControl)(f, "sgc_BloodList"), 0, "C")
        Ctl(Of TextBox)(f, "txt_Blooder").Text = blooder
        ' btn_mEqSend is the completion button; its outcome is read from the tables and dlg.Texts.
        Ctl(Of Button)(f, "btn_mEqSend").PerformClick()
        Dialogs.Pump()
    End Sub

    Private Function Barno(gdAuto As Long) As String
        ' This is the highest barcode number recorded in this month's la table for the order.
        Return CStr(Scalar("SELECT MAX(la_barno) FROM la" & YM & " WHERE la_gdauto = @p0", gdAuto))
    End Function

    <Fact>
    Public Sub J19_blood_collection_makes_barcodes_completes_reprints_and_cancels()
        Dim gd = SeedOrder()
        PrintSetting("Y,1,1,T4BAR")
        ' With gd_techk set to '1', the order's row in the day list is expected to show the
        ' background (&HFF, &HC0, &HC0).
        Exec("UPDATE gd03 SET gd_techk = '1' WHERE gd_auto = @p0", gd)
        Dim f = OpenBlood(AuthUser())
        Dim day = Ctl(Of SuperGridControl)(f, "sgc_BloodDaegi")
        Assert.Equal(Color.FromArgb(&HFF, &HC0, &HC0), day.PrimaryGrid.Rows(RowOf(day, gd)).CellStyles.Default.Background.Color1)
        Collect(f, gd)
        Dim bar = Barno(gd)
        Assert.NotEqual("0", bar)
        ' The barcode number begins with the current year, i.e. the first four digits of Ymd.
        Assert.Equal(Left(Ymd, 4), Left(bar, 4))
        Assert.Equal(BChart & "-" & bar & "-EDTA-T4M-T4L", CStr(Scalar("SELECT bar_barcode FROM barlist WHERE bar_gdauto = @p0", gd)))
        Assert.Contains("검체접수가 완료되었습니다.!!", dlg.Texts)
        Assert.Equal("김채혈", Scalar("SELECT bw_etc2 FROM blwait WHERE bw_gdauto = @p0 AND bw_barno = @p1", gd, bar))
        ' Completion sets both la_chk and la_etc4 to "1"; the cancel later sets la_etc4 back to
        ' "0".
        Assert.Equal("1|1", Scalar("SELECT CONCAT(la_chk, '|', la_etc4) FROM la" & YM & " WHERE la_gdauto = @p0", gd))
        Assert.Equal("1", Scalar("SELECT ch_chk FROM ch" & YM & " WHERE ch_gdauto = @p0", gd))
        ' The MIN and MAX of jy_gschk over the jy and ji rows together are both "Y" only when
        ' every row is marked "Y".
        Assert.Equal("Y|Y", Scalar("SELECT CONCAT(MIN(jy_gschk), '|', MAX(jy_gschk)) FROM (SELECT jy_gschk FROM jinryo01.jy" & YM &
                                   " WHERE jy_chart = @p0 UNION ALL SELECT jy_gschk FROM jinryo01.ji" & YM & " WHERE jy_chart = @p0) t", BChart))
        Assert.Equal("2", Scalar("SELECT gd_jupchk FROM gd03 WHERE gd_auto = @p0", gd))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM eqwait WHERE ew_gdauto = @p0 AND ew_equipno = 94", gd)))
        ' Setting "Y,1,1,T4BAR" prints exactly one label on completion, and that label carries the
        ' barcode number.
        Assert.Single(LabelPrinter.Printed)
        Assert.Contains(bar, LabelPrinter.Printed(0))

        ' the collected order moves to the waiting list: clicked there, its barcodes are reprinted, then the collection is cancelled
        ClickTab(f, 1)
        Dim waiting = Ctl(Of SuperGridControl)(f, "sgc_BloodEnd")
        Dim r = RowOf(waiting, gd)
        Assert.True(r >= 0, "the collected order is in the waiting list")
        ' The waiting list shows gd_birthday unchanged as 생년월일.
        Assert.Equal("19600101", CStr(waiting.PrimaryGrid.Rows(r).Cells("생년월일").Value))
        ClickCell(waiting, r)
        Assert.Equal("CBC", CStr(Ctl(Of SuperGridControl)(f, "sgc_BloodList").PrimaryGrid.Rows(0).Cells("명칭").Value))
        Ctl(Of Button)(f, "btn_mBarCode").PerformClick()
        ' A reprint adds a second label, whatever the completion already printed.
        Assert.Equal(2, LabelPrinter.Printed.Count)
        ' No dlg.Answer is set here, so the confirmation is accepted. The declined case answers No
        ' and expects nothing to change.
        Ctl(Of Button)(f, "btn_mCancel").PerformClick()
        Dialogs.Pump()
        Assert.Contains("채혈시험님의 채혈을 취소하시겠습니까?", dlg.Texts)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM blwait WHERE bw_gdauto = @p0", gd)))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM eqwait WHERE ew_gdauto = @p0", gd)))
        Assert.Equal("0", Scalar("SELECT la_etc4 FROM la" & YM & " WHERE la_gdauto = @p0", gd))
        ' After a cancel gd_jupchk is "0", not the seeded "1".
        Assert.Equal("0", Scalar("SELECT gd_jupchk FROM gd03 WHERE gd_auto = @p0", gd))
        Assert.Equal(-1, RowOf(waiting, gd))
    End Sub

    <Theory>
    <InlineData("insert", "입력`권한이 없습니다")>
    <InlineData("tab", "채혈대기 상태에서만 검체접수 할 수 있습니다.!!")>
    <InlineData("nothing", "채혈할 대기자를 선택하시고 작업하세요.!!")>
    <InlineData("blooder", "채혈담당을 선택하세요.!!")>
    Public Sub J19_completion_is_refused_and_writes_nothing(refusal As String, message As String)
        Dim gd = SeedOrder()
        PrintSetting("Y,1,1,T4BAR")
        Dim u = AuthUser()
        ' Completion then needs the insert right and is refused with the 입력 message.
        If refusal = "insert" Then u.aInsert = "0"
        Dim f = OpenBlood(u)
        Dim day = Ctl(Of SuperGridControl)(f, "sgc_BloodDaegi")
        ' In the "nothing" case no row is clicked, so no waiting patient is selected.
        If refusal <> "nothing" Then ClickCell(day, RowOf(day, gd))
        If refusal <> "blooder" Then Ctl(Of TextBox)(f, "txt_Blooder").Text = "김채혈"
        ' Only the index changes, without the strip click that ClickTab raises.
        If refusal = "tab" Then Ctl(Of DevComponents.DotNetBar.SuperTabControl)(f, "tab_Main").SelectedTabIndex = 1
        Ctl(Of Button)(f, "btn_mEqSend").PerformClick()
        Dialogs.Pump()
        Assert.Contains(dlg.Texts, Function(t) t.Contains(message))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM blwait WHERE bw_gdauto = @p0", gd)))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM eqwait WHERE ew_gdauto = @p0", gd)))
        ' Each refusal leaves gd_jupchk at the seeded "1", adds no blwait or eqwait row and prints
        ' no label.
        Assert.Equal("1", Scalar("SELECT gd_jupchk FROM gd03 WHERE gd_auto = @p0", gd))
        Assert.Empty(LabelPrinter.Printed)
    End Sub

    <Theory>
    <InlineData("analysing", "검사가 진행중이거나 완료된 검체가 있습니다")>
    <InlineData("declined", "채혈을 취소하시겠습니까?")>
    Public Sub J19_cancel_is_refused_and_changes_nothing(refusal As String, message As String)
        Dim gd = SeedOrder()
        ' An empty setting prints nothing, so the labels play no part in the cancel checks.
        PrintSetting("")
        Dim f = OpenBlood(AuthUser())
        Collect(f, gd)
        ' Marking the eqwait row as ended makes the cancel meet a specimen already in analysis.
        If refusal = "analysing" Then Exec("UPDATE eqwait SET ew_end = '1' WHERE ew_gdauto = @p0", gd)
        If refusal = "declined" Then dlg.Answer = DialogResult.No
        ClickTab(f, 1)
        Dim waiting = Ctl(Of SuperGridControl)(f, "sgc_BloodEnd")
        ClickCell(waiting, RowOf(waiting, gd))
        Ctl(Of Button)(f, "btn_mCancel").PerformClick()
        Dialogs.Pump()
        Assert.Contains(dlg.Texts, Function(t) t.Contains(message))
        ' After either refusal the completed state stays: one blwait row, one eqwait row, la_etc4
        ' "1" and gd_jupchk "2".
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM blwait WHERE bw_gdauto = @p0", gd)))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM eqwait WHERE ew_gdauto = @p0", gd)))
        Assert.Equal("1", Scalar("SELECT la_etc4 FROM la" & YM & " WHERE la_gdauto = @p0", gd))
        Assert.Equal("2", Scalar("SELECT gd_jupchk FROM gd03 WHERE gd_auto = @p0", gd))
    End Sub

    ''' <summary>Setting 0002/82 "flag,count[,method],printer": Y prints on completion; a reprint prints whatever the flag;
    ''' a setting without the method is saved back with method 1; fewer than three fields or none print nothing.</summary>
    <Theory>
    <InlineData("N,1,1,T4BAR", 0, 1, "N,1,1,T4BAR")>
    <InlineData("Y,2,T4BAR", 2, 2, "Y,2,1,T4BAR")>
    <InlineData("Y,1", 0, 0, "Y,1")>
    <InlineData("", 0, 0, "")>
    Public Sub J19_label_setting_drives_printing(setting As String, onCompletion As Integer, onReprint As Integer, savedAfter As String)
        Dim gd = SeedOrder()
        PrintSetting(setting)
        Dim u = AuthUser()
        Dim f = OpenBlood(u)
        Collect(f, gd)
        Assert.Equal(onCompletion, LabelPrinter.Printed.Count)
        ' This checks the setting as saved back after completion, e.g. "Y,2,T4BAR" becomes
        ' "Y,2,1,T4BAR".
        Assert.Equal(savedAfter, If(clientSetupRead("0002", "82"), ""))
        ClickTab(f, 1)
        Dim waiting = Ctl(Of SuperGridControl)(f, "sgc_BloodEnd")
        ClickCell(waiting, RowOf(waiting, gd))
        Ctl(Of Button)(f, "btn_mBarCode").PerformClick()
        ' The count is cumulative: for "Y,2,T4BAR" it is 2 labels on completion plus 2 on reprint,
        ' giving 4.
        Assert.Equal(onCompletion + onReprint, LabelPrinter.Printed.Count)
    End Sub

    <Fact>
    Public Sub J19_reprint_is_refused_without_print_right_or_ticked_barcodes()
        Dim gd = SeedOrder()
        PrintSetting("Y,1,1,T4BAR")
        Dim u = AuthUser()
        u.aPrint = "0"
        Dim f = OpenBlood(u)
        Dim barcode = Ctl(Of Button)(f, "btn_mBarCode")
        ' The first click comes before any row is selected, so it is refused for the missing
        ' selection. The second, after the click on the row, is refused for the print right; the
        ' messages are asserted in that order.
        barcode.PerformClick()
        Dim day = Ctl(Of SuperGridControl)(f, "sgc_BloodDaegi")
        ClickCell(day, RowOf(day, gd))
        barcode.PerformClick()
        Dialogs.Pump()
        Assert.Equal({"출력할 대기자를 선택하시고 작업하세요.!!", "관리자님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!"}, dlg.Texts.ToArray())
        Assert.Empty(LabelPrinter.Printed)
    End Sub

    ' ---- J20 acting times ----
    ''' <summary>Keeps the acting-time rows (25xx) of kt or hkt and puts them back after the test.</summary>
    Private Sub KeepActingTimes(tbl As String)
        Site.Open()
        ' The rows are read before the test changes them, and only kt_code and kt_myung are kept
        ' and put back.
        Dim rows = My_SELECT(myCon, "SELECT kt_code, kt_myung FROM " & tbl & " WHERE kt_code LIKE '25%'", WSREC.DBDir)
        undo.Add(Sub()
                     ' Every 25xx row is deleted first, so rows the test added do not survive the
                     ' restore.
                     Exec("DELETE FROM " & tbl & " WHERE kt_code LIKE '25%'")
                     For Each r As DataRow In rows.Rows
                         Exec("INSERT INTO " & tbl & " (kt_code, kt_myung) VALUES (@p0, @p1)", r(0), r(1))
                     Next
                 End Sub)
    End Sub

    ''' <summary>
    ''' hanbang selects the window that keeps its times in hkt instead of kt.
    ''' </summary>
    Private Shared Function OpenActingTime(hanbang As Boolean) As frmActingTime
        Call New clsEMRByEntry().ActingTimeSettingLoad(hanbang)
        Dialogs.Pump()
        Return OpenForm(Of frmActingTime)()
    End Function

    Private Shared Function Slot(f As Form, name As String) As MaskedTextBox
        ' Single throws when no control or more than one control has that name.
        Return CType(f.Controls.Find(name, True).Single(), MaskedTextBox)
    End Function

    Private Shared Function Slots(f As Form, gubun As String) As String
        ' The six slots T1 to T6 are joined after dropping ":" and spaces.
        ' "070012001700210000000000" splits into 0700, 1200, 1700, 2100, 0000 and 0000, shown as
        ' "0700,1200,1700,2100,,", so 0000 shows empty.
        Return String.Join(",", Enumerable.Range(1, 6).Select(Function(i) Slot(f, "mtxt" & gubun & "_T" & i).Text.Replace(":", "").Trim()))
    End Function

    <Fact>
    Public Sub J20_acting_times_load_and_save()
        KeepActingTimes("kt")
        ' REPLACE overwrites existing rows with the same code. '    0800' is four spaces and then
        ' 0800, so only the second slot shows a time.
        Exec("REPLACE INTO kt (kt_code, kt_myung) VALUES ('2541', '070012001700210000000000'), ('25Z1', '    0800')")
        Dim f = OpenActingTime(False)
        Assert.Equal("0700,1200,1700,2100,,", Slots(f, "41"))
        Assert.Equal(",0800,,,,", Slots(f, "Z1"))
        Slot(f, "mtxt41_T5").Text = "2330"
        Ctl(Of Button)(f, "btnSave").PerformClick()
        Dialogs.Pump()
        Assert.Contains("저장되었습니다.", dlg.Texts)
        ' The changed fifth slot, 2330, lands in characters 17 to 20 of the stored string.
        Assert.Equal("070012001700210023300000", Scalar("SELECT kt_myung FROM kt WHERE kt_code = '2541'"))
    End Sub

    ''' <summary>A missing or empty row shows 08:00, 13:00, 18:00, 22:00 (BST rows: nothing); a bad time is saved as
    ''' 0000 (BST: four spaces); the hanbang window keeps only the three medication rows, in hkt.</summary>
    <Theory>
    <InlineData(False, "kt", 15)>
    <InlineData(True, "hkt", 3)>
    Public Sub J20_slot_defaults_and_bad_times(hanbang As Boolean, tbl As String, rowsSaved As Integer)
        KeepActingTimes(tbl)
        ' Deleting every 25xx row and inserting 2532 empty leaves 2531 missing and 2532 empty, and
        ' both are expected to show the defaults.
        Exec("DELETE FROM " & tbl & " WHERE kt_code LIKE '25%'")
        Exec("INSERT INTO " & tbl & " (kt_code, kt_myung) VALUES ('2532', '')")
        Dim f = OpenActingTime(hanbang)
        Assert.Equal("0800,1300,1800,2200,,", Slots(f, "31"))
        Assert.Equal("0800,1300,1800,2200,,", Slots(f, "32"))
        ' 2530 is not a valid time, so that slot is expected to be saved as 0000.
        Slot(f, "mtxt33_T1").Text = "2530"
        If Not hanbang Then
            Assert.Equal(",,,,,", Slots(f, "Z1"))
            Slot(f, "mtxtZ1_T1").Text = "2530"
        End If
        Ctl(Of Button)(f, "btnSave").PerformClick()
        Assert.Equal("0000130018002200" & "00000000", Scalar("SELECT kt_myung FROM " & tbl & " WHERE kt_code = '2533'"))
        ' The save writes 15 rows in kt but 3 in hkt.
        Assert.Equal(rowsSaved, CInt(Scalar("SELECT COUNT(*) FROM " & tbl & " WHERE kt_code LIKE '25%'")))
        If Not hanbang Then Assert.Equal(New String(" "c, 24), Scalar("SELECT kt_myung FROM kt WHERE kt_code = '25Z1'"))
    End Sub

    ' ---- J21 reference note ----
    <Theory>
    <InlineData("A/b/C/D/e/F/ F메모 /g/G메모", "ABCDEFG", "F메모", "G메모")>
    <InlineData("A/B", "AB", "", "")>
    <InlineData("/B//D/x/F", "BDF", "", "")>
    Public Sub J21_reference_note_ticks_its_boxes(chamgo As String, ticked As String, fText As String, gText As String)
        Site.Open()
        Dim jc = WSREC.JinryoDir & "01.jc" & YM
        TableCreate(myCon, "jinryo", WSREC.JinryoDir & "01", "jc" & YM)
        Dim clean = Sub()
                        Exec("DELETE FROM " & jc & " WHERE jc_chart = @p0", BChart)
                        Exec("DELETE FROM yongbup WHERE yong_code = '07T4SP01'")
                    End Sub
        clean()
        undo.Add(clean)
        Exec("INSERT INTO yongbup (yong_code, yong_myung) VALUES ('07T4SP01', '시험처치')")
        ' jc_chamgo holds the note under test, on today's chart row for code T4SP01.
        Exec("INSERT INTO " & jc & " (jc_saup, jc_weibgu, jc_chart, jc_yuhyung, jc_ymd, jc_chgubun, jc_spgubun, jc_spcode, jc_jydup, jc_chamgo) " &
             "VALUES ('01', '1', @p0, '04', @p1, '1', '2', 'T4SP01', '0', @p2)", BChart, Ymd, chamgo)
        Dim jr As New pelnodexCalculateStructure.clsCalculateStructure.jrRecord With {.Saup = "01", .Weibgu = "1", .Chart = BChart, .Yuhyung = "04", .Ymd = Ymd}
        ' The form reads the claim through Public_Main, here an anonymous object whose Claim
        ' carries the saup, weibgu, chart, yuhyung and date of the jc row.
        Dim f As New frmChamgoAdd With {.Public_Main = New With {.Claim = jr}}
        f.ChamgoLoad("T4SP01")
        Assert.Equal("시험처치", Ctl(Of TextBox)(f, "txt_name").Text)
        ' In "A/b/C/D/e/F/ F메모 /g/G메모" every letter ticks its box whatever its case, and the text
        ' after F and after G fills their boxes, trimmed. In "/B//D/x/F" empty parts and x tick
        ' nothing.
        Assert.Equal(ticked, String.Concat("ABCDEFG".Where(Function(c) Ctl(Of CheckBox)(f, "chk_" & c).Checked)))
        Assert.Equal(fText, Ctl(Of TextBox)(f, "txt_F").Text)
        Assert.Equal(gText, Ctl(Of TextBox)(f, "txt_G").Text)
        f.Dispose()
    End Sub

    ' ---- J22 basic exam results ----
    <Fact>
    Public Sub J22_basic_exam_results_by_chart_and_date_range()
        Site.Open()
        ' Every kc row of this test has a kc_1 starting with "T4-", so the clean-up leaves other
        ' rows alone.
        Dim clean = Sub() Exec("DELETE FROM kc WHERE kc_1 LIKE 'T4-%'")
        clean()
        undo.Add(clean)
        Dim recent = Format(Now.AddDays(-3), "yyyyMMdd"), old = Format(Now.AddMonths(-3), "yyyyMMdd")
        ' The rows are dated 3 days and 3 months back for the site's Chart. The third row belongs
        ' to another chart and must never be listed.
        Exec("INSERT INTO kc (kc_chart, kc_ymd, kc_kctime, kc_1, kc_username) VALUES (@p0, @p1, '093000', 'T4-120', 'admin'), " &
             "(@p0, @p2, '080000', 'T4-OLD', 'admin'), ('99999999', @p1, '100000', 'T4-OTHER', 'admin')", Chart, recent, old)
        ' The ward window opens for Chart with the yuhyung and admission date read from its it
        ' row.
        Call New clsEMRByEntry().Byungsil(myCon, WSREC, WKSREC, BasePath, User(), Chart, CStr(Scalar("SELECT it_yuhyung FROM it WHERE it_chart = @p0", Chart)),
                                          CStr(Scalar("SELECT it_ibymd FROM it WHERE it_chart = @p0", Chart)), "01", "")
        Dialogs.Pump()
        Dim item = Ctl(Of ToolStripMenuItem)(Ctl(Of Object)(OpenForm(Of frmByEntry)(), "Menu1"), "외래기초검사조회ToolStripMenuItem")
        Dim found As New List(Of String)
        ' Drive is cleared on the first frmKichoGamsa, so it acts once. Other forms return False
        ' and are left alone.
        dlg.Drive = Function(k As Form)
                        If Not TypeOf k Is frmKichoGamsa Then Return False
                        dlg.Drive = Nothing
                        Dim grid = Ctl(Of SuperGridControl)(k, "sgc_KC")
                        ' From one month back only T4-120 is found; from four months back T4-OLD
                        ' is found too, and T4-OTHER never is.
                        For Each from In {Now.AddMonths(-1), Now.AddMonths(-4)}
                            Ctl(Of DateTimePicker)(k, "dt_FromYmd").Value = from
                            Ctl(Of Button)(k, "btn_mSearch").PerformClick()
                            found.Add(String.Join(" ", grid.PrimaryGrid.Rows.Select(Function(r) CStr(r.Cells(3).Value)).Where(Function(v) v.StartsWith("T4-"))))
                        Next
                        ' Row 0, assumed to be the recent row, gives the date and time as Dtrim
                        ' and Ttrim format them.
                        found.Add(CStr(grid.PrimaryGrid.Rows(0).Cells(1).Value) & " " & CStr(grid.PrimaryGrid.Rows(0).Cells(2).Value))
                        k.Close()
                        Return True
                    End Function
        ' The menu click opens frmKichoGamsa, which the Drive function searches and closes.
        item.PerformClick()
        Assert.Equal({"T4-120", "T4-120 T4-OLD", Dtrim(recent) & " " & Ttrim("093000")}, found.ToArray())
    End Sub
End Class
