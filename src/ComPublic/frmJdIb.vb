' The ward patient list of the ComPublic library, in its plainest working form: the inpatients of
' the day (it with wj). Tab_Main has the list itself, the patients with orders still to pick up
' (PICKUP) and those with orders still to act on (ACTING). Choosing a row fills a JdIbRecord and calls
' Public_Main.Read_IB, or Read_Acting on the acting tab.
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Namespace Global.ComPublic

    ''' <summary>
    ''' The ward list control: mSearch fills lvList with one row per inpatient of the entry screen's
    ''' day, and each row's Tag holds its JdIbRecord. A click hands that record back to Public_Main.
    ''' PubSetting, pushed by the entry screen, widens the time window searched on the PICKUP tab.
    ''' </summary>
    Public Class frmJdIb
        Inherits UserControl
        Implements IByEntrySettingsObserver

        ''' <summary>
        ''' Each tab's Tag ("", PICKUP or ACTING) decides how mSearch filters the list and which
        ''' Public_Main method lvList_Click calls.
        ''' </summary>
        Public WithEvents Tab_Main As New DevComponents.DotNetBar.SuperTabControl With {.Dock = DockStyle.Top, .Height = 26}
        Private WithEvents lvList As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}

        ''' <summary>
        ''' When DBNAME is not empty, ChartsWithOrders uses it in place of WSREC.JinryoDir as the
        ''' database prefix, with the saup code appended to it. JRTABLE and JYTABLE are month-table
        ''' prefixes that get the yyyyMM of the day appended.
        ''' </summary>
        Public DBNAME As String = "", JITEM As String = "", JRTABLE As String = "jr", JYTABLE As String = "jy"
        Public NewBs As Boolean
        Public Property PubSetting As PublicMainSettings Implements IByEntrySettingsObserver.PubSetting

        Public Sub New()
            ' tags is indexed by the tab count before each Add, so the first tab gets "", the
            ' second PICKUP and the third ACTING; the two arrays must stay in the same order.
            Dim tags = {"", "PICKUP", "ACTING"}
            For Each t In {"재원", "Pick-up", "Acting"}
                Tab_Main.Tabs.Add(New DevComponents.DotNetBar.SuperTabItem With {.Text = t, .Tag = tags(Tab_Main.Tabs.Count)})
            Next
            Tab_Main.SelectedTabIndex = 0
            ' The column order must match the order of the subitems that mSearch builds for each
            ' row.
            For Each h In {"병실", "차트", "성명", "성별/나이", "보험", "입원일"}
                lvList.Columns.Add(h, If(h = "성명", 80, 62))
            Next
            ' The Fill list is added before the Top-docked tab strip, so the strip takes the top
            ' edge and the list fills the rest.
            Controls.Add(lvList)
            Controls.Add(Tab_Main)
        End Sub

        Public Sub Environment_Setting()
            ' A width of 0 hides the room column without removing it, so the subitem indexes stay
            ' the same.
            lvList.Columns(0).Width = If(NewBs, 62, 0)
        End Sub

        Private ReadOnly Property Ymd As String
            Get
                ' Schedule is read late-bound from the entry screen, where frmCalendar sets it;
                ' with no host attached, the list shows today.
                Return Format(If(Public_Main Is Nothing, Today, CDate(CObj(Public_Main).Schedule)), "yyyyMMdd")
            End Get
        End Property

        ''' <summary>Lists the day's inpatients of the chosen tab; the given chart is selected again.</summary>
        Public Sub mSearch(Optional chart As String = "")
            ' The day is read once, so the queries, the age and the colouring all use the same
            ' day.
            Dim day = Ymd
            Dim tag = If(Tab_Main.SelectedTab Is Nothing, "", Trim(Tab_Main.SelectedTab.Tag & ""))
            ' A patient is listed when admitted on or before the day and either not discharged
            ' (empty it_teymd) or discharged on or after it; yyyyMMdd strings compare correctly as
            ' text. The LEFT JOIN keeps inpatients with no wj row, whose name, sex and age then
            ' come out empty.
            Dim sql = "SELECT it_auto, it_saup, it_chart, it_yuhyung, it_jinchal, it_ibymd, it_teymd, it_bscode, wj_suname, wj_sex, wj_birthday" &
                      " FROM `" & WSREC.DBDir & "`.it LEFT JOIN `" & WSREC.DBDir & "`.wj ON wj_chart = it_chart" &
                      " WHERE it_ibymd <= @ymd AND (it_teymd = '' OR it_teymd >= @ymd) ORDER BY it_bscode, it_chart"
            Dim rows = CmdTable(sql, "@ymd", day)
            Dim fromYmd = day
            ' On the PICKUP tab with SearchDays above 1, the window reaches back SearchDays days,
            ' counting the day itself: on the 15th with SearchDays 3, it starts on the 13th.
            If tag = "PICKUP" AndAlso PubSetting IsNot Nothing AndAlso PubSetting.SearchDays > 1 Then
                fromYmd = Format(Date.ParseExact(day, "yyyyMMdd", Nothing).AddDays(1 - PubSetting.SearchDays), "yyyyMMdd")
                ' Only the day's month tables are queried, so the start is clipped to the 1st of
                ' that month: on the 10th with SearchDays 15, the start would fall in the previous
                ' month and becomes the 1st instead.
                If Strings.Left(fromYmd, 6) <> Strings.Left(day, 6) Then fromYmd = Strings.Left(day, 6) & "01"
            End If
            ' Caches the chart set of each saup, so ChartsWithOrders runs once per saup rather
            ' than once per patient.
            Dim pending As New Dictionary(Of String, HashSet(Of String))
            Dim states = StateFilters()
            lvList.BeginUpdate()
            lvList.Items.Clear()
            For Each r As DataRow In rows.Rows
                Dim saup = Trim(r("it_saup") & "")
                If tag <> "" Then
                    ' PICKUP keeps patients with orders in the window whose jy_pudate is still
                    ' empty. ACTING keeps those with an empty jy_actdate on the day only, since
                    ' fromYmd stays the day.
                    If Not pending.ContainsKey(saup) Then pending(saup) = ChartsWithOrders(saup, fromYmd, day, If(tag = "PICKUP", "jy_pudate", "jy_actdate"))
                    If Not pending(saup).Contains(Trim(r("it_chart") & "")) Then Continue For
                End If
                ' When state boxes are ticked, a patient stays only if at least one ticked state
                ' has the flag "1" for that chart, admission day and list day. With no boxes
                ' ticked, no state filter applies.
                If states.Count > 0 Then
                    Dim flags = Global.dradeLor.modDataSeek.GetDic_PState(Trim(r("it_chart") & ""), Trim(r("it_ibymd") & ""), day)
                    If Not states.Any(Function(k) flags.ContainsKey(k) AndAlso flags(k) = "1") Then Continue For
                End If
                ' itAuto goes through Val, so a non-numeric it_auto gives 0; ichAuto and
                ' ddTextReset keep their default values.
                Dim jd As New JdIbRecord With {
                    .Saup = saup, .Chart = Trim(r("it_chart") & ""), .Yuhyung = Trim(r("it_yuhyung") & ""), .Jinchal = Trim(r("it_jinchal") & ""),
                    .Suname = Trim(r("wj_suname") & ""), .Sex = Trim(r("wj_sex") & ""), .Nai = AgeOf(Trim(r("wj_birthday") & ""), day),
                    .Ibymd = Trim(r("it_ibymd") & ""), .Teymd = Trim(r("it_teymd") & ""), .BsCode = Trim(r("it_bscode") & ""),
                    .itAuto = Val(r("it_auto") & "")}
                Dim item As New ListViewItem({jd.BsCode, jd.Chart, jd.Suname, jd.Sex & "/" & jd.Nai, jd.Yuhyung, jd.Ibymd}) With {.Tag = jd}
                lvList.Items.Add(item)
                ' Selecting the chart the caller passes keeps the user's place after a refresh,
                ' and EnsureVisible scrolls to that row.
                If chart <> "" AndAlso jd.Chart = chart Then item.Selected = True : item.EnsureVisible()
            Next
            lvList.EndUpdate()
            ' Colouring runs after EndUpdate on the rows just listed, with one more orders query
            ' per saup.
            SetColor_BsDataExists(day)
        End Sub

        ''' <summary>The patient states ticked in the host screen's filter boxes (chk_spglist0-5 are states 1-6); none when it has no such boxes.</summary>
        Private Function StateFilters() As List(Of Integer)
            Dim r As New List(Of Integer)
            For i As Integer = 0 To 5
                ' The boxes are looked up by reflection on the host's runtime type, so a host
                ' without chk_spglist0..5 properties gives no filter; box i stands for state i+1.
                Dim p = If(Public_Main Is Nothing, Nothing, Public_Main.GetType().GetProperty("chk_spglist" & i))
                Dim chk = If(p Is Nothing, Nothing, TryCast(p.GetValue(Public_Main), CheckBox))
                If chk IsNot Nothing AndAlso chk.Checked Then r.Add(i + 1)
            Next
            Return r
        End Function

        Private Shared Function AgeOf(birthday As String, day As String) As String
            ' A birthday that is not an 8-digit number, including an empty one, gives an empty
            ' age.
            If Len(birthday) <> 8 OrElse Not IsNumeric(birthday) Then Return ""
            ' The age is the whole number of years between two yyyyMMdd numbers: thirty years less
            ' one day gives (300000 - 1) / 10000 = 29.9999, which Int turns into 29, and the next
            ' day gives 30.
            Return CStr(Int((Val(day) - Val(birthday)) / 10000))
        End Function

        ''' <summary>The charts of a saup with orders between the two days whose given date column is still empty.</summary>
        Private Function ChartsWithOrders(saup As String, fromYmd As String, toYmd As String, emptyCol As String) As HashSet(Of String)
            ' The database is DBNAME (or WSREC.JinryoDir) with the saup code appended; no hanbang
            ' database is used here.
            Dim db = "`" & If(DBNAME <> "", DBNAME, WSREC.JinryoDir) & saup & "`."
            ' Both month tables come from toYmd's month, which is why mSearch clips fromYmd into
            ' that month. An empty emptyCol drops the column test, so any non-DC order counts;
            ' SetColor_BsDataExists relies on this.
            Dim sql = "SELECT DISTINCT jr_chart FROM " & db & "`" & JRTABLE & Strings.Left(toYmd, 6) & "` JOIN " & db & "`" & JYTABLE & Strings.Left(toYmd, 6) & "` ON jy_jrauto = jr_auto" &
                      " WHERE jr_ymd BETWEEN @from AND @to AND jr_dc <> '1' AND jy_dc <> '1'" & If(emptyCol = "", "", " AND " & emptyCol & " = ''")
            Dim charts As New HashSet(Of String)
            ' Error 1146 (no such table) means the month has no tables yet, so the empty set is
            ' returned and the patient counts as having no orders.
            Try
                For Each r As DataRow In CmdTable(sql, "@from", fromYmd, "@to", toYmd).Rows
                    charts.Add(Trim(r(0) & ""))
                Next
            Catch ex As MySqlException When ex.Number = 1146 ' no orders that month yet
            End Try
            Return charts
        End Function

        ''' <summary>Patients who have orders on the day are shown in blue.</summary>
        Public Sub SetColor_BsDataExists(ymd As String)
            ' A day that is not 8 characters long leaves the colours as they are.
            If Len(ymd) <> 8 Then Exit Sub
            Dim withOrders As New Dictionary(Of String, HashSet(Of String))
            For Each item As ListViewItem In lvList.Items
                Dim jd As JdIbRecord = item.Tag
                ' Uses the same per-saup cache as mSearch, with the window being the single given
                ' day.
                If Not withOrders.ContainsKey(jd.Saup) Then withOrders(jd.Saup) = ChartsWithOrders(jd.Saup, ymd, ymd, "")
                item.ForeColor = If(withOrders(jd.Saup).Contains(jd.Chart), Color.Blue, SystemColors.WindowText)
            Next
        End Sub

        Private Sub lvList_Click(sender As Object, e As EventArgs) Handles lvList.Click
            ' With nothing selected or no host attached, a click does nothing.
            If lvList.SelectedItems.Count = 0 OrElse Public_Main Is Nothing Then Exit Sub
            Dim jd As JdIbRecord = lvList.SelectedItems(0).Tag
            If Trim(Tab_Main.SelectedTab.Tag & "") = "ACTING" Then
                Public_Main.Read_Acting(jd)
            Else
                Public_Main.Read_IB(jd)
            End If
        End Sub

        Private Sub Tab_Main_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles Tab_Main.SelectedTabChanged
            If Public_Main Is Nothing Then Exit Sub
            ' The old tab's tag is captured before mSearch rebuilds the list, so the host learns
            ' which tab was left.
            Dim prev = If(e.OldValue Is Nothing, "", Trim(e.OldValue.Tag & ""))
            mSearch()
            ' The EMR entry screen switches its sheets with the list's tab.
            If Public_Main IsNot Nothing AndAlso Public_Main.GetType.GetMethod("ListTabSelectedEvent") IsNot Nothing Then
                ' The call is late-bound and is made only when the host's runtime type has a
                ' ListTabSelectedEvent method.
                CObj(Public_Main).ListTabSelectedEvent(prev)
            End If
        End Sub

    End Class

End Namespace
