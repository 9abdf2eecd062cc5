' Deletes a patient's receipt records over a date range and checks whether that deletion may go
' ahead, for a partial piece of the entry form. It also loads a patient into the form and picks
' the first-visit/revisit and time-of-day category in com_Chojae. Before calling snDelete, a
' caller uses SunapAuthCheck and JiwonAllExist as guards, and the two return opposite senses.
' snDelete walks the receipt rows and calls misuDelete, which calls misuSunapCheck, so dependent
' misu rows go before their parent, and then removes the receipt's tongjang and st rows. Every
' query is built as text, with each string value passed through EscapeSqlValue, and runs on the
' shared myCon connection against WSREC.DBDir.
Imports ComPublic.PublicVar

Imports pelnodexControls

Imports ComPublic

Imports pelnodexCalculateStructure.clsCalculateStructure

Imports pelnodexModCommon.modCommon

Imports pelnodexModCommon.modPublic

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IPublicMain, IPublicMainBy, IByEntry

#Region "개체변수 및 전역변수 선언 "

#End Region

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal. Appending "" turns Nothing into an empty
    ''' string, each backslash is doubled and each single quote is doubled, so O'Brien becomes
    ''' O''Brien.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As String) As String

        Return Replace(Replace(value & "", "\", "\\"), "'", "''")

    End Function

    ''' <summary>
    ''' Deletes every receipt that matches the patient keys and falls in the Symd..Eymd range on
    ''' sn_jymd, together with its unpaid (misu), tongjang and st detail rows. Run SunapAuthCheck
    ''' and JiwonAllExist first, because this routine itself checks for neither card/cash approvals
    ''' nor processed treatment rows.
    ''' </summary>
    Public Sub snDelete(Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String,
                         ByVal Jinchal As String, ByVal Symd As String, ByVal Eymd As String)

        Dim dt As New DataTable
        Dim Sql As String

        Dim eAuto As Double

        Dim sTongDel As String = ""
        Dim stSnName As String = ""
        Dim snName As String = ""

        ' The table names come from the first four characters of Symd, so Symd "20240315" gives
        ' sn2024 and st2024. Only the start year's tables are searched, even when Eymd falls in a
        ' later year.
        snName = "sn" & Mid(Symd, 1, 4)
        stSnName = "st" & Mid(Symd, 1, 4)

        '// 1. 자료Read

        Sql = ""
        Sql = Sql & vbLf & "SELECT sn_auto, sn_tongyn, sn_sunapgu"
        Sql = Sql & vbLf & "FROM " & snName & " "
        Sql = Sql & vbLf & "WHERE sn_saup = '" & EscapeSqlValue(Saup) & "' "
        Sql = Sql & vbLf & "  AND sn_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
        Sql = Sql & vbLf & "  AND sn_chart = '" & EscapeSqlValue(Chart) & "' "
        Sql = Sql & vbLf & "  AND sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
        Sql = Sql & vbLf & "  AND sn_jinchal = '" & EscapeSqlValue(Jinchal) & "' "
        Sql = Sql & vbLf & "  AND sn_jymd >= '" & EscapeSqlValue(Symd) & "' "
        Sql = Sql & vbLf & "  AND sn_jymd <= '" & EscapeSqlValue(Eymd) & "' "
        ' The sn_auto value of each row keys the deletes in misu, tongjang and the st table.
        dt = My_SELECT(myCon, Sql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            For i1 As Integer = 0 To dt.Rows.Count - 1

                eAuto = dt.Rows(i1).Item("sn_auto")
                sTongDel = Trim(dt.Rows(i1).Item("sn_tongyn") & "")
                Dim sSunapgu As String = Trim(Trim(dt.Rows(i1).Item("sn_sunapgu") & ""))

                ' Receipts whose sn_sunapgu is "5" skip the misu cleanup. Every other code goes
                ' through misuDelete before its sn row is removed.
                If sSunapgu <> "5" Then

                    ' A False result ends the whole routine at once, so the rows not yet visited,
                    ' and this row's own sn, tongjang and st rows, stay in place.
                    If Not misuDelete(Chart, eAuto) Then

                        dt = Nothing
                        Exit Sub

                    End If

                End If

                '//sn접수
                Sql = ""
                Sql = Sql & vbLf & "DELETE FROM " & snName & " "
                Sql = Sql & vbLf & "WHERE sn_auto = " & eAuto & " "
                Sql = Sql & vbLf & "  AND sn_chart = '" & EscapeSqlValue(Chart) & "' "
                ' A receipt with sn_sunapgu "6" survives this delete, yet its st rows below are
                ' still removed, because that delete filters only on st_snauto.
                Sql = Sql & vbLf & "  AND sn_sunapgu <> '6' "

                My_EXECUTE(myCon, Sql, WSREC.DBDir)
                '//tongjang
                If UCase(sTongDel) = "Y" Then

                    Sql = ""
                    Sql = Sql & vbLf & "DELETE FROM tongjang "
                    Sql = Sql & vbLf & "WHERE tj_ymd >= '" & EscapeSqlValue(Symd) & "' "
                    Sql = Sql & vbLf & "  AND tj_ymd <= '" & EscapeSqlValue(Eymd) & "' "
                    Sql = Sql & vbLf & "  AND tj_snauto = " & eAuto & " "
                    Sql = Sql & vbLf & "  AND tj_chart = '" & EscapeSqlValue(Chart) & "' "

                    My_EXECUTE(myCon, Sql, WSREC.DBDir)

                End If

                '///sn자료
                Sql = ""
                Sql = Sql & vbLf & "DELETE FROM " & stSnName & " "
                Sql = Sql & vbLf & "WHERE st_snauto = " & eAuto & " "

                My_EXECUTE(myCon, Sql, WSREC.DBDir)

            Next i1

        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Removes the base misu row (ms_gubun "0") tied to receipt osnAuto for this chart. Before that
    ''' it calls misuSunapCheck to clear the payment rows that point back to it. The result starts
    ''' as True and nothing shown changes it.
    ''' </summary>
    Private Function misuDelete(ByVal Chart As String, ByVal osnAuto As Double) As Boolean

        Dim dt As New DataTable

        misuDelete = True

        Dim Sql As String

        Sql = ""
        Sql = Sql & vbLf & "SELECT ms_snauto "
        Sql = Sql & vbLf & "FROM misu  "
        Sql = Sql & vbLf & "WHERE ms_snauto = " & osnAuto & " "
        Sql = Sql & vbLf & "AND ms_chart = '" & EscapeSqlValue(Chart) & "' "
        Sql = Sql & vbLf & "AND ms_gubun = '0' "

        dt = My_SELECT(myCon, Sql, WSREC.DBDir)

        ' Nothing is done when the receipt has no base unpaid row, and the function still returns
        ' True.
        If dt.Rows.Count > 0 Then

            ' The dependent rows, whose ms_prevauto equals this receipt, are deleted before their
            ' parent row.
            misuSunapCheck(Chart, osnAuto)

            Sql = ""
            Sql = Sql & vbLf & " DELETE FROM misu "
            Sql = Sql & vbLf & "WHERE ms_snauto = " & osnAuto & " "
            Sql = Sql & vbLf & "AND ms_chart = '" & EscapeSqlValue(Chart) & "' "
            Sql = Sql & vbLf & "AND ms_gubun = '0' "

            My_EXECUTE(myCon, Sql, WSREC.DBDir)

        End If

    End Function


    ''' <summary>
    ''' Returns True when the deletion must be blocked. It looks at each receipt's sn_number in the
    ''' range, and for each one checks the cash table first and then the card table for an approval
    ''' with ca_cancel "0". The first hit shows a message telling the user to cancel that approval
    ''' and returns at once. With no receipts, or no live approvals, it returns False.
    ''' </summary>
    Public Function SunapAuthCheck(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String,
                               ByVal Jinchal As String, ByVal StartYmd As String, ByVal Endymd As String) As Boolean

        Dim dt As New DataTable

        Dim dt1 As New DataTable


        Dim Sql As String
        Dim eNumber As String = ""

        Sql = ""
        Sql = Sql & vbLf & "SELECT sn_auto, sn_number"
        Sql = Sql & vbLf & "FROM sn" & Mid(StartYmd, 1, 4)
        Sql = Sql & vbLf & "WHERE sn_saup = '" & EscapeSqlValue(Saup) & "' "
        Sql = Sql & vbLf & "  AND sn_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
        Sql = Sql & vbLf & "  AND sn_chart = '" & EscapeSqlValue(Chart) & "' "
        Sql = Sql & vbLf & "  AND sn_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
        Sql = Sql & vbLf & "  AND sn_jinchal = '" & EscapeSqlValue(Jinchal) & "' "
        ' The filter here is on sn_ymd, whereas snDelete filters on sn_jymd, so the two can cover
        ' different rows for the same range.
        Sql = Sql & vbLf & "  AND sn_ymd >= '" & EscapeSqlValue(StartYmd) & "' "
        Sql = Sql & vbLf & "  AND sn_ymd <= '" & EscapeSqlValue(Endymd) & "' "

        dt = My_SELECT(myCon, Sql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then

            For i1 As Integer = 0 To dt.Rows.Count - 1

                eNumber = dt.Rows(i1).Item("sn_number") & ""

                'cash 존재여부
                Sql = ""
                Sql = Sql & vbLf & "SELECT ca_chart"
                Sql = Sql & vbLf & "FROM cash"
                Sql = Sql & vbLf & "WHERE ca_saup = '" & EscapeSqlValue(Saup) & "' "
                Sql = Sql & vbLf & "  AND ca_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
                Sql = Sql & vbLf & "  AND ca_chart = '" & EscapeSqlValue(Chart) & "' "
                Sql = Sql & vbLf & "  AND ca_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
                Sql = Sql & vbLf & "  AND ca_jinchal = '" & EscapeSqlValue(Jinchal) & "' "
                Sql = Sql & vbLf & "  AND ca_ymd >= '" & EscapeSqlValue(StartYmd) & "' "
                Sql = Sql & vbLf & "  AND ca_ymd <= '" & EscapeSqlValue(Endymd) & "' "
                ' The match uses the receipt number together with all the patient keys and the
                ' same date range.
                Sql = Sql & vbLf & "  AND ca_number = '" & EscapeSqlValue(eNumber) & "' "
                Sql = Sql & vbLf & "  AND ca_cancel ='0' "

                dt1 = My_SELECT(myCon, Sql, WSREC.DBDir)

                If dt1.Rows.Count > 0 Then

                    Msg("현금영수증 승인내역이 존재 합니다. " & vbCrLf & vbCrLf & "현금영수증 승인 취소를 먼저 하세요!", MessageBoxButtons.OK, 1, "")
                    Return True

                End If

                'card존재여부
                Sql = ""
                Sql = Sql & vbLf & "SELECT ca_chart"
                Sql = Sql & vbLf & "FROM card"
                Sql = Sql & vbLf & "WHERE ca_saup = '" & EscapeSqlValue(Saup) & "' "
                Sql = Sql & vbLf & "  AND ca_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
                Sql = Sql & vbLf & "  AND ca_chart = '" & EscapeSqlValue(Chart) & "' "
                Sql = Sql & vbLf & "  AND ca_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "
                Sql = Sql & vbLf & "  AND ca_jinchal = '" & EscapeSqlValue(Jinchal) & "' "
                Sql = Sql & vbLf & "  AND ca_ymd >= '" & EscapeSqlValue(StartYmd) & "' "
                Sql = Sql & vbLf & "  AND ca_ymd <= '" & EscapeSqlValue(Endymd) & "' "
                Sql = Sql & vbLf & "  AND ca_number = '" & EscapeSqlValue(eNumber) & "' "
                Sql = Sql & vbLf & "  AND ca_cancel ='0' "

                dt1 = My_SELECT(myCon, Sql, WSREC.DBDir)

                If dt1.Rows.Count > 0 Then

                    Msg("신용카드 승인내역이 존재 합니다. " & vbCrLf & vbCrLf & "신용카드 승인 취소를 먼저 하세요!", MessageBoxButtons.OK, 1, "")
                    Return True


                End If

            Next i1

        End If

        dt = Nothing

        Return False

    End Function

    ''' <summary>
    ''' Deletes the misu rows of gubun "1" or "2" whose ms_prevauto is osnAuto for this chart, one
    ''' row at a time by its own ms_snauto and ms_prevauto. Returns False when none exist and True
    ''' after the deletes.
    ''' </summary>
    Private Function misuSunapCheck(ByVal Chart As String, ByVal osnAuto As Double) As Boolean

        Dim dt As New DataTable

        Dim Sql As String

        Dim ensAuto As Double
        Dim enprevAuto As Double
        Dim etmpRestKumak As Double
        Dim etmpSnymd As String

        Sql = ""
        Sql = Sql & vbLf & "SELECT ms_snauto, ms_snymd, ms_prevauto, ms_misukumak, ms_restKumak "
        Sql = Sql & vbLf & "FROM misu  "
        Sql = Sql & vbLf & "WHERE ms_prevauto = " & osnAuto & " "
        Sql = Sql & vbLf & "AND ms_chart = '" & EscapeSqlValue(Chart) & "' "
        Sql = Sql & vbLf & "AND ms_gubun IN ( '1', '2' ) "

        dt = My_SELECT(myCon, Sql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then

            dt = Nothing

            Return False

        Else

            For i3 As Integer = 0 To dt.Rows.Count - 1

                ensAuto = dt.Rows(i3).Item("ms_snauto")
                etmpSnymd = Trim(dt.Rows(i3).Item("ms_snymd") & "")
                enprevAuto = dt.Rows(i3).Item("ms_prevauto")

                etmpRestKumak = dt.Rows(i3).Item("ms_misukumak") - dt.Rows(i3).Item("ms_restKumak")

                Sql = ""
                Sql = Sql & vbLf & "DELETE FROM misu "
                Sql = Sql & vbLf & "WHERE ms_snauto = " & ensAuto & " "
                Sql = Sql & vbLf & "AND ms_chart = '" & EscapeSqlValue(Chart) & "' "
                Sql = Sql & vbLf & "AND ms_prevauto = " & enprevAuto & " "

                My_EXECUTE(myCon, Sql, WSREC.DBDir)

            Next i3

        End If

        dt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the patient has no treatment rows for that day already marked as processed
    ''' by the support office, so work may go on. If any exist it shows a message and returns False,
    ''' the reverse of SunapAuthCheck's meaning.
    ''' </summary>
    Public Function JiwonAllExist(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Suname As String,
                                  ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String) As Boolean

        Dim dt As New DataTable
        Dim Sql As String

        ' The table is monthly and named from the first six characters of Ymd, so "20240315" gives
        ' ch202403.
        Dim chName As String = "ch" & Mid(Ymd, 1, 6)

        Sql = ""
        Sql = Sql & vbLf & "SELECT ch_chk, ch_submyung, ch_sutakchk"
        Sql = Sql & vbLf & "FROM " & chName & " "
        Sql = Sql & vbLf & "WHERE ch_saup = '" & EscapeSqlValue(Saup) & "' "
        Sql = Sql & vbLf & "  AND ch_weibgu = '" & EscapeSqlValue(Weibgu) & "' "
        Sql = Sql & vbLf & "  AND ch_chart = '" & EscapeSqlValue(Chart) & "' "
        Sql = Sql & vbLf & "  AND ch_yuhyung = '" & EscapeSqlValue(Yuhyung) & "' "

        ' The ch_jinchal filter is added only when the business's kSetup10 is "M" or its kSetup28
        ' is "Y". Otherwise rows of any jinchal value count.
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or
                UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then

            Sql = Sql & vbLf & "  AND ch_jinchal = '" & EscapeSqlValue(Jinchal) & "' "

        End If


        Sql = Sql & vbLf & "  AND ch_ymd = '" & EscapeSqlValue(Ymd) & "' "

        ' When WSREC.SanjaeYn is set, gubun "05" rows count as processed by ch_sutakchk and all
        ' other rows by ch_chk. Otherwise only ch_chk is used.
        If WSREC.SanjaeYn Then

            '//산제프로그램 실행중이면
            Sql = Sql & vbLf & "  AND (( ch_gubun = '05' AND ch_sutakchk = '1' ) OR ( ch_gubun <> '05' AND ch_chk = '1' )) "
        Else

            Sql = Sql & vbLf & "  AND ch_chk = '1' "

        End If

        ' Rows whose ch_dc is "1" are never counted as processed.
        Sql = Sql & vbLf & "  AND ch_dc <> '1' "

        dt = My_SELECT(myCon, Sql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then

            Return True

        Else

            ' The message shows Ymd as a formatted date, so "20240315" reads 2024년 03월 15일.
            Msg(Suname & "(" & Chart & ")님의 " & Format(Val(Ymd), "0000년 00월 00일") & " 진료내역중 지원실에서 처리완료된 내역이 있습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False

        End If

    End Function


    '// 수납 초기값 설정
    Public Sub InPrint(ByVal Ymd As String)

        ' Each setup string is read by fixed position: character 1 (upper-cased) as a flag,
        ' character 3, character 5, and the trimmed text from character 7 onward as a code.
        Dim JrtDec(5) As String
        Dim jDeduId1(8) As String
        Dim jDeduman1(8) As String
        Dim jDeducode1(8) As String

        '// 장기입원 처리루틴보완(2013.11.01) - DeducntTag설정
        JrtDec(0) = UCase(Mid(WSREC.Setup44, 1, 1))
        JrtDec(1) = UCase(Mid(WSREC.Setup45, 1, 1))
        JrtDec(2) = UCase(Mid(WSREC.Setup46, 1, 1))
        JrtDec(3) = UCase(Mid(WSREC.Setup47, 1, 1))
        JrtDec(4) = UCase(Mid(WSREC.Setup48, 1, 1))
        JrtDec(5) = UCase(Mid(WSREC.Setup49, 1, 1))

        '//--수납구분을 설정한다. --
        jDeduId1(0) = Mid(WSREC.Setup44, 3, 1)
        jDeduId1(1) = Mid(WSREC.Setup45, 3, 1)
        jDeduId1(2) = Mid(WSREC.Setup46, 3, 1)
        jDeduId1(3) = Mid(WSREC.Setup47, 3, 1)
        jDeduId1(4) = Mid(WSREC.Setup48, 3, 1)
        jDeduId1(8) = Mid(WSREC.Setup49, 3, 1)
        '//--감면율을 설정한다. --
        jDeduman1(0) = Mid(WSREC.Setup44, 5, 1)
        jDeduman1(1) = Mid(WSREC.Setup45, 5, 1)
        jDeduman1(2) = Mid(WSREC.Setup46, 5, 1)
        jDeduman1(3) = Mid(WSREC.Setup47, 5, 1)
        jDeduman1(4) = Mid(WSREC.Setup48, 5, 1)
        jDeduman1(8) = Mid(WSREC.Setup49, 5, 1)
        '//--감면코드를 설정한다. --
        jDeducode1(0) = Trim(Mid(WSREC.Setup44, 7))
        jDeducode1(1) = Trim(Mid(WSREC.Setup45, 7))
        jDeducode1(2) = Trim(Mid(WSREC.Setup46, 7))
        jDeducode1(3) = Trim(Mid(WSREC.Setup47, 7))
        jDeducode1(4) = Trim(Mid(WSREC.Setup48, 7))
        jDeducode1(8) = Trim(Mid(WSREC.Setup49, 7))

    End Sub

    ''' <summary>
    ''' Handles form shortcut keys, each one a letter paired with Shift value 4. Before it
    ''' dispatches, AdmissionType is set to "1" or "2" from whichever option the calendar form has
    ''' checked, and left unchanged if neither is checked.
    ''' </summary>
    Public Sub HotKey(ByVal KeyCode As Integer, ByVal Shift As Integer, Optional ByVal Gubun As String = "", Optional ByRef Code As String = "")

        Dim JinchalYm As Object = New Object

        Dim Ymd As String = Format(Schedule, "yyyyMMdd")

        '//--달력에서 선택한 입원/외래 구분을 설정한다. --
        If frmCalendar.opt_Ib.Checked Then
            AdmissionType = "1"
        ElseIf frmCalendar.opt_We.Checked Then
            AdmissionType = "2"
        End If


        If KeyCode = Asc("S") And Shift = 4 Then

            '=== <전표수정 처리> ===================================================================

            If SaveRtn(CInt("1"), False) Then

                Clear_IB(False, "")
                Clear_Sub()

                txt_Chart.Focus()

            End If

        ElseIf KeyCode = Asc("Q") And Shift = 4 Then
            '=== <진료취소과 같은 역할을 한다.> ======================================================

        ElseIf KeyCode = Asc("F") And Shift = 4 Then
            '=== <선택한곳 줄삭제> =================================================================

        ElseIf KeyCode = Asc("D") And Shift = 4 Then
            '=== <전줄복사> ========================================================================

        ElseIf KeyCode = Asc("E") And Shift = 4 Then
            '=== <화면 초기화> =====================================================================

            Clear_IB(False, "")
            Clear_Sub()
            Clear_Data()

            txt_Chart.Focus()

        ElseIf KeyCode = Asc("X") And Shift = 4 Then

            '=== <종료> ============================================================================

            Me.Close()

        ElseIf KeyCode = Asc("V") And Shift = 4 Then

        ElseIf KeyCode = Asc("C") And Shift = 4 Then
            '=== <화면 초기화> =====================================================================

            Clear_IB(False, "")
            Clear_Sub()
            Clear_Data()
            txt_Chart.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Loads a patient into the form for the user to view. Users whose aSelect right is not "1" get
    ''' a message and nothing changes. Otherwise the form is cleared, and JrSet runs with today's
    ''' schedule date and the jinchal code taken from PJINCHAL, or from the combo when PJINCHAL is
    ''' blank.
    ''' </summary>
    Public Sub ChartCheck(ByVal Chart As String, ByVal Yuhyung As String) Implements IPublicMain.ChartCheck

        Dim Ymd As String = ""

        Dim Jinchal As String = ""
        If Trim(CurrentUser.aSelect) <> "1" Then
            Msg(CurrentUser.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Clear_IB(False, "")
        Clear_Sub()
        Clear_Data()

        txt_Chart.Text = Chart

        Ymd = Format(Schedule, "yyyyMMdd")
        '********************************************신환진찰 선택이 가능
        If Trim(PJINCHAL) <> "" Then
            Jinchal = PJINCHAL
        Else
            Jinchal = com_Jinchal.SelectedValue
        End If

        JrSet(Chart, Yuhyung, Jinchal, Ymd, "", "", "", "", "", "", "", 0, "", "00", 0, 0, False, False)

        ' JrSet still runs for a blank chart. The blank case only skips handing the focus to the
        ' prescription form and returns it to the chart box instead.
        If Trim(Chart) = "" Then

            txt_Chart.Focus()

            Exit Sub

        End If

        Call frmPrescription.LastFocus(Nothing, True)

    End Sub

    ''' <summary>
    ''' Takes a combined code in which the first eight characters are the chart and characters 9–10
    ''' are the yuhyung, so "0000123401" gives chart "00001234" and yuhyung "01". Unlike ChartCheck,
    ''' jinchal stays blank unless PJINCHAL is set, and the permission check and blank-chart check
    ''' are absent.
    ''' </summary>
    Private Sub JnSeek(ByVal Code As String)

        Dim Chart As String = ""
        Dim Yuhyung As String = ""
        Dim Ymd As String = ""
        Dim Jinchal As String = ""

        Clear_IB(False, "")
        Clear_Sub()
        Clear_Data()

        Chart = Mid(Code, 1, 8)

        txt_Chart.Text = Chart
        '//Search
        Yuhyung = Mid(Code, 9, 2)
        Ymd = Format(Schedule, "yyyyMMdd")

        Jinchal = ""

        If Trim(PJINCHAL) <> "" Then
            Jinchal = PJINCHAL
        End If

        JrSet(Chart, Yuhyung, Jinchal, Ymd, "", "", "", "", "", "", "", 0, "", "00", 0, 0, False, False)

        Call frmPrescription.LastFocus(Nothing, True)

    End Sub

    '// --------------------------------------------------------------------------
    '//오늘진료를 발생한 환자의 진방 셋팅하여 보여준다.(2011.01.06)

    Public Sub ChojaeSetting()

        Dim Ymd As String = Format(Schedule, "yyyyMMdd")

        With com_Chojae

            ' The old binding is dropped first. When the dictionary is empty the combo is left
            ' with no data source.
            .DataSource = Nothing

            Dim dic As Dictionary(Of String, String) = modDataSeek.GetDic_Chojae(HANBANG, Ymd, "1", Claim.Chart, AdmissionRecord.It5, AdmissionRecord.It6)

            If dic.Count > 0 Then

                ' Each entry's Key becomes the selected value and its Value the text shown.
                .DataSource = New BindingSource(dic, Nothing)
                .DisplayMember = "Value"
                .ValueMember = "Key"

            End If

        End With

    End Sub

    ''' <summary>
    ''' Picks the com_Chojae index (0–5) from codes "1"–"6". First it chooses first visit ("1") or
    ''' revisit ("2") by the days since the last visit, then moves the code to a night/early code
    ''' ("3"/"4") or a Saturday afternoon code ("5"/"6") by the time of day. A blank Ymd changes
    ''' nothing, and Claim.Weibgu "1" always selects index 0.
    ''' </summary>
    Public Sub ChojaeCheck(ByVal Ymd As String, Optional ByVal tTime As String = "", Optional ByVal entryInput As Boolean = False)

        Dim cYmd As String = ""
        Dim pTime As String = ""

        Dim See1Time As String = "" '//오전진료시작 diff 플래그
        Dim See2Time As String = "" '//오후진료시작 diff 플래그
        Dim See3Time As String = "" '//야간진료시작 diff 플래그

        Dim cTime As String = ""

        If Trim(Ymd) = "" Then Exit Sub

        If Trim(Claim.Weibgu) = "1" Then

            com_Chojae.SelectedIndex = 0

            Exit Sub

        End If

        ' Weekday uses Sunday as day 1, so 7 is Saturday.
        Dim dowDay As Integer = Weekday(CDate(Dtrim(Ymd)))

        cTime = tTime

        If Len(tTime) = 4 Then
            cTime = Format(tTime, "00:00") & ":00"
        ElseIf Len(tTime) = 6 Then
            ' A six-digit time such as "093000" becomes "09:30:00". All the time comparisons below
            ' are string comparisons, which hold only because the values are zero-padded HH:mm:ss.
            cTime = Format(Val(tTime), "00:00:00")
        End If

        See1Time = "09:00:00"
        ' The afternoon and night start times depend on the visit date. From 20010701 up to
        ' 20060131 they are 15:00 and 20:00; before and after that span they are 13:00 and 18:00.
        If Trim(Ymd) >= "20060201" Then

            See2Time = "13:00:00"
            See3Time = "18:00:00"

        ElseIf Trim(Ymd) >= "20010701" Then

            See2Time = "15:00:00"
            See3Time = "20:00:00"

        Else

            See2Time = "13:00:00"
            See3Time = "18:00:00"

        End If

        Dim WtXray As Integer
        Dim WtImin As String = ""

        '//--알맞는 초기값을 전후 진료로 설정해준다.(2011.04.06)
        Select Case Trim(AccidentRecord.Mansung)

            ' Mansung "2" or "3" is always treated as a revisit, without looking up the last
            ' visit.
            Case "2", "3"

                WtImin = "2"

            Case Else


                '//--최종 진료일을 찾아 경과일수로 초진/재진을 판단한다.

                If Trim(AccidentRecord.Mansung) = "1" Then

                    ' Mansung "1" uses a 90-day window and passes 3 to lastChojaeYmdSeek. Every
                    ' other value uses a 30-day window and passes 1.
                    WtXray = 3

                Else

                    WtXray = 1

                End If

                cYmd = lastChojaeYmdSeek(Ymd, WtXray, entryInput)

                WtImin = "1"

                ' When no earlier visit is found the code stays "1" (first visit). For example,
                ' with Mansung "1" and a last visit 45 days back, 45 < 90 gives "2".
                If Trim(cYmd) <> "" Then

                    Dim mDiffDay As Integer = DateDiff(DateInterval.Day, CDate(Dtrim(cYmd)), CDate(Dtrim(Ymd)))

                    If Trim(AccidentRecord.Mansung) = "1" Then
                        '//--일반,보훈은 3개월
                        If mDiffDay < 90 Then
                            WtImin = "2"
                        End If

                    Else
                        '//--경로,산재는 한달
                        If mDiffDay < 30 Then
                            WtImin = "2"
                        End If

                    End If

                End If

        End Select

        ' The clock time is the default. A supplied time replaces it only when it is 09:00:00 or
        ' later, so an earlier supplied time is ignored.
        pTime = Format(DateTime.Now, "HH:mm:ss")

        If dowDay = 7 Then

            '//--토요일

            If Trim(cTime) <> "" Then
                If Trim(cTime) >= Trim(See1Time) Then
                    pTime = cTime
                End If
            End If

            ' On Saturday a revisit at 19:00 (at or after 18:00 on current dates) becomes "4",
            ' index 3, while a revisit at 14:00 falls in the afternoon band and becomes "6", index
            ' 5.
            If pTime < See1Time Or pTime >= See3Time Then

                If Trim(WtImin) = "1" Then
                    WtImin = "3"
                Else
                    WtImin = "4"
                End If

            ElseIf pTime >= See2Time And pTime < See3Time Then

                If Trim(WtImin) = "1" Then
                    WtImin = "5"
                Else
                    WtImin = "6"
                End If


            End If

        Else
            '//--평일, 일요일

            If Trim(cTime) <> "" Then
                If Trim(cTime) >= Trim(See1Time) Then
                    pTime = cTime
                End If
            End If

            '//--진료시작 전이거나 야간진료시간 이후인 경우
            If (pTime < See1Time) Or (pTime >= See3Time) Then

                If Trim(WtImin) = "1" Then
                    WtImin = "3"
                Else
                    WtImin = "4"
                End If

            End If

        End If

        Select Case Trim(WtImin)

            Case "1"
                com_Chojae.SelectedIndex = 0
            Case "2"
                com_Chojae.SelectedIndex = 1
            Case "3"
                com_Chojae.SelectedIndex = 2
            Case "4"
                com_Chojae.SelectedIndex = 3
            Case "5"
                com_Chojae.SelectedIndex = 4
            Case "6"
                com_Chojae.SelectedIndex = 5

        End Select

    End Sub

End Class
