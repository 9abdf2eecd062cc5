' Classes of the maker's shared library pelnodexModCommon that the module's files call: the kept settings,
' the tab order of the entry screens, patient and form lookups, and the small helpers of the save path.
Imports System.Text.RegularExpressions
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexVarSetup.clsVarSetup

Namespace Global.pelnodexModCommon

    ''' <summary>The icon of Msg (a MessageBoxIcon is taken as well).</summary>
    Public Enum MsgIcon
        None = 0
        Information = 1
        Question = 2
        Exclamation = 3
        Critical = 4
    End Enum

    ''' <summary>Tables known to exist, so each is looked up in information_schema once.</summary>
    Public Class TableManagement
        Public Shared ReadOnly Property Instance As New TableManagement
        Private ReadOnly _known As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Function Exists(db As String, tbl As String) As Boolean
            If _known.Contains(db & "." & tbl) Then Return True
            If modCommon.CmdScalar("SELECT COUNT(*) FROM information_schema.TABLES WHERE TABLE_SCHEMA = @db AND TABLE_NAME = @tbl", "@db", db, "@tbl", tbl) = "0" Then Return False
            Add(db, tbl)
            Return True
        End Function

        Friend Sub Add(db As String, tbl As String)
            _known.Add(db & "." & tbl)
        End Sub
    End Class

    ''' <summary>On/off options of the ward screens, kept per computer in the client setup (gubun SettingsBool).</summary>
    Public Class SettingsBool
        Private Shared Function GetValue(name As String) As Boolean
            Return modCommon.clientSetupRead("SettingsBool", name) = "1"
        End Function
        Private Shared Sub SetValue(name As String, value As Boolean)
            modCommon.clientSetupSave("SettingsBool", name, If(value, "1", "0"))
        End Sub

        Public Shared Property 병동_추가처방당일만표시 As Boolean
            Get
                Return GetValue("병동_추가처방당일만표시")
            End Get
            Set(value As Boolean)
                SetValue("병동_추가처방당일만표시", value)
            End Set
        End Property
        Public Shared Property 신병동_픽업리스트기간조회 As Boolean
            Get
                Return GetValue("신병동_픽업리스트기간조회")
            End Get
            Set(value As Boolean)
                SetValue("신병동_픽업리스트기간조회", value)
            End Set
        End Property
        Public Shared Property 신병동_전체내역월말조회 As Boolean
            Get
                Return GetValue("신병동_전체내역월말조회")
            End Get
            Set(value As Boolean)
                SetValue("신병동_전체내역월말조회", value)
            End Set
        End Property
        Public Shared Property 병동_액팅에서퇴원약보이기 As Boolean
            Get
                Return GetValue("병동_액팅에서퇴원약보이기")
            End Get
            Set(value As Boolean)
                SetValue("병동_액팅에서퇴원약보이기", value)
            End Set
        End Property
        Public Shared Property 병동_수진자명초기화 As Boolean
            Get
                Return GetValue("병동_수진자명초기화")
            End Get
            Set(value As Boolean)
                SetValue("병동_수진자명초기화", value)
            End Set
        End Property
        Public Shared Property 병동_새창당력일자적용 As Boolean
            Get
                Return GetValue("병동_새창당력일자적용")
            End Get
            Set(value As Boolean)
                SetValue("병동_새창당력일자적용", value)
            End Set
        End Property
    End Class

    ''' <summary>Number options of the ward screens, kept like SettingsBool (gubun SettingsInt).</summary>
    Public Class SettingsInt
        ''' <summary>The days the ward lists look back; 7 until set.</summary>
        Public Shared Property 신병동_조회일수 As Integer
            Get
                Dim v As String = modCommon.clientSetupRead("SettingsInt", "신병동_조회일수")
                Return If(IsNumeric(v), CInt(v), 7)
            End Get
            Set(value As Integer)
                modCommon.clientSetupSave("SettingsInt", "신병동_조회일수", CStr(value))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Keeps the order and the hidden state of the tabs of an entry screen's main tab control. The user
    ''' moves or hides a tab from the menu of a right click on the tab strip; the fixed tabs stay first and
    ''' shown. GetSaveString/Load give and take the state as "name:1|name:0|..." in tab order.
    ''' </summary>
    Public Class TabMoving
        Public Delegate Sub DelegateTabVisibleFunction()

        Private ReadOnly _form As Form
        Private ReadOnly _tab As Object
        Private ReadOnly _fixed As List(Of Object)
        Private ReadOnly _visibleFunction As DelegateTabVisibleFunction
        Private ReadOnly _hidden As New HashSet(Of String)

        ''' <summary>True while the tabs are being moved, so the screen's tab-change handlers can skip their work.</summary>
        Public Property IsWorking As Boolean

        Public Sub New(form As Form, tabControl As Object, fixedTabs As Object(), visibleFunction As DelegateTabVisibleFunction)
            _form = form
            _tab = tabControl
            _fixed = New List(Of Object)(If(fixedTabs, New Object() {}))
            _visibleFunction = visibleFunction
            AddHandler DirectCast(tabControl, Control).MouseUp, AddressOf Tab_MouseUp
        End Sub

        Private Function Items() As List(Of Object)
            Dim list As New List(Of Object)
            For Each t In _tab.Tabs
                list.Add(t)
            Next
            Return list
        End Function

        Public Function GetSaveString() As String
            Return Join(Items().Select(Function(t) t.Name & ":" & If(_hidden.Contains(t.Name), "0", "1")).ToArray(), "|")
        End Function

        ''' <summary>Puts the tabs in the saved order and hides the saved hidden ones; tabs the string does not name keep their place after them.</summary>
        Public Sub Load(data As String)
            If Trim(data & "") = "" Then Return
            IsWorking = True
            Try
                _hidden.Clear()
                Dim pos As Integer = _fixed.Count
                For Each part In data.Split("|"c)
                    Dim p() As String = part.Split(":"c)
                    Dim item = Items().FirstOrDefault(Function(t) t.Name = p(0))
                    If item Is Nothing OrElse _fixed.Contains(item) Then Continue For
                    If p.Length > 1 AndAlso p(1) = "0" Then _hidden.Add(p(0))
                    MoveTo(item, pos)
                    pos += 1
                Next
            Finally
                IsWorking = False
            End Try
        End Sub

        ''' <summary>Hides the tabs the user hid; called after the screen has set the tabs its settings show.</summary>
        Public Sub Hide_Tab()
            For Each t In Items()
                If _hidden.Contains(t.Name) Then t.Visible = False
            Next
        End Sub

        Private Sub MoveTo(item As Object, index As Integer)
            Dim selected = _tab.SelectedTab
            _tab.Tabs.Remove(item)
            _tab.Tabs.Insert(Math.Min(index, _tab.Tabs.Count), item)
            If selected IsNot Nothing Then _tab.SelectedTab = selected
        End Sub

        Private Sub Tab_MouseUp(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Return
            Dim current = _tab.SelectedTab
            Dim menu As New ContextMenuStrip
            Dim movable As Boolean = current IsNot Nothing AndAlso Not _fixed.Contains(current)
            Dim idx As Integer = Items().IndexOf(current)
            menu.Items.Add("◀ 왼쪽으로", Nothing, Sub() Move(current, idx - 1)).Enabled = movable AndAlso idx > _fixed.Count
            menu.Items.Add("오른쪽으로 ▶", Nothing, Sub() Move(current, idx + 1)).Enabled = movable AndAlso idx < Items().Count - 1
            menu.Items.Add(New ToolStripSeparator)
            For Each t In Items().Where(Function(x) Not _fixed.Contains(x))
                Dim tabItem = t
                Dim mi As New ToolStripMenuItem(CStr(tabItem.Text)) With {.Checked = Not _hidden.Contains(tabItem.Name), .CheckOnClick = True}
                AddHandler mi.Click, Sub() ShowTab(tabItem, mi.Checked)
                menu.Items.Add(mi)
            Next
            menu.Show(DirectCast(_tab, Control), e.Location)
        End Sub

        Private Sub Move(item As Object, index As Integer)
            IsWorking = True
            Try
                MoveTo(item, index)
            Finally
                IsWorking = False
            End Try
        End Sub

        ''' <summary>Shows or hides a tab at the user's choice; a shown tab is then put to the screen's own rules, which end in Hide_Tab.</summary>
        Private Sub ShowTab(item As Object, show As Boolean)
            If show Then
                _hidden.Remove(item.Name)
                item.Visible = True
                If _visibleFunction IsNot Nothing Then _visibleFunction.Invoke()
            Else
                _hidden.Add(item.Name)
            End If
            Hide_Tab()
        End Sub

    End Class

    ''' <summary>The closing state of a patient's treatment days (pstatus): under review or billing closed.</summary>
    Public Class PStatusData
        ''' <summary>"" when the day may be changed; otherwise a two-character code followed by the message.</summary>
        Public Shared Function GetCheckMsg(usr As userRecord, saup As String, chart As String, weibgu As String, ymd As String, ibymd As String) As String
            Dim st As String = modCommon.CmdScalar("SELECT pst_status FROM " & modCommon.WSREC.DBDir & ".pstatus WHERE pst_saup = @saup AND pst_chart = @chart AND pst_symd <= @ymd AND pst_eymd >= @ymd ORDER BY pst_symd DESC LIMIT 1",
                                                   "@saup", saup, "@chart", chart, "@ymd", ymd)
            Dim day As String = modCommon.sFormat(ymd, "0000년 00월 00일")
            Select Case st
                Case "1" : Return "01" & "차트번호 " & chart & "번의 " & day & " 진료는 심사중입니다." & vbCrLf & "처방을 변경할 수 없습니다.!!"
                Case "2" : Return "02" & "차트번호 " & chart & "번의 " & day & " 진료는 수납마감 되었습니다." & vbCrLf & "처방을 변경할 수 없습니다.!!"
                Case Else : Return ""
            End Select
        End Function
    End Class

    Public Class clsCommon
        ''' <summary>"Y" when ymd is a Sunday or a public holiday of the solar calendar, else "N".</summary>
        Public Shared Function GonghyuCheck(ymd As String) As String
            Dim d As Date
            If Not Date.TryParseExact(Trim(ymd & ""), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, d) Then Return "N"
            If d.DayOfWeek = DayOfWeek.Sunday Then Return "Y"
            Return If({"0101", "0301", "0505", "0606", "0815", "1003", "1009", "1225"}.Contains(d.ToString("MMdd")), "Y", "N")
        End Function

        ''' <summary>The patient's particulars shown as the chart label's tool tip.</summary>
        Public Shared Function GetChartInfoString(wj As wjtRecord, jr As jrRecord, schedule As Date, address As String) As String
            Return "성명 : " & wj.Suname & " (" & jr.Chart & ")" & vbCrLf &
                   "생년월일 : " & modCommon.sFormat(wj.BirthDay, "0000-00-00") & vbCrLf &
                   "전화 : " & wj.Tel & vbCrLf &
                   "주소 : " & address & vbCrLf &
                   "종별 : " & wj.Jongbl & "  증번호 : " & wj.Jungno & "  피보험자 : " & wj.Piboname & vbCrLf &
                   "최초내원 : " & modCommon.sFormat(wj.Fymd, "0000-00-00") & "  조회일 : " & Format(schedule, "yyyy-MM-dd")
        End Function
    End Class

    ' Nested in modCommon, so it is found both where the files import pelnodexModCommon and where they
    ' import only pelnodexModCommon.modCommon.
    Partial Public Module modCommon

        ''' <summary>The chart-load steps of the EMR ward entry and the lookups it leaves to the library.</summary>
        Public Class Methods
            Private Shared ReadOnly _loaded As New Dictionary(Of Form, String)

            ''' <summary>Logs the user's access to the loaded chart (loginacclog) once per chart and screen.</summary>
            Public Shared Sub FirstChartLoadByEntry(frm As Form, usr As userRecord, jr As jrRecord, program As String, signAuto As String)
                If Trim(jr.Chart) = "" Then Return
                Dim last As String = Nothing
                If _loaded.TryGetValue(frm, last) AndAlso last = jr.Chart Then Return
                _loaded(frm) = jr.Chart
                modCommon.CmdExecute("INSERT INTO " & modCommon.WSREC.DBDir & ".loginacclog (lal_date, lal_user, lal_name, lal_computer, lal_computerip, lal_program, lal_kind, lal_kindname, lal_chart, lal_suname, lal_sex) " &
                                     "VALUES (DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'), @user, @name, @com, @ip, @prog, '3', '환자조회', @chart, @suname, @sex)",
                                     "@user", usr.ID, "@name", usr.Name, "@com", modCommon.COMNAME, "@ip", modCommon.COMIP, "@prog", program,
                                     "@chart", jr.Chart, "@suname", jr.Suname, "@sex", jr.Sex)
            End Sub

            ''' <summary>As FirstChartLoadByEntry, logging again even when the chart is the one loaded before.</summary>
            Public Shared Sub FirstChartLoadByEntryReset(frm As Form, usr As userRecord, jr As jrRecord, program As String, signAuto As String)
                _loaded.Remove(frm)
                FirstChartLoadByEntry(frm, usr, jr, program, signAuto)
            End Sub

            ''' <summary>Tells the user when the inpatient's stay has a discharge date set on or after ymd.</summary>
            Public Shared Sub 퇴원예정환자체크(ymd As String, chart As String, weibgu As String, ibymd As String)
                If Trim(weibgu) <> "1" OrElse Trim(chart) = "" Then Return
                Dim teymd As String = modCommon.CmdScalar("SELECT it_teymd FROM " & modCommon.WSREC.DBDir & ".it WHERE it_chart = @chart AND it_ibymd = @ibymd", "@chart", chart, "@ibymd", ibymd)
                If teymd <> "" AndAlso teymd >= Trim(ymd) Then
                    modCommon.Msg("퇴원예정 환자입니다.!!" & vbCrLf & vbCrLf & "퇴원예정일 : " & modCommon.sFormat(teymd, "0000년 00월 00일"), MessageBoxButtons.OK, MsgIcon.Information, "")
                End If
            End Sub

            ''' <summary>The department (doctor_kwamok) of doctor jinchal on ymd.</summary>
            Public Shared Function GetBuBcode(jinchal As String, ymd As String) As String
                Return modCommon.CmdScalar("SELECT doctor_kwamok FROM " & modCommon.WSREC.DBDir & ".doctor WHERE doctor_code = @code AND doctor_ymd <= @ymd ORDER BY doctor_ymd DESC LIMIT 1",
                                           "@code", jinchal, "@ymd", ymd)
            End Function

            ''' <summary>Reads the day's reference notes of the visit (jc table jcTable of db) into sections.</summary>
            Public Shared Sub JcStructRead(ByRef sections() As jcRecord, jr As jrRecord, db As String, jcTable As String, frmChamgo As Object, frmPrescription As Object,
                                           txtJoje As Object, txtFirstCC As Object, Optional isSelfLoaded As Boolean = False)
                Dim dt = modCommon.CmdTable("SELECT * FROM " & db & jr.Saup & "." & jcTable & " WHERE jc_saup = @saup AND jc_weibgu = @weibgu AND jc_chart = @chart AND jc_yuhyung = @yuhyung AND jc_ymd = @ymd",
                                            "@saup", jr.Saup, "@weibgu", jr.Weibgu, "@chart", jr.Chart, "@yuhyung", jr.Yuhyung, "@ymd", jr.Ymd)
                ReDim sections(Math.Max(dt.Rows.Count - 1, 0))
                For i As Integer = 0 To dt.Rows.Count - 1
                    sections(i).Auto = Val(dt.Rows(i)("jc_auto") & "")
                    sections(i).Chamgo = Trim(dt.Rows(i)("jc_chamgo") & "")
                Next
            End Sub
        End Class

    End Module

    ''' <summary>The scores of the common assessment forms (fixedform: a row per chart, item and day).</summary>
    Public Class clsFixedForm
        Public Shared Function GetDatatable_FixedForm(ymd As String, charts As String()) As DataTable
            Dim names = charts.Select(Function(c, i) "@c" & i).ToArray()
            Dim args As New List(Of Object) From {"@ymd", ymd}
            For i As Integer = 0 To charts.Length - 1
                args.Add(names(i)) : args.Add(charts(i))
            Next
            Return modCommon.CmdTable("SELECT ff_chart, ff_item, ff_ymd, ff_score, ff_grade FROM " & modCommon.WSREC.DBDir & ".fixedform WHERE ff_ymd <= @ymd AND ff_chart IN (" &
                                      Join(names, ", ") & ") ORDER BY ff_ymd DESC", args.ToArray())
        End Function

        ''' <summary>
        ''' The latest score of item for the chart during the stay (from the first admission day fibymd, or
        ''' ibymd): score, grade (고/중/저) and its colour, and the day in evalYmd. False when there is none.
        ''' </summary>
        Public Shared Function GetData_FixedForm(dt As DataTable, item As String, chart As String, ymd As String, ibymd As String, ByRef fc As Color,
                                                 ByRef evalYmd As Object, ByRef evalUser As Object, ByRef score As Integer, ByRef grade As String,
                                                 Optional fibymd As String = "") As Boolean
            Dim since As String = If(Trim(fibymd) <> "", fibymd, ibymd)
            Dim row = dt.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r("ff_chart") & "" = chart AndAlso r("ff_item") & "" = item AndAlso r("ff_ymd") & "" >= since)
            If row Is Nothing Then Return False
            score = Val(row("ff_score") & "")
            grade = Trim(row("ff_grade") & "")
            evalYmd = Trim(row("ff_ymd") & "")
            fc = If(grade = "고", Color.Red, If(grade = "중", Color.DarkOrange, Color.Black))
            Return True
        End Function
    End Class

    ''' <summary>The ward memo rows (sjc, hsjc for hanbang).</summary>
    Public Class SjcData
        ''' <summary>The first sjc row matching where ("AND ..."), columns mapped without their sjc_ prefix; an empty row when none.</summary>
        Public Shared Function GetModel(columns As String, where As String, hanbang As Boolean) As pelnodexModels.PojcSjc
            Dim dt = modCommon.My_SELECT(modCommon.myCon, "SELECT " & columns & " FROM " & If(hanbang, "hsjc", "sjc") & " WHERE 1 = 1 " & where & " LIMIT 1", modCommon.WSREC.DBDir)
            If dt.Rows.Count = 0 Then Return New pelnodexModels.PojcSjc
            Return modCommon.DpMap(Of pelnodexModels.PojcSjc)(dt.Rows(0))
        End Function
    End Class

    ''' <summary>Rows of a monthly jy table.</summary>
    Public Class JyData
        ''' <summary>SELECT columns FROM db.jyTable WHERE 1 = 1 followed by where ("AND ... ORDER BY ..."), columns mapped without their jy_ prefix.</summary>
        Public Shared Function GetList(db As String, jyTable As String, columns As String, where As String) As List(Of pelnodexModels.Jinryo.Jy)
            Dim dt = modCommon.My_SELECT(modCommon.myCon, "SELECT " & columns & " FROM " & jyTable & " WHERE 1 = 1 " & where, db)
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) modCommon.DpMap(Of pelnodexModels.Jinryo.Jy)(r)).ToList()
        End Function
    End Class

    ''' <summary>The wards and stations (bsbase).</summary>
    Public Class BsBaseData
        ''' <summary>True when ward belongs to the user's station jinchal (or is the station itself).</summary>
        Public Shared Function IsMyWard(jinchal As String, ward As String) As Boolean
            If Trim(jinchal) = Trim(ward) Then Return True
            Return modCommon.CmdScalar("SELECT COUNT(*) FROM " & modCommon.WSREC.DBDir & ".bsbase WHERE bsb_station = @station AND bsb_ward = @ward",
                                       "@station", jinchal, "@ward", ward) <> "0"
        End Function
    End Class

    ''' <summary>Base settings kept a row at a time (baselist: bl_gubun, bl_code, bl_name, bl_value).</summary>
    Public Class clsBaseList
        Public Shared Function Exists(gubun As String, code As String) As Boolean
            Return modCommon.CmdScalar("SELECT COUNT(*) FROM " & modCommon.WSREC.DBDir & ".baselist WHERE bl_gubun = @gubun AND bl_code = @code",
                                       "@gubun", gubun, "@code", code) <> "0"
        End Function

        ''' <summary>Writes the setting, replacing a row of the same gubun and code; throws when it cannot.</summary>
        Public Shared Sub Replace(gubun As String, code As String, name As String, value As String)
            Using c = modCommon.Cmd("REPLACE INTO " & modCommon.WSREC.DBDir & ".baselist (bl_gubun, bl_code, bl_name, bl_value) VALUES (@gubun, @code, @name, @value)",
                                    "@gubun", gubun, "@code", code, "@name", name, "@value", value)
                c.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    ''' <summary>Admissions (it).</summary>
    Public Class clsIt
        Public Structure Itch
            Public ibYmd, teYmd, yuhyung, jinchal, bsCode, gubun As String
        End Structure

        ''' <summary>The admission of chart in progress on ymd (gubun "*": any kind); empty fields when there is none.</summary>
        Public Shared Function GetIbwonData(chart As String, ymd As String, gubun As String) As Itch
            Dim r As New Itch
            Dim dt = modCommon.CmdTable("SELECT it_ibymd, it_teymd, it_yuhyung, it_jinchal, it_bscode, it_gubun FROM " & modCommon.WSREC.DBDir & ".it " &
                                        "WHERE it_chart = @chart AND it_ibymd <= @ymd AND (it_teymd = '' OR it_teymd >= @ymd) AND (@gubun = '*' OR it_gubun = @gubun) " &
                                        "ORDER BY it_ibymd DESC LIMIT 1", "@chart", chart, "@ymd", ymd, "@gubun", gubun)
            If dt.Rows.Count = 0 Then Return r
            With dt.Rows(0)
                r.ibYmd = Trim(.Item("it_ibymd") & "") : r.teYmd = Trim(.Item("it_teymd") & "")
                r.yuhyung = Trim(.Item("it_yuhyung") & "") : r.jinchal = Trim(.Item("it_jinchal") & "")
                r.bsCode = Trim(.Item("it_bscode") & "") : r.gubun = Trim(.Item("it_gubun") & "")
            End With
            Return r
        End Function
    End Class

    ''' <summary>
    ''' A message to the computers of a ward and of a support department (the maker's messenger). The
    ''' computers are those whose client setup (gubun 0002, code "ward" or "jiwon") names the ward or
    ''' department; SendMessage leaves a row per computer in memessage for their messenger to show.
    ''' </summary>
    Public Class MeMessageManager
        Private ReadOnly _ymd, _text As String
        Private ReadOnly _computers As New List(Of String)

        Public Sub New(ymd As String, text As String)
            _ymd = ymd
            _text = text
        End Sub

        Public Sub AddComputerNamesOfWard(ward As String)
            AddComputers("ward", ward)
        End Sub

        Public Sub AddComputerNamesOfJiwon(bCode As String)
            AddComputers("jiwon", bCode)
        End Sub

        Private Sub AddComputers(code As String, value As String)
            Dim dt = modCommon.CmdTable("SELECT cs_computer FROM " & modCommon.WSREC.DBDir & ".clientsetup WHERE cs_gubun = '0002' AND cs_code = @code AND cs_value = @value",
                                        "@code", code, "@value", value)
            For Each r As DataRow In dt.Rows
                If Not _computers.Contains(r(0) & "") Then _computers.Add(r(0) & "")
            Next
        End Sub

        Public Sub SendMessage()
            For Each com In _computers
                modCommon.CmdExecute("INSERT INTO " & modCommon.WSREC.DBDir & ".memessage (mm_ymd, mm_computer, mm_sender, mm_text, mm_date) VALUES (@ymd, @com, @sender, @text, DATE_FORMAT(NOW(), '%Y%m%d%H%i%s'))",
                                     "@ymd", _ymd, "@com", com, "@sender", modCommon.COMNAME, "@text", _text)
            Next
        End Sub
    End Class

    ''' <summary>A function giving a result, for a value worked out when it is needed.</summary>
    Public Delegate Function ResultFunc(Of T)() As T

    ''' <summary>The history label (sy_gubun) of a save kind.</summary>
    Public Class LabelSelector
        Public Property Kind As Integer

        Public Function GetKindLabel() As String
            Select Case Kind
                Case 1 : Return "저장"
                Case 2 : Return "재저장"
                Case 3 : Return "삭제"
                Case Else : Return "수정"
            End Select
        End Function
    End Class

    ''' <summary>Grants on the database objects the module creates.</summary>
    Public Class CsGrant
        ''' <summary>GRANT privilege ON db.obj TO user (created with the password when missing).</summary>
        Public Shared Sub SetGrant(privilege As String, db As String, obj As String, user As String, password As String)
            Using c = modCommon.Cmd("CREATE USER IF NOT EXISTS @user IDENTIFIED BY @pwd", "@user", user, "@pwd", password)
                Try
                    c.ExecuteNonQuery()
                    modCommon.My_EXECUTE(modCommon.myCon, "GRANT " & Regex.Replace(privilege, "[^A-Za-z ,]", "") & " ON `" & db & "`.`" & obj & "` TO '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(user) & "'")
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    Console.Error.WriteLine("GRANT: " & ex.Message)
                End Try
            End Using
        End Sub
    End Class

    Public Class ControlEvent
        ''' <summary>Gives a text box the menu of a right click: cut, copy, paste, select all, and bold and colour for rich text.</summary>
        Public Shared Sub TextBoxMouseRightClick_BaseEvent(box As TextBoxBase)
            Dim menu As New ContextMenuStrip
            menu.Items.Add("잘라내기", Nothing, Sub() box.Cut())
            menu.Items.Add("복사", Nothing, Sub() box.Copy())
            menu.Items.Add("붙여넣기", Nothing, Sub() box.Paste())
            menu.Items.Add("모두 선택", Nothing, Sub() box.SelectAll())
            Dim rich = TryCast(box, RichTextBox)
            If rich IsNot Nothing Then
                menu.Items.Add(New ToolStripSeparator)
                menu.Items.Add("굵게", Nothing, Sub() rich.SelectionFont = New Font(rich.SelectionFont, rich.SelectionFont.Style Xor FontStyle.Bold))
                menu.Items.Add("빨간색", Nothing, Sub() rich.SelectionColor = Color.Red)
                menu.Items.Add("파란색", Nothing, Sub() rich.SelectionColor = Color.Blue)
                menu.Items.Add("검은색", Nothing, Sub() rich.SelectionColor = Color.Black)
            End If
            box.ContextMenuStrip = menu
        End Sub
    End Class

End Namespace
