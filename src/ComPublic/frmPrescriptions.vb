' The day's order sheet of the ComPublic library, in its plainest working form: one row an order
' (code, name, dose, times a day, days, usage, DC, pick-up, acting) on the sheet sprCb. mSearch shows
' that day's jy rows of the patient; JrSave writes the jr row and the jy rows through modDataSeek's
' own jr/jy functions; ActingSave / PickUpSave mark the checked rows; IlDelete deletes the day.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon

Namespace Global.ComPublic.Prescription.Models
    ''' <summary>A code to put on the sheet (row -1: a new row at the end).</summary>
    Public Class SprInputDto
        ''' <summary>
        ''' The code to put in the code column; FillRow upper-cases it and looks up its name.
        ''' </summary>
        Public Property ysCode As String
        ''' <summary>
        ''' The default of -1 makes SprInput reuse the empty last row or add a new one.
        ''' </summary>
        Public Property row As Integer = -1
        Public Property orderChk As String
    End Class
End Namespace

Namespace Global.ComPublic

    ''' <summary>
    ''' The order sheet control has three sheets with the same nine columns, and mSearch fills all
    ''' three from the same rows. Only the first sheet is editable and saved by JrSave; pick-up and
    ''' acting checks are ticked on the others. curJr and curYmd are set by mSearch, JrSave and
    ''' IlDelete. They name the visit whose tables Tbl, Stamp and MarkChecked use.
    ''' </summary>
    Public Class frmPrescriptions
        Inherits UserControl
        Implements IByEntrySettingsObserver

        ' Columns of every sheet.
        Private Const C_CODE = 0, C_NAME = 1, C_ILTO = 2, C_HAESU = 3, C_CHONGTO = 4, C_YONGBUP = 5, C_DC = 6, C_PICKUP = 7, C_ACTING = 8

        Public WithEvents sprCb As New FpSpread With {.Dock = DockStyle.Fill}
        Public WithEvents btnSave As New Button With {.Text = "저장", .Width = 70}
        Public chkTewonYak As New CheckBox With {.Text = "퇴원약", .AutoSize = True}
        ''' <summary>
        ''' Shows the chart, name and day of the loaded visit.
        ''' </summary>
        Private ReadOnly lblPatient As New Label With {.AutoSize = True, .Padding = New Padding(6, 6, 0, 0)}

        Public frmConsultation As frmConsultation
        Public frmSkCodes As frmSkCodes
        Public NewBs As Boolean
        ''' <summary>
        ''' The sheet that SheetDisplay leaves visible and mSearch activates; SheetVisible switches
        ''' it to Acting for the ACTING tab.
        ''' </summary>
        Public SelectSheetName As String = "진료내역"
        ''' <summary>
        ''' Of these flags, only AutoPickupCheck is read here: when it is on and the PICKUP tab is
        ''' in use, every loaded row shows pick-up as checked.
        ''' </summary>
        Public UseBlink, NotSelf, AutoPickupCheck, DCAuth As Boolean
        Public Property PubSetting As PublicMainSettings Implements IByEntrySettingsObserver.PubSetting

        Private JRTABLE As String = "jr", JYTABLE As String = "jy"
        ''' <summary>
        ''' tabTag holds the upper-cased ward-list tab tag that SheetVisible was given.
        ''' </summary>
        Private curJr As jrRecord, curYmd As String = "", tabTag As String = ""

        Public Sub New()
            For Each sheetName In {"진료내역", "전체내역", "Acting"}
                Dim sh As New SheetView With {.SheetName = sheetName, .ColumnCount = 9, .RowCount = 0}
                Dim labels = {"코드", "명칭", "일투", "횟수", "일수", "용법", "DC", "Pick-up", "Acting"}
                Dim widths = {80, 220, 50, 50, 50, 90, 40, 60, 60}
                For c = 0 To 8
                    sh.Columns(c).Label = labels(c)
                    sh.Columns(c).Width = widths(c)
                Next
                ' The DC, pick-up and acting columns are check boxes, and IsChecked reads their
                ' values.
                For Each c In {C_DC, C_PICKUP, C_ACTING}
                    sh.Columns(c).CellType = New CellType.CheckBoxCellType
                Next
                sh.Columns(C_NAME).Locked = True
                ' On the two other sheets, every column from code to DC is locked, so only pick-up
                ' and acting can be ticked. On the entry sheet only the name is locked, because
                ' FillRow fills it.
                If sheetName <> "진료내역" Then
                    For c = C_CODE To C_DC
                        sh.Columns(c).Locked = True
                    Next
                End If
                sprCb.Sheets.Add(sh)
            Next
            Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30}
            top.Controls.AddRange({btnSave, chkTewonYak, lblPatient})
            Controls.Add(sprCb)
            Controls.Add(top)
            ' SpreadClear leaves every sheet with no rows; the empty row to type into is added
            ' later by mSearch, IlDelete or LastFocus.
            SpreadClear()
        End Sub

#Region "where the rows are"
        Private ReadOnly Property Main As Object
            Get
                ' Main exposes Public_Main as Object, so the entry screen's own members
                ' (GetHanbang, GetUsrR, HotKey and others) are called late-bound.
                Return Public_Main
            End Get
        End Property

        Private ReadOnly Property Hanbang As Boolean
            Get
                ' With no host attached, Hanbang is False and the JinryoDir databases are used.
                Return Main IsNot Nothing AndAlso CBool(Main.GetHanbang())
            End Get
        End Property

        Private Function DbOf(saup As String) As String
            Return If(Hanbang, WSREC.MisDir, WSREC.JinryoDir) & saup
        End Function

        Private Function Tbl(prefix As String, ymd As String) As String
            ' The table name is the prefix plus the yyyyMM of the day, always in curJr's saup
            ' database, so each caller sets curJr before using it.
            Return "`" & DbOf(curJr.Saup) & "`.`" & prefix & Strings.Left(ymd, 6) & "`"
        End Function

        Private ReadOnly Property EntrySheet As SheetView
            Get
                Return sprCb.Sheets("진료내역")
            End Get
        End Property
#End Region

        ''' <summary>The visits and orders are in the jr/jy month tables of the saup's (hanbang) database.</summary>
        Public Sub BaseSetting()
            JRTABLE = "jr"
            JYTABLE = "jy"
        End Sub

        ''' <summary>Shows the day's orders of the patient on every sheet.</summary>
        Public Sub mSearch(jr As jrRecord, kb As kibonRecord, ymd As String, Optional a As String = "", Optional b As String = "")
            ' The sheets are cleared and curJr/curYmd switched before the checks, so a visit with
            ' no chart or a bad day leaves the sheets empty.
            SpreadClear()
            curJr = jr
            curYmd = ymd
            lblPatient.Text = Trim(jr.Chart & " " & jr.Suname & " " & ymd)
            If Trim(jr.Chart) = "" OrElse Len(ymd) <> 8 Then Exit Sub
            ' Each order goes onto every sheet, so a row index means the same order on all three.
            ' The jy_auto kept in the code cell's Tag links the row to its jy row for saving and
            ' stamping.
            For Each r As DataRow In DayOrders(jr, ymd).Rows
                For Each sh As SheetView In sprCb.Sheets
                    Dim row = AddRow(sh)
                    sh.Cells(row, C_CODE).Tag = r("jy_auto")
                    sh.Cells(row, C_CODE).Text = Trim(r("jy_yscode") & "")
                    sh.Cells(row, C_NAME).Text = Trim(r("jy_myung") & "")
                    sh.Cells(row, C_ILTO).Value = r("jy_ilto")
                    sh.Cells(row, C_HAESU).Value = r("jy_haesu")
                    sh.Cells(row, C_CHONGTO).Value = r("jy_chongto")
                    sh.Cells(row, C_YONGBUP).Text = Trim(r("jy_yongbup") & "")
                    sh.Cells(row, C_DC).Value = Trim(r("jy_dc") & "") = "1"
                    ' Pick-up shows as checked when the row is already stamped, or when
                    ' AutoPickupCheck is on during the PICKUP tab; in that case every row is
                    ' ticked, ready to be stamped.
                    sh.Cells(row, C_PICKUP).Value = Trim(r("jy_pudate") & "") <> "" OrElse (AutoPickupCheck AndAlso tabTag = "PICKUP")
                    sh.Cells(row, C_ACTING).Value = Trim(r("jy_actdate") & "") <> ""
                    ' DC orders are drawn in red from the code column through the usage column.
                    If Trim(r("jy_dc") & "") = "1" Then sh.Cells(row, C_CODE, row, C_YONGBUP).ForeColor = Color.Red
                Next
            Next
            ' Only the entry sheet gets the empty trailing row for typing a new code.
            AddRow(EntrySheet)
            ActiveSheetName(SelectSheetName)
        End Sub

        ''' <summary>The orders of the visit (saup, weibgu, yuhyung, jinchal) as JrSave finds it; allVisits: of every visit of the day.</summary>
        Private Function DayOrders(jr As jrRecord, ymd As String, Optional allVisits As Boolean = False) As DataTable
            Try
                ' The visit is matched on saup, weibgu, yuhyung and jinchal, the same keys JrSave
                ' uses to find its jr row. With allVisits, these keys are dropped, so the orders
                ' of every non-DC visit of the chart that day are returned.
                Return CmdTable("SELECT jy_auto, jy_yscode, jy_myung, jy_ilto, jy_haesu, jy_chongto, jy_yongbup, jy_dc, jy_pudate, jy_actdate" &
                            " FROM " & Tbl(JYTABLE, ymd) & " JOIN " & Tbl(JRTABLE, ymd) & " ON jr_auto = jy_jrauto" &
                            " WHERE jr_chart = @chart AND jr_ymd = @ymd AND jr_dc <> '1'" &
                            If(allVisits, "", " AND jr_saup = @saup AND jr_weibgu = @weibgu AND jr_yuhyung = @yuhyung AND jr_jinchal = @jinchal") & " ORDER BY jy_dup, jy_auto",
                            "@chart", jr.Chart, "@ymd", ymd, "@saup", jr.Saup, "@weibgu", jr.Weibgu, "@yuhyung", jr.Yuhyung, "@jinchal", jr.Jinchal)
            Catch ex As MySqlException When ex.Number = 1146 ' the month's tables are made on the first save
                ' A month with no tables yet shows no orders instead of raising an error.
                Return New DataTable
            End Try
        End Function

        Private Function AddRow(sh As SheetView) As Integer
            sh.RowCount += 1
            ' Returns the index of the row just added.
            Return sh.RowCount - 1
        End Function

        ''' <summary>A code typed in the code column gets its name; the last row filled opens a new one.</summary>
        Private Sub sprCb_Change(sender As Object, e As ChangeEventArgs) Handles sprCb.Change
            Dim sh = sprCb.ActiveSheet
            ' Only edits to the code column of the entry sheet are handled; the other sheets and
            ' columns are left alone.
            If sh IsNot EntrySheet OrElse e.Column <> C_CODE Then Exit Sub
            FillRow(sh, e.Row, True)
            ' Filling the last row adds a new empty one, so the entry sheet always ends with a
            ' blank row.
            If e.Row = sh.RowCount - 1 AndAlso Trim(sh.Cells(e.Row, C_CODE).Text) <> "" Then AddRow(sh)
        End Sub

        Private Sub FillRow(sh As SheetView, row As Integer, Optional newCode As Boolean = False)
            Dim code = UCase(Trim(sh.Cells(row, C_CODE).Text))
            If code = "" Then Exit Sub
            sh.Cells(row, C_CODE).Text = code
            ' The name is looked up, in the current mode, when the code is new or the name is
            ' empty; otherwise a name already loaded is kept.
            If newCode OrElse Trim(sh.Cells(row, C_NAME).Text) = "" Then sh.Cells(row, C_NAME).Text = Global.dradeLor.modDataSeek.ysNameSeek(code, Hanbang)
            ' A zero, empty or non-numeric amount becomes 1, so a code entered alone is saved as 1
            ' × 1 × 1.
            If Val(sh.Cells(row, C_ILTO).Text) = 0 Then sh.Cells(row, C_ILTO).Value = 1
            If Val(sh.Cells(row, C_HAESU).Text) = 0 Then sh.Cells(row, C_HAESU).Value = 1
            If Val(sh.Cells(row, C_CHONGTO).Text) = 0 Then sh.Cells(row, C_CHONGTO).Value = 1
        End Sub

        ''' <summary>Ends the edit: every row with a code has its name and amounts.</summary>
        Public Sub LeaveRow(jr As jrRecord, b As Boolean, ByRef mukum As Boolean)
            ' Here mukum is always returned as False.
            mukum = False
            Dim sh = EntrySheet
            ' Refills every row without newCode, so existing names stay and only missing names or
            ' amounts are filled in.
            For r = 0 To sh.RowCount - 1
                FillRow(sh, r)
            Next
        End Sub

        ''' <summary>Writes the jr row and the jy rows of the entry sheet; True when saved.</summary>
        Public Function JrSave(durClient As HiraDur.IHIRAClient, durPres As HiraDur.IHIRAPrescription, durRltSet As HiraDur.IHIRAResultSet,
                               JR As jrRecord, dto As JrSaveDto) As Boolean
            Dim sh = EntrySheet
            ' These are the rows with a code, in sheet order; each row's position in this list
            ' plus 1 becomes jy.Dup, so empty rows in between leave no gaps in Dup.
            Dim lines = Enumerable.Range(0, sh.RowCount).Where(Function(r) Trim(sh.Cells(r, C_CODE).Text) <> "").ToList
            ' With no chart, it returns False without a message; with no saup or no order lines, a
            ' message is shown first.
            If Trim(JR.Chart) = "" Then Return False
            If Trim(JR.Saup) = "" Then
                Msg("사업장을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            If lines.Count = 0 Then
                Msg("저장할 처방이 없습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            Dim ymd As String = dto.Ymd
            JR.Ymd = ymd
            ' Dd is characters 7–8 of yyyyMMdd, the day of the month.
            JR.Dd = Mid(ymd, 7, 2)
            ' An empty dto.Jinchal keeps JR's own jinchal.
            If Trim(dto.Jinchal) <> "" Then JR.Jinchal = dto.Jinchal
            JR.Pulv = dto.Pulv
            ' curJr is set before any Tbl call, so the month tables are those of this visit's
            ' saup.
            curJr = JR
            Dim user As pelnodexVarSetup.clsVarSetup.userRecord = Main.GetUsrR()
            Dim signAuto As String = Main.GetEMRSignAuto(), docSignAuto As String = Main.GetEMRDocSignAuto()
            ' pJinchal is the user's SeBu only when the user's Bu is "06"; otherwise it is empty.
            Dim pJinchal As String = If(Trim(user.Bu) = "06", user.SeBu, "")
            Dim db As String = If(Hanbang, WSREC.MisDir, WSREC.JinryoDir)
            Dim jrTbl = JRTABLE & Strings.Left(ymd, 6), jyTbl = JYTABLE & Strings.Left(ymd, 6)

            Global.dradeLor.modDataSeek.jinryoTableCheck(False, JR.Saup, ymd, Hanbang)

            ' Finds the newest non-DC jr row of this visit on the day, using the same keys as
            ' DayOrders.
            Dim jrFind = "SELECT jr_auto FROM " & Tbl(JRTABLE, ymd) & " WHERE jr_saup = @saup AND jr_weibgu = @weibgu AND jr_chart = @chart" &
                         " AND jr_yuhyung = @yuhyung AND jr_jinchal = @jinchal AND jr_ymd = @ymd AND jr_dc <> '1' ORDER BY jr_auto DESC LIMIT 1"
            Dim found = CmdTable(jrFind, "@saup", JR.Saup, "@weibgu", JR.Weibgu, "@chart", JR.Chart, "@yuhyung", JR.Yuhyung, "@jinchal", JR.Jinchal, "@ymd", ymd)
            ' With no jr row yet, one is inserted and then read back with the same query to get
            ' its jr_auto. If the row still cannot be found, nothing else is saved and False is
            ' returned. Otherwise the newest row is updated.
            If found.Rows.Count = 0 Then
                Global.dradeLor.modDataSeek.jrTableInsert(db, JR, jrTbl, signAuto, docSignAuto)
                found = CmdTable(jrFind, "@saup", JR.Saup, "@weibgu", JR.Weibgu, "@chart", JR.Chart, "@yuhyung", JR.Yuhyung, "@jinchal", JR.Jinchal, "@ymd", ymd)
                If found.Rows.Count = 0 Then Return False
                JR.Auto = found.Rows(0)(0)
            Else
                JR.Auto = found.Rows(0)(0)
                Global.dradeLor.modDataSeek.jrTableUpdate(db, JR, jrTbl, pJinchal, signAuto, docSignAuto, user.ID, True, Hanbang)
            End If

            For Each r In lines
                Dim jy As New jyRecord With {
                    .Saup = JR.Saup, .Weibgu = JR.Weibgu, .Chart = JR.Chart, .Yuhyung = JR.Yuhyung, .Jinchal = JR.Jinchal, .Ymd = ymd,
                    .Dup = lines.IndexOf(r) + 1, .ysCode = Trim(sh.Cells(r, C_CODE).Text), .Myung = Trim(sh.Cells(r, C_NAME).Text),
                    .Ilto = Val(sh.Cells(r, C_ILTO).Text), .Haesu = Val(sh.Cells(r, C_HAESU).Text), .Chongto = Val(sh.Cells(r, C_CHONGTO).Text),
                    .Yongbup = Trim(sh.Cells(r, C_YONGBUP).Text), .Username = user.ID, .TewonYak = If(chkTewonYak.Checked, "1", ""),
                    .Bs = "0"}
                ' The Tag holds jy_auto for rows loaded by mSearch or saved earlier; new rows have
                ' no Tag, so Val gives 0 and the row is inserted.
                Dim auto = Val(sh.Cells(r, C_CODE).Tag & "")
                If auto = 0 Then
                    Global.dradeLor.modDataSeek.jyTableInsert(db, JR, jy, jyTbl, pJinchal, signAuto, docSignAuto, user.ID, 0, Hanbang)
                    ' The new row's id is taken from MySQL's LAST_INSERT_ID.
                    auto = Val(CmdTable("SELECT LAST_INSERT_ID()").Rows(0)(0) & "")
                Else
                    ' The saved values become the previous ones, so the order's change history is kept.
                    Dim prev = CmdTable("SELECT jy_ilto, jy_haesu, jy_chongto, jy_yongbup, jy_etc22 FROM " & Tbl(JYTABLE, ymd) & " WHERE jy_auto = @auto", "@auto", auto)
                    If prev.Rows.Count > 0 Then
                        jy.pIlto = Val(prev.Rows(0)(0) & "") : jy.pHaesu = Val(prev.Rows(0)(1) & "") : jy.pChongto = Val(prev.Rows(0)(2) & "")
                        jy.pYongbup = Trim(prev.Rows(0)(3) & "") : jy.OrderListStr = Trim(prev.Rows(0)(4) & "")
                    End If
                    jy.OldJyAuto = auto
                    Global.dradeLor.modDataSeek.jyTableUpdate(db, JR, jy, True, jyTbl, "sy" & Strings.Left(ymd, 6), "병동등록", pJinchal, signAuto, docSignAuto, user,
                                              True, True, False, Hanbang, dto.SaveGubun, dto.JdTabTag)
                End If
                ' DC is written for every line after the insert or update, taken from the check
                ' box: ticked gives "1", unticked gives "0", so unticking DC takes the order out
                ' of DC.
                CmdExecute("UPDATE " & Tbl(JYTABLE, ymd) & " SET jy_dc = @dc WHERE jy_auto = @auto",
                     "@dc", If(IsChecked(sh, r, C_DC), "1", "0"), "@auto", auto)
                ' Stamp fills jy_dcdate only while it is empty, so an order put in DC earlier
                ' keeps its first DC time and user.
                If IsChecked(sh, r, C_DC) Then Stamp(ymd, auto, "jy_dcdate", "jy_dcuser", user.ID)
                ' The id is stored back in the Tag, so a second save updates this row instead of
                ' inserting it again.
                sh.Cells(r, C_CODE).Tag = auto
            Next
            ' On the PICKUP tab, saving also stamps pick-up for the checked rows of the active
            ' sheet. If none are checked, PickUpSave shows its message, but JrSave still returns
            ' True.
            If UCase(Trim(dto.JdTabTag)) = "PICKUP" Then PickUpSave("")
            Return True
        End Function

        Private Shared Function IsChecked(sh As SheetView, r As Integer, c As Integer) As Boolean
            Dim v = sh.Cells(r, c).Value
            ' A cell counts as checked for Boolean True, "1" or "true" in any case; Nothing and
            ' DBNull count as unchecked.
            Return v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso (TypeOf v Is Boolean AndAlso CBool(v) OrElse v.ToString = "1" OrElse v.ToString.ToUpper = "TRUE")
        End Function

        ''' <summary>Marks the checked rows of the sheet in use as acted (jy_actdate/jy_actuser).</summary>
        Public Function ActingSave(JR As jrRecord, it As ittRecord) As Boolean
            ' JR and it are not read; whatever is checked on the active sheet gets marked.
            Return MarkChecked(C_ACTING, "jy_actdate", "jy_actuser", "Acting")
        End Function

        ''' <summary>Marks the checked rows of the sheet in use as picked up (jy_pudate/jy_puuser).</summary>
        Public Sub PickUpSave(s As String)
            MarkChecked(C_PICKUP, "jy_pudate", "jy_puuser", "Pick-up")
        End Sub

        Private Function MarkChecked(col As Integer, dateCol As String, userCol As String, what As String) As Boolean
            ' Works on whichever sheet is active; rows without a saved jy_auto are skipped.
            Dim sh = sprCb.ActiveSheet
            Dim autos = Enumerable.Range(0, sh.RowCount).Where(Function(r) Val(sh.Cells(r, C_CODE).Tag & "") > 0 AndAlso IsChecked(sh, r, col)).
                        Select(Function(r) Val(sh.Cells(r, C_CODE).Tag & "")).ToList
            If autos.Count = 0 Then
                Msg(what & " 할 처방을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            Dim user As pelnodexVarSetup.clsVarSetup.userRecord = Main.GetUsrR()
            For Each a In autos
                ' The stamps go into the month table of curYmd, the day mSearch last loaded.
                Stamp(curYmd, a, dateCol, userCol, user.ID)
            Next
            Return True
        End Function

        ''' <summary>Sets the jy row's date and user columns, where the date is still empty.</summary>
        Private Sub Stamp(ymd As String, auto As Object, dateCol As String, userCol As String, userId As String)
            ' The time comes from the database clock as yyyyMMddHHmmss. The empty-date condition
            ' means stamping an already marked row changes nothing, so the first time and user are
            ' kept.
            CmdExecute("UPDATE " & Tbl(JYTABLE, ymd) & " SET " & dateCol & " = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & userCol & " = @user" &
                 " WHERE jy_auto = @auto AND " & dateCol & " = ''", "@user", userId, "@auto", auto)
        End Sub

        ''' <summary>Deletes the day's orders: the day's jr and its jy rows are marked DC.</summary>
        Public Function IlDelete(JR As jrRecord, weibgu As String, ymd As String, b1 As Boolean, s As String, bohunGubun As String, b2 As Boolean) As Boolean
            ' Only chart and day pick the rows, so every non-DC visit of that chart on that day
            ' goes into DC. The database still comes from JR.Saup through curJr, and weibgu and
            ' the other parameters are not read.
            If Trim(JR.Chart) = "" OrElse Len(ymd) <> 8 Then Return False
            curJr = JR
            Dim user As pelnodexVarSetup.clsVarSetup.userRecord = Main.GetUsrR()
            Try
                ' The jy rows are marked before their jr rows, because the join's jr_dc <> '1'
                ' test would no longer match once the jr row is in DC.
                CmdExecute("UPDATE " & Tbl(JYTABLE, ymd) & " JOIN " & Tbl(JRTABLE, ymd) & " ON jr_auto = jy_jrauto" &
                     " SET jy_dc = '1', jy_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), jy_dcuser = @user" &
                     " WHERE jr_chart = @chart AND jr_ymd = @ymd AND jr_dc <> '1'", "@user", user.ID, "@chart", JR.Chart, "@ymd", ymd)
                CmdExecute("UPDATE " & Tbl(JRTABLE, ymd) & " SET jr_dc = '1', jr_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), jr_dcuser = @user" &
                     " WHERE jr_chart = @chart AND jr_ymd = @ymd AND jr_dc <> '1'", "@user", user.ID, "@chart", JR.Chart, "@ymd", ymd)
            Catch ex As MySqlException When ex.Number = 1146
                ' A month without tables returns False and leaves the sheets untouched.
                Return False
            End Try
            ' After deletion, only the entry sheet is left with its single empty row to type into.
            SpreadClear()
            AddRow(EntrySheet)
            Return True
        End Function

#Region "sheets"
        Public Sub SpreadClear()
            For Each sh As SheetView In sprCb.Sheets
                sh.RowCount = 0
            Next
        End Sub

        Public Sub mCancel()
            SpreadClear()
            ' With curJr reset, HistoryRecord does nothing until mSearch loads a patient again.
            curJr = New jrRecord
            curYmd = ""
            lblPatient.Text = ""
        End Sub

        Public Sub ActiveSheetName(name As String)
            ' An unknown sheet name leaves the active sheet unchanged.
            If sprCb.Sheets(name) IsNot Nothing Then sprCb.ActiveSheet = sprCb.Sheets(name)
        End Sub

        ''' <summary>Shows the named sheet for the ward list's tab (PICKUP/ACTING checks go on it).</summary>
        Public Sub SheetVisible(sheetName As String, tag As String)
            tabTag = UCase(Trim(tag))
            ' The ACTING tab always shows the Acting sheet, whatever name is passed in.
            If tabTag = "ACTING" Then sheetName = "Acting"
            SelectSheetName = sheetName
            SheetDisplay()
        End Sub

        Public Sub SheetDisplay()
            For Each sh As SheetView In sprCb.Sheets
                sh.Visible = (sh.SheetName = SelectSheetName)
            Next
            ActiveSheetName(SelectSheetName)
        End Sub

        Public Sub LastFocus(Optional a As Object = Nothing, Optional b As Boolean = False)
            Dim sh = EntrySheet
            ' An empty entry sheet gets a row first, so there is always a code cell to put the
            ' cursor on.
            If sh.RowCount = 0 Then AddRow(sh)
            sh.SetActiveCell(sh.RowCount - 1, C_CODE)
            sprCb.Focus()
        End Sub
