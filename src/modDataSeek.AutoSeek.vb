' Looks up record numbers and related fields for nursing logs, drug orders, order details, meal
' lists, billing records and code masters by building MySQL SELECT text and running it through
' MyReader or My_SELECT on the shared myCon. Each lookup takes the first returned row and gives 0
' or an empty string when nothing matches. Some lookups also fill ByRef parameters with extra
' columns. Settings in WSREC and WKSREC(Saup) add or drop filters. ysRepSeek calls ysStopSeek
' before its own query, and prevYmdSeek calls DDTABLESeek to choose its table, while AutoYmd only
' works out a date window from the clock.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

Partial Module modDataSeek

    '----------------------------------------------------------------------
    ' 간호일지 번호 가져오는 부분.
    Public Function jrAutoSeek(DbName As String, jrTbl As String, Saup As String, Weibgu As String, Chart As String,
                               Yuhyung As String, Jinchal As String, Ymd As String,
                               Optional ByRef jrTime As String = "",
                               Optional ByRef Jr3 As String = "",
                               Optional ByRef Jr4 As String = "",
                               Optional ByRef Jr12 As String = "",
                               Optional ByRef Chojae As String = "",
                               Optional ByRef Jy As String = "",
                               Optional bohunGubun As String = "",
                               Optional ByRef puUser As String = "",
                               Optional ByRef puDate As String = "",
                               Optional ByRef Jr1 As String = Nothing,
                               Optional ByRef notInfectSupervision As String = Nothing) As Double

        Dim tmpStr As String

        Dim jr_List_Arr() As String

        Dim sql As String = ""
        Dim dataReader As MySqlDataReader

        ' The base query selects rows of jrTbl by site, Weibgu, chart, Yuhyung and date, and skips
        ' rows whose jr_dc is '1'. Text values pass through EscapeSqlText, but the table name is
        ' inserted as given.
        sql = String.Format("SELECT jr_auto, jr_time, jr_chojae, jr_jy, jr_etc1, jr_etc3, jr_etc4, jr_etc5, jr_etc12, jr_etc25
                FROM {0} 
                WHERE jr_saup = '{1}' 
                AND jr_weibgu = '{2}' 
                AND jr_chart = '{3}' 
                AND jr_yuhyung = '{4}'                 
                AND jr_ymd = '{5}' 
                AND jr_dc <> '1' ",
                            jrTbl, EscapeSqlText(Saup), EscapeSqlText(Weibgu), EscapeSqlText(Chart), EscapeSqlText(Yuhyung), EscapeSqlText(Ymd))

        ' When neither site setting matches, Jinchal is ignored and all visits of the chart on
        ' that date share one log row.
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
            '멀티차트환자단위 혹은 수진자등록창에서 구분=''으로 셋업시 진찰별로 간호일지관리
            sql = sql & String.Format(" AND jr_jinchal = '{0}' ", EscapeSqlText(Jinchal))
        End If

        ' bohunGubun is used as a filter only when Weibgu is "2", global setups 122 and 189 are
        ' both "Y", and Yuhyung is "04" or "05".
        If Trim(Weibgu) = "2" And UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
            sql = sql & String.Format(" AND jr_bohungubun = '{0}' ", EscapeSqlText(bohunGubun))
        End If

        ' The database name is DbName with Saup appended, e.g. DbName "log" and Saup "01" give
        ' "log01".
        dataReader = MyReader(myCon, sql, DbName & Saup)
        ' When nothing is found, the return value is 0 and most outputs are reset, with the
        ' numeric ones set to "0" by implicit conversion. jrTime, puUser and puDate keep whatever
        ' the caller passed in.
        If dataReader.HasRows = False Then
            jrAutoSeek = 0
            Jr1 = 0
            Jr3 = 0
            Jr4 = 0
            Jr12 = 0
            Chojae = ""
            Jy = ""
            notInfectSupervision = ""
        Else
            ' Only the first row is read, and the query has no ORDER BY.
            dataReader.Read()

            jrAutoSeek = dataReader("jr_auto")
            jrTime = Trim(dataReader("jr_time") & "")
            Chojae = Trim(dataReader("jr_chojae") & "")
            Jy = Trim(dataReader("jr_jy") & "")
            Jr1 = Trim(dataReader("jr_etc1") & "")
            Jr3 = Trim(dataReader("jr_etc3") & "")     '// No tube 처리
            Jr4 = Trim(dataReader("jr_etc4") & "")     '// 출혈경향
            ' Jr3 and Jr4 are normalized, so any value other than "1" or "2", including empty,
            ' becomes "0".
            If Trim(Jr3) <> "1" And Trim(Jr3) <> "2" Then
                Jr3 = 0
            End If
            If Trim(Jr4) <> "1" And Trim(Jr4) <> "2" Then
                Jr4 = 0
            End If

            puUser = ""
            puDate = ""
            ' jr_etc5 holds a tab-separated user and date. Both are set only when at least two
            ' fields exist: "u1<TAB>20210701" gives puUser "u1" and puDate "20210701", while a
            ' value without a tab leaves both empty.
            tmpStr = Trim(dataReader("jr_etc5") & "")
            If Trim(tmpStr) <> "" Then
                jr_List_Arr = Split(tmpStr, Chr(9))
                If UBound(jr_List_Arr) > 0 Then
                    puUser = jr_List_Arr(0)
                    puDate = jr_List_Arr(1)
                End If
            End If

            Jr12 = Trim(dataReader("jr_etc12") & "")
            ' Val also returns fractions and negatives, so "0.5" or "-3" become "0" as well.
            If Val(Jr12) < 1 Then
                'jr_etc12 필드가 비어있거나 문자열이면 '0'으로 처리
                Jr12 = 0
            End If

            notInfectSupervision = Trim(dataReader("jr_etc25") & "")
        End If
        ' The reader is closed and disposed on both paths before the function returns.
        dataReader.Close()
        dataReader.Dispose()

    End Function
    '----------------------------------------------------------------------
    ' 간호일지 약처방(약검색 자료) 번호 가져오는 부분.
    Public Function jyAutoSeek(DbName As String, JyTbl As String, jrAuto As Double,
                               Saup As String, Ymd As String, Dup As Long, ysCode As String) As Double

        Dim sql As String

        Dim dt As New DataTable

        sql = ""
        ' The row is matched only on the parent log number and the date. Saup only selects the
        ' database.
        sql += vbLf & "SELECT jy_auto AS jyauto"
        sql = sql & vbLf & "FROM " & JyTbl & " "
        ' jrAuto is a Double and is concatenated unquoted as a number, e.g. 1234 becomes "1234".
        sql = sql & vbLf & "WHERE jy_jrauto = " & jrAuto & " "
        sql = sql & vbLf & "  AND jy_ymd = '" & EscapeSqlText(Ymd) & "' "

        dt = My_SELECT(myCon, sql, DbName & Saup)

        If dt.Rows.Count = 0 Then
            jyAutoSeek = 0
        Else
            ' The column is aliased jyauto but read as "jyAuto". DataTable column lookup falls
            ' back to a case-insensitive match, so it still resolves.
            jyAutoSeek = dt.Rows(0)("jyAuto")
        End If

        dt = Nothing

    End Function
    '----------------------------------------------------------------------
    ' 간호일지 약처방 상세(약검색 자료 상세) 번호 가져오는 부분.
    Public Function jiAutoSeek(DbName As String, jiTbl As String, jrAuto As Double, Saup As String, Ymd As String, ysCode As String, jyAuto As Double, Optional ByRef Changed As String = "") As Double

        Dim tmpStr As String
        Dim dt As New DataTable

        tmpStr = ""
        ' Finds the detail row whose jy_oauto equals the parent jyAuto, also matching the log
        ' number, date and drug code, and skips rows with jy_dc '1'.
        tmpStr = tmpStr & vbLf & "SELECT jy_auto, jy_changed "
        tmpStr = tmpStr & vbLf & "FROM " & jiTbl & ""
        tmpStr = tmpStr & vbLf & "WHERE jy_oauto = " & jyAuto & " "
        tmpStr = tmpStr & vbLf & "  AND jy_jrauto = " & jrAuto & " "
        tmpStr = tmpStr & vbLf & "  AND jy_ymd = '" & EscapeSqlText(Ymd) & "' "
        tmpStr = tmpStr & vbLf & "  AND jy_yscode = '" & EscapeSqlText(ysCode) & "'"
        tmpStr = tmpStr & vbLf & "  AND jy_dc <> '1'"

        ' Unlike jyAutoSeek, DbName is used without Saup appended.
        dt = My_SELECT(myCon, tmpStr, DbName)

        If dt.Rows.Count = 0 Then
            jiAutoSeek = 0
            ' When nothing is found, Changed becomes "0" by implicit conversion.
            Changed = 0
        Else
            jiAutoSeek = dt.Rows(0)("jy_auto")
            Changed = Trim(dt.Rows(0)("jy_changed") & "")
        End If

        dt = Nothing

    End Function

    '21-07-06 mdAutoSeek함수 추가
    Public Function mdAutoSeek(Saup As String, Chart As String, Ymd As String, jyAuto As Double, tHanbang As Boolean _
                               ) As Double
        Dim dt As DataTable '2021-07-06 추가
        Dim tbl As String
        Dim txSql As String
        ' tHanbang switches the query between the hmd and md tables, which have the same columns.
        tbl = If(tHanbang, "hmd", "md")
        mdAutoSeek = 0
        ' The interpolated string inserts only the table name. The other values are joined by
        ' concatenation, and jyAuto is compared unquoted. The result stays 0 when no row with
        ' md_dc other than '1' matches.
        txSql = $"
            SELECT md_auto FROM {tbl} 
            WHERE md_saup = '" & EscapeSqlText(Saup) & "' 
            AND md_chart = '" & EscapeSqlText(Chart) & "'
            AND md_ymd = '" & EscapeSqlText(Ymd) & "' 
            AND md_jyauto = " & jyAuto & "
            AND md_dc <> '1' "
        dt = My_SELECT(myCon, txSql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            mdAutoSeek = dt.Rows(0)("md_auto")
        End If
        dt.Dispose()
    End Function

    ' 수기마스터 약어코드의 해당 자료 가져오는 부분.
    Public Function skMyungSeek(Code As String, Ymd As String, tHanbang As Boolean, Optional ByRef Mansung As String = "", Optional ByRef Imperfect As String = "", Optional ByRef Jungji As String = "") As String

        Dim sql As String = ""
        Dim tbl As String = ""
        Dim dt As New DataTable

        ' tHanbang selects the hsk table instead of sk.
        tbl = "sk"
        If tHanbang Then tbl = "hsk"

        sql = ""
        sql += vbLf & "SELECT sk_kormyung, sk_engmyung, sk_mansung, sk_imperfect, sk_etc1"
        sql = sql & vbLf & "FROM " & tbl & " "
        ' Dots are removed from the code before matching, e.g. "AB.12" is searched as "AB12".
        sql = sql & vbLf & "WHERE sk_code = '" & EscapeSqlText(Replace(Code, ".", "")) & "' "
        ' Rows effective on or before Ymd are sorted newest first, so the first row is the version
        ' in force on that date.
        sql = sql & vbLf & "  AND sk_ymd <= '" & EscapeSqlText(Ymd) & "' "
        sql += vbLf & "ORDER BY sk_ymd DESC "

        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' When nothing is found, Jungji is set to "NOT", which marks a missing code apart from a
        ' real stop date.
        If dt.Rows.Count = 0 Then
            skMyungSeek = ""
            Mansung = ""
            Imperfect = "0"
            Jungji = "NOT"
        Else
            ' Setup84 "Y" returns the English name. Otherwise the Korean name is returned.
            If UCase(Trim(WSREC.Setup84)) = "Y" Then
                skMyungSeek = Trim(dt.Rows(0)("sk_engmyung") & "")
            Else
                skMyungSeek = Trim(dt.Rows(0)("sk_kormyung") & "")
            End If

            Mansung = Trim(dt.Rows(0)("sk_mansung") & "")
            Imperfect = Trim(dt.Rows(0)("sk_imperfect") & "")
            Jungji = Trim(dt.Rows(0)("sk_etc1") & "")
            ' An empty stop date becomes "99991231", which sorts after any real yyyyMMdd date when
            ' compared as text.
            If Trim(Jungji) = "" Then Jungji = "99991231"
        End If

        dt = Nothing

    End Function

    ''' <summary>
    ''' Returns bl_auto from besiklist for the site, chart and date, or 0 when there is none. This
    ''' query has no dc filter.
    ''' </summary>
    Public Function blAutoSeek(Saup As String, Chart As String, Ymd As String) As Double

        Dim tmpStr As String
        Dim dt As New DataTable

        tmpStr = ""
        tmpStr += vbLf & "SELECT bl_auto"
        tmpStr += vbLf & "FROM besiklist "
        tmpStr = tmpStr & vbLf & "WHERE bl_saup = '" & EscapeSqlText(Saup) & "' "
        tmpStr = tmpStr & vbLf & "  AND bl_chart = '" & EscapeSqlText(Chart) & "' "
        tmpStr = tmpStr & vbLf & "  AND bl_ymd = '" & EscapeSqlText(Ymd) & "' "

        dt = My_SELECT(myCon, tmpStr, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            blAutoSeek = 0
        Else
            blAutoSeek = dt.Rows(0)("bl_auto")
        End If

        dt = Nothing

    End Function

    ''' <summary>
    ''' Only between just after midnight and 02:00 is twoDays set and are Fymd and Eymd overwritten.
    ''' At other times twoDays is False and Fymd and Eymd keep the caller's values.
    ''' </summary>
    Public Sub AutoYmd(Ymd As String, ByRef twoDays As Boolean, ByRef Fymd As String, ByRef Eymd As String)

        Dim nowTime As String = ""

        Dim endY As Integer
        Dim endM As Integer
        Dim endD As Integer

        twoDays = False

        ' The comparison is on six-digit text, so exactly "000000" is excluded and "020000" is
        ' included.
        nowTime = Format(Now, "HHmmss")

        ' 0~ 2시까지 오전인 경우
        If Trim(nowTime) > "000000" And Trim(nowTime) <= "020000" Then
            Eymd = Format(DateTime.Now, "yyyyMMdd")

            endY = Mid(Eymd, 1, 4)
            endM = Mid(Eymd, 5, 2)
            ' For the first day of a month, the day is taken from NalsuGaesan2 for the previous
            ' month. For example, 20210101 becomes year 2020, month 12, and NalsuGaesan2(2020,
            ' 12).
            endD = CInt(Mid(Eymd, 7, 2)) - 1

            If endD < 1 Then
                endM = endM - 1

                If endM < 1 Then
                    endM = 12
                    endY = endY - 1
                End If

                endD = NalsuGaesan2(endY, endM)
            End If

            ' The result is rebuilt as zero-padded yyyyMMdd, e.g. 2021, 2, 28 becomes "20210228".
            Fymd = Format(endY, "0000") & Format(endM, "00") & Format(endD, "00")
            twoDays = True        '2021-08-31 (오후2시이전에 저장했어도 idw.ShowDialog()시 첫번째파라메타(jrYmd)가 로컬일자로 가기때문에 필요
            ' The window is kept only if Ymd is yesterday or today. For example, at 01:00 on
            ' 20210302 with Ymd 20210301, Fymd is 20210301, Eymd is 20210302 and twoDays is True.
            ' Any other Ymd clears all three outputs.
            If Trim(Ymd) <> Trim(Fymd) And
               Trim(Ymd) <> Trim(Eymd) Then
                twoDays = False
                Fymd = ""
                Eymd = ""
            End If
        End If

    End Sub

    '28-07-05 Yak_JojeYN함수 추가
    Public Function Yak_JojeYN(jrAuto As Double, jyAuto As Double, Chart As String _
                       , Ymd As String, ysCode As String) As Boolean
        ' The table is chosen per month from Ymd, e.g. Ymd 20210706 reads table ch202107.
        Dim ym = "ch" & Mid(Ymd, 1, 6)
        Yak_JojeYN = False
        Dim dt As New DataTable
        Dim tmpStr As String
        tmpStr = ""
        tmpStr = tmpStr & vbLf & "SELECT ch_joje"
        tmpStr = tmpStr & vbLf & "FROM " & ym & ""
        ' jrAuto and jyAuto are compared as quoted text here, unlike the other lookups.
        tmpStr = tmpStr & vbLf & "WHERE ch_jrauto = '" & jrAuto & "'"
        tmpStr = tmpStr & vbLf & "  AND ch_jyauto = '" & jyAuto & "'"
        tmpStr = tmpStr & vbLf & "  AND ch_chart = '" & EscapeSqlText(Chart) & "'"
        tmpStr = tmpStr & vbLf & "  AND ch_ymd = '" & EscapeSqlText(Ymd) & "'"
        tmpStr = tmpStr & vbLf & "  AND ch_yscode = '" & EscapeSqlText(ysCode) & "'"
        dt = My_SELECT(myCon, tmpStr, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            '28-07-05 ch_by,ch_out이 정상처방인경우 제외하기위해
            If dt.Rows(0)("ch_joje") = "0" Then
                Yak_JojeYN = False
            Else
                Yak_JojeYN = True
            End If
        Else
            Yak_JojeYN = False
        End If
        dt = Nothing
    End Function

    '21-09-02 원무연동 환자요양기호 (gd_auto) 가져오기 추가
    Public Function gdAutoSeek(gdTbl As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Jinchal As String, Ymd As String, Gubun As String, SebuGubun As String) As Double

        Dim dt As New DataTable
        Dim tmpStr As String

        ' Matches billing rows by site, Weibgu, chart and Yuhyung, and adds Jinchal under the same
        ' site settings as jrAutoSeek.
        tmpStr = ""
        tmpStr += vbLf & "SELECT gd_auto"
        tmpStr = tmpStr & vbLf & "FROM " & gdTbl & " "
        tmpStr = tmpStr & vbLf & "WHERE gd_saup = '" & EscapeSqlText(Saup) & "' "
        tmpStr = tmpStr & vbLf & "  AND gd_weibgu = '" & EscapeSqlText(Weibgu) & "' "
        tmpStr = tmpStr & vbLf & "  AND gd_chart = '" & EscapeSqlText(Chart) & "' "
        tmpStr = tmpStr & vbLf & "  AND gd_yuhyung = '" & EscapeSqlText(Yuhyung) & "' "

        '환자등록창 구분 기능을 사용할 경우 (간호일지, 환자별진료상세
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
            tmpStr = tmpStr & vbLf & "  AND gd_jinchal = '" & EscapeSqlText(Jinchal) & "' "
        End If

        ' The Select Case has only Case Else, so the date filter is added for every Saup.
        Select Case Saup
            Case Else
                tmpStr = tmpStr & vbLf & "  AND gd_ymd = '" & EscapeSqlText(Ymd) & "' "
        End Select

        tmpStr = tmpStr & vbLf & "  AND gd_gubun = '" & EscapeSqlText(Gubun) & "' "
        tmpStr = tmpStr & vbLf & "  AND gd_sebugubun = '" & EscapeSqlText(SebuGubun) & "' "
        tmpStr = tmpStr & vbLf & "  AND gd_dc <> '1' "

        ' gdTbl names the table, and the query runs against WSREC.DBDir rather than a
        ' site-specific database.
        dt = My_SELECT(myCon, tmpStr, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            gdAutoSeek = 0
        Else
            gdAutoSeek = dt.Rows(0)("gd_auto")
        End If

        dt = Nothing

    End Function

    '21-10-06 최대 처방변경 차수 가져오기 추가
    Public Function MaxGyobuQuery(DbName As String, kbTbl As String, Saup As String, Ymd As String) As Integer

        Dim dataReader As MySqlDataReader
        Dim sql As String = ""

        ' The result is the highest kb_gyobu for the date plus 1. IFNULL turns "no rows" into 0,
        ' which gives 1, and a maximum of 3 gives 4. Saup only selects the database, not the rows.
        MaxGyobuQuery = 1

        sql = String.Format("SELECT IFNULL(MAX(kb_gyobu), 0) as Gyobu
                FROM {0} 
                WHERE kb_ymd = '{1}' ",
                            kbTbl, EscapeSqlText(Ymd))
        dataReader = MyReader(myCon, sql, DbName & Saup)

        If dataReader.HasRows Then
            dataReader.Read()
            MaxGyobuQuery += dataReader("Gyobu")
        End If
        dataReader.Close()
        dataReader.Dispose()

    End Function

    Public Function DDTABLESeek(Chart As String, Optional tHanbang As Boolean = False) As String

        Dim dotChart As String = ""

        ' A numeric chart is rounded to the next multiple of 1000 above it. "12345" becomes 13000
        ' and then "00013000", and "12000" also becomes 13000. A non-numeric chart is used as is.
        If IsNumeric(Chart) Then
            dotChart = (CLng(Chart) \ 1000 + 1) * 1000
            dotChart = Format(CInt(dotChart), "00000000")
        Else
            dotChart = Chart
        End If

        ' The prefix "hd" or "d" is put before the padded number, e.g. "d00013000".
        If tHanbang = True Then
            DDTABLESeek = "hd" & dotChart
        Else
            DDTABLESeek = "d" & dotChart
        End If

    End Function

    '21-09-13 이전일자 가져오기 추가
    Public Function prevYmdSeek(Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Ymd As String, it10 As String, tHanbang As Boolean, Optional Mansung As String = "") As String

        Dim dataReader As MySqlDataReader
        Dim sql As String = ""
        Dim dotTable As String = ""
        Dim firstDate As String = ""
        Dim Jyear As Double = 0
        Dim MAppToday As DateTime

        prevYmdSeek = ""

        ' With Mansung "0", the window starts 29 days before Ymd, so it is 30 days including Ymd,
        ' e.g. 20210331 starts at 20210302. With "1" it starts 89 days before Ymd. In other cases
        ' firstDate stays empty unless Weibgu is "1".
        If Trim(Mansung) = "0" Then
            ' 코드마다 정해진 이전내역이 없으면 30일로 세팅

            Jyear = Val(Ymd)         ' 년월일을 숫자로 변환
            ' Val(Ymd) turns 20210706 into a number, formats it as "2021-07-06", and converts it
            ' implicitly to DateTime under Option Strict Off.
            MAppToday = Jyear.ToString("0000-00-00")     ' 일자로 변환 (000년 00월 00일)
            MAppToday = MAppToday.AddDays(-29)     ' -29일
            firstDate = MAppToday.ToString("yyyyMMdd")
        ElseIf Trim(Mansung) = "1" Then
            ' 코드마다 정해진 이전내역이 없으면 90일로 세팅

            Jyear = Val(Ymd)         ' 년월일을 숫자로 변환
            MAppToday = Jyear.ToString("0000-00-00")     ' 일자로 변환 (000년 00월 00일)
            MAppToday = MAppToday.AddDays(-89)     ' -89일
            firstDate = MAppToday.ToString("yyyyMMdd")
        ElseIf Trim(Weibgu) = "1" Then
            ' 외래환자는 이전일자가 이번 진료일이면 안됨
            If Trim(it10) = "" Then
                ' 이전일자가 없으면 이번 진료일로 세팅
                firstDate = Ymd
            Else
                ' 이전일자를 가져옴
                firstDate = it10
            End If
        End If

        ' The visit table for this chart's block of 1000 is chosen by DDTABLESeek.
        dotTable = DDTABLESeek(Chart, tHanbang)

        sql = String.Format("SELECT dd_ymd FROM {0} 
                WHERE dd_saup = '{1}' 
                AND dd_weibgu = '{2}' 
                AND dd_chart = '{3}' 
                AND dd_yuhyung = '{4}' 
                AND dd_gubun = 'C' ",
                            dotTable, EscapeSqlText(Saup), EscapeSqlText(Weibgu), EscapeSqlText(Chart), EscapeSqlText(Yuhyung))

        ' With Mansung "0" or "1", the range is firstDate inclusive up to Ymd exclusive. With "2",
        ' any earlier date matches.
        If Trim(Mansung) = "0" Or Trim(Mansung) = "1" Then
            ' 단일코드에 Setting된 전일/전월 데이터 찾기
            sql = sql & String.Format(" AND dd_ymd >= '{0}' 
                      AND dd_ymd < '{1}' ",
                               EscapeSqlText(firstDate), EscapeSqlText(Ymd))
        ElseIf Trim(Mansung) = "2" Then

            sql = sql & String.Format(" AND dd_ymd < '{0}' ", EscapeSqlText(Ymd))

        Else

            ' In the fallback case, an empty firstDate sets no real lower bound, because every
            ' non-empty dd_ymd is at least ''.
            sql = sql & String.Format(" AND dd_ymd >= '{0}' ", EscapeSqlText(firstDate))

            ' Inpatients need a date strictly before Ymd. Others are compared by month, so with
            ' Ymd 20210715 any date in July 2021, including Ymd itself, still matches.
            If Trim(Weibgu) = "2" Then
                ' 입원
                sql = sql & String.Format(" AND dd_ymd < '{0}' ", EscapeSqlText(Ymd))
            Else
                ' 외래
                sql = sql & String.Format(" AND mid(dd_ymd,1, 6) <= '{0}' ", EscapeSqlText(Mid(Ymd, 1, 6)))
            End If
        End If

        ' Sorting newest first makes the first row the latest matching visit. With no rows, the
        ' result stays empty.
        sql = sql & " ORDER BY dd_ymd DESC "

        dataReader = MyReader(myCon, sql, WSREC.DBDir)

        If dataReader.HasRows = False Then
        Else
            dataReader.Read()
            prevYmdSeek = Trim(dataReader("dd_ymd") & "")
        End If
        dataReader.Close()
        dataReader.Dispose()


    End Function

    Public Function ysRepSeek(Hanbang As Boolean, ByRef ysCode As String, Ymd As String,
                              Optional notMessage As Boolean = False,
                              Optional nameCheck As Boolean = False,
                              Optional ByRef ysMyung As String = "") As Boolean

        Dim tmpStr As String
        Dim dt As DataTable

        ' For Hanbang the function returns True at once and leaves ysCode unchanged.
        If Hanbang Then
            ysRepSeek = True
            Exit Function
        End If

        ' The stop check runs only when nameCheck is False, and a stopped code ends the function
        ' with False.
        If nameCheck = False Then        '2021-07-01 ysMyung은 ByRef Optional객체로 수정 
            If Not ysStopSeek(Hanbang, ysCode, Ymd, notMessage) Then
                ysRepSeek = False
                Exit Function
            End If
        End If

        ' The replacement code in force on Ymd is the newest ysrep row dated on or before it. When
        ' one exists, ysCode is overwritten through ByRef. The function returns True whether or
        ' not a replacement exists.
        tmpStr = " SELECT yr_rcode, yr_rname "
        tmpStr += " FROM ysrep "
        tmpStr = tmpStr & " WHERE yr_code = '" & EscapeSqlText(ysCode) & "' "
        tmpStr = tmpStr & " AND yr_ymd <= '" & EscapeSqlText(Ymd) & "' "
        tmpStr += " ORDER BY yr_ymd DESC "

        dt = My_SELECT(myCon, tmpStr, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            ysCode = Trim(dt.Rows(0)("yr_rcode") & "")

            If nameCheck = True Then                    '2021-07-01
                ysMyung = Trim(dt.Rows(0)("yr_rname") & "")
            End If
        End If

        dt.Dispose()
        dt = Nothing

        ysRepSeek = True

    End Function

    ' 대체사용중지여부 확인
    Public Function ysStopSeek(Hanbang As Boolean, ysCode As String, Ymd As String, Optional notMessage As Boolean = False) As Boolean
        Dim dt As New DataTable

        Dim tmpStr As String
        Dim tmpJungji As String = ""
        Dim tmpEtc7 As String = ""
        Dim tmpTbl As String = ""

        ' Hanbang selects the hys table instead of ys.
        If Hanbang Then
            tmpTbl = "hys"
        Else
            tmpTbl = "ys"
        End If

        tmpStr = ""
        tmpStr += vbLf & "SELECT ys_jungji, ys_etc7"
        tmpStr = tmpStr & vbLf & "FROM " & tmpTbl & ""
        tmpStr = tmpStr & vbLf & "WHERE ys_code = '" & EscapeSqlText(ysCode) & "'"

        dt = My_SELECT(myCon, tmpStr, WSREC.DBDir)
        ' An unknown code returns False without a message.
        If dt.Rows.Count = 0 Then
            ysStopSeek = False
            Exit Function
        End If

        tmpJungji = Trim(dt.Rows(0)("ys_jungji") & "")
        ' The code counts as stopped when the stop date is set and is not after Ymd as text, e.g.
        ' stop 20210601 with Ymd 20210706.
        If Trim(tmpJungji) <> "" And Trim(tmpJungji) <= Trim(Ymd) Then
            tmpEtc7 = Trim(dt.Rows(0)("ys_etc7") & "")
            If Trim(tmpEtc7) <> "" Then tmpEtc7 = " 안내 : " & tmpEtc7
            If notMessage = False Then
                ' CInt with this format turns 20210601 into "2021년 06월 01일". The ys_etc7 note, if
                ' any, is appended after a blank line.
                Msg("입력하신 코드(" & ysCode & ") 는 " & Format(CInt(tmpJungji), "0000년 00월 00일") & "에 사용중지되었습니다.!!" & vbCrLf & vbCrLf & tmpEtc7, MessageBoxButtons.OK, 1, "")
            End If
            ysStopSeek = False
            Exit Function
        End If

        ysStopSeek = True

        dt = Nothing

    End Function

    ''' <summary>
    ''' Nothing becomes an empty string before MySqlHelper.EscapeString escapes quotes and
    ''' backslashes for use inside single-quoted SQL literals.
    ''' </summary>
    Private Function EscapeSqlText(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

End Module
