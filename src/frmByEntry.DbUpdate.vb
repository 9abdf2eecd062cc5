' Writes the database changes that go with saving or removing one prescription entry on this form:
' it rekeys linked label, barcode and waiting rows, flags jd rows by save mode, inserts or updates
' yb rows, reconciles the caller's progress flags with the stored gd row, guards deletion behind a
' narcotics-report check, and removes sd rows. Every query is built by string concatenation,
' passes values through SqlEscape, and runs on the shared myCon connection with WSREC.DBDir
' through My_SELECT or My_EXECUTE. Several methods share one rule: the jinchal value is compared
' only when the site record WKSREC(Saup) has kSetup10 = "M" or kSetup28 = "Y". Most writers first
' SELECT to see whether matching rows exist and return early when none do.
Imports ComPublic.clsPublic
Imports ComPublic.clsHashList
Imports pelnodexModComRecord
Imports pelnodexModCommon
Imports pelnodexModels
Imports pelnodexControls

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain, ComPublic.IPublicMainBy, IByEntry

    ''' <summary>
    ''' Doubles backslashes, then single quotes, so a value stays inside a quoted literal in a SQL
    ''' dialect where backslash is an escape character; for example O'Neil\A becomes O''Neil\\A.
    ''' Nothing becomes an empty string, which then matches only empty columns.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rekeys the rows that belong to one gd record in the label table laTbl, barlist, blwait and,
    ''' when enabled, eqwait, and sets each row's gdauto link to gdR.Auto. laTbl is concatenated as
    ''' given and has no useful default, so callers must pass a real table name.
    ''' </summary>
    Sub InterfaceUpdate(ByVal gdR As modComRecord.gdRecord, Optional ByVal saveGubun As Integer = 0, Optional ByVal laTbl As String = "")
        Dim LaKey As String = ""
        Dim Query As String = ""

        ' The WHERE positions below assume fixed widths: Saup 2, Weibgu 1, Chart 8, Yuhyung 2,
        ' Jinchal 2, Ymd 8, Gubun 2, sebuGubun 2, with commas at 3, 5, 14, 17, 20, 29 and 32,
        ' which gives 34 characters in all. A field of another width shifts every later position
        ' and stops rows from matching.
        LaKey = gdR.Saup & "," & gdR.Weibgu & "," & gdR.Chart & "," & gdR.Yuhyung & "," & gdR.Jinchal & "," & gdR.Ymd & "," & gdR.Gubun & "," & gdR.sebuGubun

        Query = ""
        Query += vbLf & "UPDATE " & laTbl & " SET "
        ' Auto is written without quotes, so it must be numeric text.
        Query += vbLf & "       la_gdauto = " & gdR.Auto & ""
        ' Only characters 1 to 34 of the label key are replaced; MID(la_key, 35) keeps whatever
        ' follows, while the other three tables get the whole key overwritten.
        Query += vbLf & "     , la_key = CONCAT( '" & SqlEscape(Mid(LaKey, 1, 34)) & "', MID(la_key, 35)) "
        Query += vbLf & " WHERE SUBSTRING(la_key,1, 2) = '" & SqlEscape(gdR.Saup) & "' "
        ' In save mode 3, rows filed under weibgu '2' are matched whatever gdR.Weibgu holds, so
        ' they are moved to gdR's weibgu in the new key.
        If saveGubun = 3 Then
            Query += vbLf & "  AND MID(la_key, 4, 1) = '2' "
        Else
            Query += vbLf & "  AND MID(la_key, 4, 1) = '" & SqlEscape(gdR.Weibgu) & "' "
        End If
        Query += vbLf & "  AND MID(la_key, 6, 8) = '" & SqlEscape(gdR.Chart) & "' "
        Query += vbLf & "  AND MID(la_key, 15, 2) = '" & SqlEscape(gdR.Yuhyung) & "' "
        ' Without this setup, rows with any jinchal at positions 18 to 19 match and all of them
        ' are rekeyed.
        If (UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y") Then
            Query += vbLf & "  AND MID(la_key, 18, 2) = '" & SqlEscape(gdR.Jinchal) & "' "
        End If
        Query += vbLf & "  AND MID(la_key, 21, 8) = '" & SqlEscape(gdR.Ymd) & "' "
        Query += vbLf & "  AND MID(la_key, 30, 2) = '" & SqlEscape(gdR.Gubun) & "' "
        Query += vbLf & "  AND MID(la_key, 33, 2) = '" & SqlEscape(gdR.sebuGubun) & "' "

        Call My_EXECUTE(myCon, Query, WSREC.DBDir)

        Query = ""
        ' Same match as the label update, but bar_key is overwritten with the 34-character key
        ' only.
        Query += vbLf & "UPDATE barlist SET "
        Query += vbLf & "      bar_gdauto = " & gdR.Auto & ""
        Query += vbLf & "    , bar_key = '" & SqlEscape(Mid(LaKey, 1, 34)) & "' "
        Query += vbLf & "WHERE SUBSTRING(bar_key,1, 2) = '" & SqlEscape(gdR.Saup) & "' "
        If saveGubun = 3 Then
            Query += vbLf & "  AND MID(bar_key, 4, 1) = '2' "
        Else
            Query += vbLf & "  AND MID(bar_key, 4, 1) = '" & SqlEscape(gdR.Weibgu) & "' "
        End If
        Query += vbLf & "  AND MID(bar_key, 6, 8) = '" & SqlEscape(gdR.Chart) & "' "
        Query += vbLf & "  AND MID(bar_key, 15, 2) = '" & SqlEscape(gdR.Yuhyung) & "' "
        If (UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y") Then
            Query += vbLf & "  AND MID(bar_key, 18, 2) = '" & SqlEscape(gdR.Jinchal) & "' "
        End If
        Query += vbLf & "  AND MID(bar_key, 21, 8) = '" & SqlEscape(gdR.Ymd) & "' "
        Query += vbLf & "  AND MID(bar_key, 30, 2) = '" & SqlEscape(gdR.Gubun) & "' "
        Query += vbLf & "  AND MID(bar_key, 33, 2) = '" & SqlEscape(gdR.sebuGubun) & "' "

        Call My_EXECUTE(myCon, Query, WSREC.DBDir)

        Query = ""
        ' Same rekeying for blwait, again overwriting the key in full.
        Query += vbLf & "UPDATE blwait SET "
        Query += vbLf & "      bw_gdauto = " & gdR.Auto & ""
        Query += vbLf & "    , bw_key = '" & SqlEscape(Mid(LaKey, 1, 34)) & "' "
        Query += vbLf & "WHERE SUBSTRING(bw_key,1, 2) = '" & SqlEscape(gdR.Saup) & "' "
        If saveGubun = 3 Then
            Query += vbLf & "  AND MID(bw_key, 4, 1) = '2' "
        Else
            Query += vbLf & "  AND MID(bw_key, 4, 1) = '" & SqlEscape(gdR.Weibgu) & "' "
        End If
        Query += vbLf & "  AND MID(bw_key, 6, 8) = '" & SqlEscape(gdR.Chart) & "' "
        Query += vbLf & "  AND MID(bw_key, 15, 2) = '" & SqlEscape(gdR.Yuhyung) & "' "
        If (UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y") Then
            Query += vbLf & "  AND MID(bw_key, 18, 2) = '" & SqlEscape(gdR.Jinchal) & "' "
        End If
        Query += vbLf & "  AND MID(bw_key, 21, 8) = '" & SqlEscape(gdR.Ymd) & "' "
        Query += vbLf & "  AND MID(bw_key, 30, 2) = '" & SqlEscape(gdR.Gubun) & "' "
        Query += vbLf & "  AND MID(bw_key, 33, 2) = '" & SqlEscape(gdR.sebuGubun) & "' "

        Call My_EXECUTE(myCon, Query, WSREC.DBDir)

        ' eqwait is touched only when site setup 102 is "Y"; otherwise its rows keep the old key.
        If UCase(Trim(WSREC.Setup102)) = "Y" Then
            Query = ""
            Query += vbLf & "UPDATE eqwait SET "
            Query += vbLf & "      ew_gdauto = " & gdR.Auto & ""
            Query += vbLf & "    , ew_key = '" & SqlEscape(Mid(LaKey, 1, 34)) & "' "
            Query += vbLf & "WHERE SUBSTRING(ew_key,1, 2) = '" & SqlEscape(gdR.Saup) & "' "
            If saveGubun = 3 Then
                Query += vbLf & "  AND MID(ew_key, 4, 1) = '2' "
            Else
                Query += vbLf & "  AND MID(ew_key, 4, 1) = '" & SqlEscape(gdR.Weibgu) & "' "
            End If
            Query += vbLf & "  AND MID(ew_key, 6, 8) = '" & SqlEscape(gdR.Chart) & "' "
            Query += vbLf & "  AND MID(ew_key, 15, 2) = '" & SqlEscape(gdR.Yuhyung) & "' "
            If (UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y") Then
                Query += vbLf & "  AND MID(ew_key, 18, 2) = '" & SqlEscape(gdR.Jinchal) & "' "
            End If
            Query += vbLf & "  AND MID(ew_key, 21, 8) = '" & SqlEscape(gdR.Ymd) & "' "
            Query += vbLf & "  AND MID(ew_key, 30, 2) = '" & SqlEscape(gdR.Gubun) & "' "
            Query += vbLf & "  AND MID(ew_key, 33, 2) = '" & SqlEscape(gdR.sebuGubun) & "' "
            Call My_EXECUTE(myCon, Query, WSREC.DBDir)
        End If

    End Sub

    ''' <summary>
    ''' Despite its name this never deletes: it finds the jd row for the five keys and sets a status
    ''' flag chosen by saveGubun.
    ''' </summary>
    Public Sub JdDelete(ByVal Saup As String, ByVal Chart As String, Yuhyung As String, Jinchal As String, Ymd As String, Optional ByVal saveGubun As Integer = 0, Optional ByVal bohunGubun As String = "")
        Dim chkDT As New DataTable
        ' Any blank key ends the call with no query, so an incomplete call cannot widen the match
        ' to unrelated rows.
        If Trim(Saup) = "" Or Trim(Chart) = "" Or Trim(Yuhyung) = "" Or Trim(Jinchal) = "" Or Trim(Ymd) = "" Then Exit Sub

        Dim Query As String = ""

        Query += vbLf & "SELECT jd_chart"
        Query += vbLf & "FROM jd "
        Query += vbLf & "WHERE jd_ymd = '" & SqlEscape(Ymd) & "' "
        Query += vbLf & "  AND jd_chart = '" & SqlEscape(Chart) & "' "
        Query += vbLf & "  AND jd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
        If (UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y") Then
            Query += vbLf & "  AND jd_jinchal = '" & SqlEscape(Jinchal) & "' "
        End If
        Query += vbLf & "  AND jd_saup = '" & SqlEscape(Saup) & "' "
        ' The jd_etc4 filter applies only when setups 122 and 189 are both "Y" and yuhyung is 04
        ' or 05; then bohunGubun is compared, and its default "" matches only empty jd_etc4.
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
            Query += vbLf & "  AND jd_etc4 = '" & SqlEscape(bohunGubun) & "' "
        End If
        chkDT = My_SELECT(myCon, Query, WSREC.DBDir)

        ' With no matching jd row nothing is updated.
        If chkDT.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Mode 2 sets jd_boryu = '1' and leaves jd_check alone, but only when setup 40 does not
        ' start with "Y"; otherwise mode 2 falls through to the jd_check = '2' case at the end.
        If saveGubun = 2 And Mid(WSREC.Setup40, 1, 1) <> "Y" Then
            Query = ""
            Query += vbLf & "UPDATE jd SET "
            Query += vbLf & "       jd_boryu = '1' "
            Query += vbLf & "WHERE jd_ymd = '" & SqlEscape(Ymd) & "' "
            Query += vbLf & "  AND jd_chart = '" & SqlEscape(Chart) & "' "
            Query += vbLf & "  AND jd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
            Query += vbLf & "  AND jd_jinchal = '" & SqlEscape(Jinchal) & "' "
            Query += vbLf & "  AND jd_saup = '" & SqlEscape(Saup) & "' "
            If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
                Query += vbLf & "  AND jd_etc4 = '" & SqlEscape(bohunGubun) & "' "
            End If
            Call My_EXECUTE(myCon, Query, WSREC.DBDir)
            Exit Sub
        End If

        ' Mode 3 maps to jd_check '5'.
        If saveGubun = 3 Then
            Query = ""
            Query += vbLf & "UPDATE jd SET "
            Query += vbLf & "       jd_check = '5' "
            Query += vbLf & "WHERE jd_ymd = '" & SqlEscape(Ymd) & "' "
            Query += vbLf & "  AND jd_chart = '" & SqlEscape(Chart) & "' "
            Query += vbLf & "  AND jd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
            Query += vbLf & "  AND jd_jinchal = '" & SqlEscape(Jinchal) & "' "
            Query += vbLf & "  AND jd_saup = '" & SqlEscape(Saup) & "' "
            If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
                Query += vbLf & "  AND jd_etc4 = '" & SqlEscape(bohunGubun) & "' "
            End If
            Call My_EXECUTE(myCon, Query, WSREC.DBDir)
            Exit Sub
        End If

        ' Mode 4 maps to jd_check '4'.
        If saveGubun = 4 Then
            Query = ""
            Query += vbLf & "UPDATE jd SET "
            Query += vbLf & "       jd_check = '4' "
            Query += vbLf & "WHERE jd_ymd = '" & SqlEscape(Ymd) & "' "
            Query += vbLf & "  AND jd_chart = '" & SqlEscape(Chart) & "' "
            Query += vbLf & "  AND jd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
            Query += vbLf & "  AND jd_jinchal = '" & SqlEscape(Jinchal) & "' "
            Query += vbLf & "  AND jd_saup = '" & SqlEscape(Saup) & "' "
            If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
                Query += vbLf & "  AND jd_etc4 = '" & SqlEscape(bohunGubun) & "' "
            End If
            Call My_EXECUTE(myCon, Query, WSREC.DBDir)
            Exit Sub
        End If

        ' Every other mode (0, 1, or 2 with setup 40 starting "Y") sets jd_check '2'.
        Query = ""
        Query += vbLf & "UPDATE jd SET "
        Query += vbLf & "       jd_check = '2' "
        Query += vbLf & "WHERE jd_ymd = '" & SqlEscape(Ymd) & "' "
        Query += vbLf & "  AND jd_chart = '" & SqlEscape(Chart) & "' "
        Query += vbLf & "  AND jd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
        Query += vbLf & "  AND jd_jinchal = '" & SqlEscape(Jinchal) & "' "
        Query += vbLf & "  AND jd_saup = '" & SqlEscape(Saup) & "' "
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
            Query += vbLf & "  AND jd_etc4 = '" & SqlEscape(bohunGubun) & "' "
        End If
        Call My_EXECUTE(myCon, Query, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Upserts one yb row keyed by chart, ymd, chasu and yscode: the SELECT decides between insert
    ''' and update.
    ''' </summary>
    Public Sub YbSave(ByVal Chart As String, ByVal Ymd As String, ysCode As String, Chasu As String, ysMyung As String, mCode As String, USERNAME As String)
        Dim chkDT As New DataTable
        Dim Query As String = ""

        Query += vbLf & "SELECT yb_chart"
        Query += vbLf & "FROM yb "
        Query += vbLf & "WHERE yb_chart = '" & SqlEscape(Chart) & "' "
        Query += vbLf & " AND yb_ymd = '" & SqlEscape(Ymd) & "' "
        Query += vbLf & " AND yb_chasu = '" & SqlEscape(Chasu) & "' "
        Query += vbLf & " AND yb_yscode = '" & SqlEscape(ysCode) & "' "
        chkDT = My_SELECT(myCon, Query, WSREC.DBDir)

        ' REPLACE INTO inserts here; if the table has a unique key that these four columns do not
        ' cover, a clashing row is removed first and replaced.
        If chkDT.Rows.Count = 0 Then
            Query = ""
            Query += vbLf & "REPLACE INTO yb "
            Query += vbLf & "      ( yb_chart, yb_ymd, yb_mcode, yb_chasu, yb_yscode, yb_ysmyung, yb_username ) "
            Query += vbLf & "VALUES"
            Query += vbLf & "      ( '" & SqlEscape(Chart) & "', '" & SqlEscape(Ymd) & "', '" & SqlEscape(mCode) & "', '" & SqlEscape(Chasu) & "','" & SqlEscape(ysCode) & "', '" & SqlEscape(ysMyung) & "', '" & SqlEscape(USERNAME) & "' ) "
            Call My_EXECUTE(myCon, Query, WSREC.DBDir)
        Else
            ' The update rewrites mcode and ysmyung; yscode is set to the same value the WHERE
            ' already requires, and yb_username keeps the value from the first insert.
            Query = ""
            Query += vbLf & "UPDATE yb SET "
            Query += vbLf & "      yb_mcode = '" & SqlEscape(mCode) & "'"
            Query += vbLf & "    , yb_yscode = '" & SqlEscape(ysCode) & "'"
            Query += vbLf & "    , yb_ysmyung = '" & SqlEscape(ysMyung) & "'"
            Query += vbLf & "WHERE yb_chart = '" & SqlEscape(Chart) & "'"
            Query += vbLf & "  AND yb_ymd = '" & SqlEscape(Ymd) & "'"
            Query += vbLf & "  AND yb_chasu = '" & SqlEscape(Chasu) & "'"
            Query += vbLf & "  AND yb_yscode = '" & SqlEscape(ysCode) & "'"
            Call My_EXECUTE(myCon, Query, WSREC.DBDir)
        End If

    End Sub

    ''' <summary>
    ''' Reads the stored flags of one gd row and lowers the caller's ByRef flags PChk, pokChk and
    ''' pjupChk when the stored row has not reached the state the caller claims. If no row matches,
    ''' all three flags are returned unchanged.
    ''' </summary>
    Sub wereGdCheck(ByVal gdTbl As String,
                    ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String,
                    ByVal Gubun As String, ByVal SebuGubun As String,
                    ByVal chJupchk As String, ByRef PChk As String, ByRef pokChk As String, ByRef pjupChk As String)

        Dim Query As String = ""
        Dim chkDT As New DataTable

        Dim gdChk As String = ""
        Dim gdOkChk As String = ""
        Dim gdJupChk As String = ""

        Query = ""
        Query += vbLf & "SELECT gd_chk, gd_okchk, gd_jupchk, gd_etc10"
        Query += vbLf & "FROM " & gdTbl & " "
        Query += vbLf & "WHERE gd_saup = '" & SqlEscape(Saup) & "' "
        ' The row is looked up with gd_weibgu '2', whatever Weibgu is passed in.
        Query += vbLf & "  AND gd_weibgu = '2' "
        Query += vbLf & "  AND gd_chart = '" & SqlEscape(Chart) & "' "
        Query += vbLf & "  AND gd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
        If (UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y") Then
            Query += vbLf & "  AND gd_jinchal = '" & SqlEscape(Jinchal) & "' "
        End If
        Query += vbLf & "  AND gd_ymd = '" & SqlEscape(Ymd) & "' "
        Query += vbLf & "  AND gd_gubun = '" & SqlEscape(Gubun) & "' "
        Query += vbLf & "  AND gd_sebugubun = '" & SqlEscape(SebuGubun) & "' "
        ' The receipt flag becomes part of the match only for gubun 05 when SanjaeYn is on and
        ' setup 183 is "Y".
        If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
            Query += vbLf & "  AND gd_jupchk = '" & SqlEscape(chJupchk) & "' "
        End If
        ' Rows with gd_dc = '1' are excluded from the lookup.
        Query += vbLf & "  AND gd_dc <> '1' "
        chkDT = My_SELECT(myCon, Query, WSREC.DBDir)

        If chkDT.Rows.Count = 0 Then
            chkDT = Nothing
            Exit Sub
        End If

        ' Only the first row is read when several match; concatenating with "" turns a DBNull
        ' column into an empty string before trimming.
        gdChk = Trim("" & chkDT.Rows(0).Item("gd_chk") & "")
        gdOkChk = Trim("" & chkDT.Rows(0).Item("gd_okchk") & "")
        gdJupChk = Trim("" & chkDT.Rows(0).Item("gd_jupchk") & "")

        chkDT = Nothing

        '' 저장전 체크상태
        '' o : 수납완료
        '' 1 : 수납요청
        '' C : 접수상태
        '' 0 : 기본 상태

        '' gd_chk  : 진행체크
        '' gd_okchk : 저장시 체크
        '' gd_jupchk : 접수 체크

        '' gd_chk = 1 : 현제 조제(처방)중
        '' gd_okchk = 1 : 현제 조제(처방)중

        ''PChk          : PRESCRIPTION CHECK STATUS
        ''PokChk        : POK CHECK STATUS
        ''pjupChk      : PRESCRIPTION JUPSU CHECK
        If Trim(PChk) = "1" And Trim(gdChk) <> "1" Then PChk = "0"
        ' Flags are compared as strings. For gubun 05 with SanjaeYn, pjupChk "2" against a stored
        ' "" gives "" < "1", so pjupChk becomes "0"; gubun 03 checks pjupChk only when setup 75 is
        ' "Y".
        Select Case Trim(Gubun)
            Case "01", "02" ''약국 또는 원외처방 도는 원외처방내역저장
                If Trim(pokChk) = "2" AndAlso Trim(gdOkChk) <> "2" Then
                    pokChk = "1"
                    Exit Sub
                End If

            Case "03"
                If Trim(pokChk) = "2" AndAlso Trim(gdOkChk) <> "2" Then pokChk = "1"
                If UCase(WSREC.Setup75) = "Y" Then
                    If Trim(pjupChk) = "2" AndAlso Trim(gdJupChk) <> "2" Then
                        pjupChk = "1"
                        Exit Sub
                    End If
                End If

            Case "05" ''조제 이후
                If WSREC.SanjaeYn = True Then
                    If Trim(pjupChk) >= "1" AndAlso Trim(gdJupChk) < "1" Then pjupChk = "0"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Returns False without deleting when narcotics data for the entry has already been reported;
    ''' otherwise it runs the prescription-side delete and returns True. Example: an Ymd of yyyyMMdd
    ''' form gives the monthly table JYTABLE plus its first six characters, yyyyMM, and the database
    ''' is DBNAME followed by Saup.
    ''' </summary>
    Public Function mDelete(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, Suname As String, Yuhyung As String, Jinchal As String, Ymd As String,
                            Optional NotGsChk As Boolean = False, Optional signFile As String = "", Optional bohunGubun As String = "00") As Boolean

        Dim lsDBname As String = DBNAME & Saup
        Dim lsTable As String = JYTABLE & Mid(Ymd, 1, 6)

        '마약 취급 일경우
        If nimsEndExist(lsDBname, lsTable, Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd, False) Then
            ' Tells the user that data already reported to the narcotics management system exists
            ' and cannot be deleted or changed.
            Msg("`마약류통합관리시스템`에 보고완료된 데이터가 존재합니다.!!" & vbNewLine & "삭제나 수정할 수 없습니다..!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' The delete is driven by the form's Claim record and Claim.Weibgu rather than this
        ' method's Saup, Weibgu and Chart arguments. True is returned whatever IlDelete does.
        Call frmPrescription.IlDelete(Claim, Claim.Weibgu, Ymd, False, "", bohunGubun, False)

        Return True
    End Function

    ''' <summary>
    ''' Removes the sd rows for one entry; all six keys are compared, including jinchal, with no
    ''' setup test.
    ''' </summary>
    Sub sdDelete(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, Yuhyung As String, Jinchal As String, Ymd As String)

        Dim chkDT As New DataTable
        Dim Query As String = ""

        Query = ""
        Query += vbLf & "SELECT sd_chart FROM sd "
        Query += vbLf & "WHERE sd_ymd = '" & SqlEscape(Ymd) & "' "
        Query += vbLf & "  AND sd_saup = '" & SqlEscape(Saup) & "' "
        Query += vbLf & "  AND sd_weibgu = '" & SqlEscape(Weibgu) & "' "
        Query += vbLf & "  AND sd_chart = '" & SqlEscape(Chart) & "' "
        Query += vbLf & "  AND sd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
        Query += vbLf & "  AND sd_jinchal = '" & SqlEscape(Jinchal) & "' "
        chkDT = My_SELECT(myCon, Query, WSREC.DBDir)

        ' When no sd row exists the DELETE is skipped entirely.
        If chkDT.Rows.Count <= 0 Then
            Exit Sub
        End If

        Query = ""
        Query += vbLf & "DELETE FROM sd "
        Query += vbLf & "WHERE sd_ymd = '" & SqlEscape(Ymd) & "' "
        Query += vbLf & "  AND sd_saup = '" & SqlEscape(Saup) & "' "
        Query += vbLf & "  AND sd_weibgu = '" & SqlEscape(Weibgu) & "' "
        Query += vbLf & "  AND sd_chart = '" & SqlEscape(Chart) & "' "
        Query += vbLf & "  AND sd_yuhyung = '" & SqlEscape(Yuhyung) & "' "
        Query += vbLf & "  AND sd_jinchal = '" & SqlEscape(Jinchal) & "' "
        Call My_EXECUTE(myCon, Query, WSREC.DBDir)

    End Sub

End Class