#End Region

#Region "codes from the other screens"
        ''' <summary>Puts a code on the entry sheet (row -1: a new row at the end).</summary>
        Public Sub SprInput(dto As ComPublic.Prescription.Models.SprInputDto)
            Dim sh = EntrySheet
            Dim row = dto.row
            ' With row -1, the last row is reused if its code is empty, otherwise a row is added:
            ' with rows 0–2 and row 2 empty, the code goes into row 2; if row 2 has a code, a new
            ' row 3 is added.
            If row < 0 Then
                row = sh.RowCount - 1
                If row < 0 OrElse Trim(sh.Cells(row, C_CODE).Text) <> "" Then row = AddRow(sh)
            End If
            sh.Cells(row, C_CODE).Text = dto.ysCode
            FillRow(sh, row, True)
            ' Writing into the last row adds a new blank row, which keeps the sheet's trailing
            ' blank row.
            If row = sh.RowCount - 1 Then AddRow(sh)
        End Sub

        Public Sub CodeRecord(var As CallVariableModel)
            ' Code is read late-bound from the model's runtime type.
            SprInput(New ComPublic.Prescription.Models.SprInputDto With {.ysCode = CObj(var).Code})
        End Sub

        Public Sub YakCodeRecord(var As CallVariableModel)
            CodeRecord(var)
        End Sub

        Public Sub McRecord(var As CallVariableModel)
            CodeRecord(var)
        End Sub

        ''' <summary>Repeats the orders of a day in the history as new rows.</summary>
        Public Sub HistoryRecord(ddR As ddRecord, Optional ByRef Allcancel As Boolean = False, Optional dd As Boolean = False, Optional ByRef AllYes As Boolean = False)
            ' Needs a loaded patient (curJr from mSearch or JrSave) and a full yyyyMMdd history
            ' day.
            If Trim(curJr.Chart) = "" OrElse Len(ddR.Ymd) <> 8 Then Exit Sub
            Dim saup = curJr.Saup
            ' Tbl takes the saup from curJr, so the history day's saup is swapped in for this one
            ' query and restored right after it. allVisits gathers the orders of every visit on
            ' that day.
            curJr.Saup = ddR.Saup
            Dim past = DayOrders(curJr, ddR.Ymd, True)
            curJr.Saup = saup
            Dim sh = EntrySheet
            For Each r As DataRow In past.Rows
                ' Orders in DC are not repeated.
                If Trim(r("jy_dc") & "") = "1" Then Continue For
                SprInput(New ComPublic.Prescription.Models.SprInputDto With {.ysCode = Trim(r("jy_yscode") & "")})
                ' SprInput with row -1 always leaves a blank row after the row it filled, so the
                ' new order sits at RowCount - 2; its amounts then replace FillRow's defaults of
                ' 1.
                Dim row = sh.RowCount - 2
                sh.Cells(row, C_ILTO).Value = r("jy_ilto")
                sh.Cells(row, C_HAESU).Value = r("jy_haesu")
                sh.Cells(row, C_CHONGTO).Value = r("jy_chongto")
                sh.Cells(row, C_YONGBUP).Text = Trim(r("jy_yongbup") & "")
            Next
        End Sub
#End Region

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
            ' Asks the host to save with saveGubun 1, but only when it implements IPublicMainBy;
            ' otherwise the click does nothing.
            TryCast(Public_Main, IPublicMainBy)?.SaveRtn(1)
        End Sub

        ''' <summary>Alt+key presses go to the entry screen's HotKey (Shift 4 = Alt), where it has one (frmByEntry).</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            ' Only key presses whose modifiers are exactly Alt go to HotKey; Ctrl+Alt, other keys
            ' and hosts without a HotKey method take the normal path.
            If (keyData And Keys.Modifiers) <> Keys.Alt OrElse Main Is Nothing OrElse Main.GetType.GetMethod("HotKey") Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
            Main.HotKey(keyData And Keys.KeyCode, 4)
            ' Returning True marks the key as handled, so the control does not process it any
            ' further.
            Return True
        End Function

    End Class

End Namespace
