' Database lookup and setup helpers that each build a MySQL query from escaped string arguments,
' run it on the shared myCon connection through MyReader or My_SELECT, and reduce the result to a
' flag, a single value or a next sequence number. The schema is taken from WSREC settings, or is a
' DbName or directory prefix followed by Saup. Table names are often derived from a date string,
' using a year or year-month suffix, and a tHanbang flag switches to the h-prefixed counterpart
' table. jinryoTableCheck gathers the per-period tables a date needs and passes them to
' TableCreate. EMRSignRequest creates a yearly sign table, inserts a row, reads its new id back
' through esAutoSeek and stores the signature image in that row.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup

Partial Module modDataSeek
    ''' <summary>
    ''' Returns True after showing a message when any sn number found for these keys and dates has a
    ''' row in cash or card with ca_cancel '0'. It returns False when there are no sn rows or none
    ''' of them match. The sn table is chosen from the first four characters of StartYmd, so
    ''' StartYmd '20240315' queries sn2024, and only the start year's table is searched.
    ''' </summary>
    Function SunapAuthCheck(Saup As String, Weibgu As String, Chart As String,
                            Yuhyung As String, Jinchal As String, StartYmd As String, Endymd As String) As Boolean
        Dim SunapQuery As String = ""
        Dim SunapReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim tNumber As String
        Dim mList As List(Of String)

        SunapQuery = String.Format("SELECT sn_number FROM sn{0}
                WHERE sn_saup = '{1}' 
                AND sn_weibgu = '{2}' 
                AND sn_chart = '{3}' 
                AND sn_yuhyung = '{4}' 
                AND sn_jinchal = '{5}' 
                AND sn_jymd >= '{6}' 
                AND sn_jymd <= '{7}' ", Mid(StartYmd, 1, 4), EscapeLiteral(Saup), EscapeLiteral(Weibgu), EscapeLiteral(Chart), EscapeLiteral(Yuhyung), EscapeLiteral(Jinchal), EscapeLiteral(StartYmd), EscapeLiteral(Endymd))

        ' The reader is drained into mList and closed before the per-number queries, because those
        ' open new readers on the same myCon connection, and a MySQL connection allows only one
        ' open reader at a time.
        SunapReader = MyReader(myCon, SunapQuery, WSREC.DBDir)
        If SunapReader.HasRows = True Then
            mList = New List(Of String)

            While SunapReader.Read
                ' Appending "" turns a DBNull sn_number into an empty string instead of failing
                ' the conversion.
                mList.Add(SunapReader("sn_number") & "")

            End While

            SunapReader.Close()
            SunapReader.Dispose()

            For Each tNumber In mList

                ' Each follow-up query repeats every original key, applies the same date range to
                ' ca_ymd and matches ca_number to the current sn number. Cash is checked before
                ' card, and the first match ends the whole search.
                SunapQuery = String.Format("SELECT 1 FROM cash
                        WHERE ca_saup = '{0}' 
                        AND ca_weibgu = '{1}' 
                        AND ca_chart = '{2}' 
                        AND ca_yuhyung = '{3}' 
                        AND ca_jinchal = '{4}' 
                        AND ca_ymd >= '{5}' 
                        AND ca_ymd <= '{6}' 
                        AND ca_number = '{7}' 
                        AND ca_cancel ='0' ", EscapeLiteral(Saup), EscapeLiteral(Weibgu), EscapeLiteral(Chart), EscapeLiteral(Yuhyung), EscapeLiteral(Jinchal), EscapeLiteral(StartYmd), EscapeLiteral(Endymd), EscapeLiteral(tNumber))
                SunapReader = MyReader(myCon, SunapQuery, WSREC.DBDir)
                If SunapReader.HasRows = True Then
                    ' The reader is closed before the early return so the connection can run the
                    ' next query.
                    SunapReader.Close()
                    SunapReader.Dispose()

                    Msg("현금영수증 승인내역이 존재 합니다. " & vbCrLf & vbCrLf & "현금영수증 승인 취소를 먼저 하세요!")

                    Return True
                End If

                SunapReader.Close()
                SunapReader.Dispose()

                SunapQuery = String.Format("SELECT 1 FROM card
                        WHERE ca_saup = '{0}' 
                        AND ca_weibgu = '{1}' 
                        AND ca_chart = '{2}' 
                        AND ca_yuhyung = '{3}' 
                        AND ca_jinchal = '{4}' 
                        AND ca_ymd >= '{5}' 
                        AND ca_ymd <= '{6}' 
                        AND ca_number = '{7}' 
                        AND ca_cancel ='0' ", EscapeLiteral(Saup), EscapeLiteral(Weibgu), EscapeLiteral(Chart), EscapeLiteral(Yuhyung), EscapeLiteral(Jinchal), EscapeLiteral(StartYmd), EscapeLiteral(Endymd), EscapeLiteral(tNumber))
                SunapReader = MyReader(myCon, SunapQuery, WSREC.DBDir)
                If SunapReader.HasRows = True Then
                    SunapReader.Close()
                    SunapReader.Dispose()

                    Msg("신용카드 승인내역이 존재 합니다. " & vbCrLf & vbCrLf & "신용카드 승인 취소를 먼저 하세요!")

                    Return True
                End If

                SunapReader.Close()
                SunapReader.Dispose()

            Next
        Else
            ' The no-rows path also closes the reader, so every path leaves myCon free.
            SunapReader.Close()
            SunapReader.Dispose()
        End If


        Return False

    End Function

    ''' <summary>
    ''' True when the mc code (hmc when tHanbang is set) has mc_hmcode '97' and is not stopped as of
    ''' Ymd. An empty mc_jungji means never stopped; otherwise it must sort after Ymd as text. For
    ''' example, jungji '20240301' with Ymd '20240215' counts as active, so both values must use the
    ''' same fixed-width format.
    ''' </summary>
    Public Function PRNMcCheck(mcCode As String, Ymd As String, tHanbang As Boolean) As Boolean
        Dim dr As New DataTable
        Dim mcQuery As String
        Dim mcTbl As String = ""

        mcTbl = "mc"
        If tHanbang = True Then mcTbl = "hmc"


        mcQuery = ""
        mcQuery = mcQuery & vbLf & "SELECT mc_hmcode, mc_myung"
        mcQuery = mcQuery & vbLf & "FROM " & mcTbl & " "
        mcQuery = mcQuery & vbLf & "WHERE mc_code = '" & EscapeLiteral(mcCode) & "' "
        mcQuery = mcQuery & vbLf & "  AND ( mc_jungji = ''  OR mc_jungji > '" & EscapeLiteral(Ymd) & "' ) "
        mcQuery = mcQuery & vbLf & "  AND mc_hmcode = '97' "
        dr = My_SELECT(myCon, mcQuery, modCommon.WSREC.DBDir)
        If dr.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Splits a pipe-delimited value into six fields in the order male low, male high, female low,
    ''' female high, child low, child high. For example, '1|5|2|6|0|3' sets maleLow '1' and maleHigh
    ''' '5'.
    ''' </summary>
    Private Function normalRangeCheck(normalRange As String,
                                      ByRef maleHigh As String, ByRef maleLow As String,
                                      ByRef femaleHigh As String, ByRef femaleLow As String,
                                      ByRef childHigh As String, ByRef childLow As String) As Boolean
        Dim aString() As String

        ' All outputs are cleared first, so a False return from blank input or a field count other
        ' than six (UBound not 5) leaves them empty.
        maleHigh = ""
        maleLow = ""
        femaleHigh = ""
        femaleLow = ""
        childHigh = ""
        childLow = ""

        If Trim(normalRange) = "" Then Return False

        aString = Split(normalRange, "|")

        If UBound(aString) <> 5 Then Return False

        maleLow = aString(0)
        maleHigh = aString(1)
        femaleLow = aString(2)
        femaleHigh = aString(3)
        childLow = aString(4)
        childHigh = aString(5)


        normalRangeCheck = True
    End Function

    ''' <summary>
    ''' Matches kt_code in two parts: characters 1-2 must equal Gubun and characters 3-4 must equal
    ''' Code. Gubun '01' with Code '23' matches a kt_code starting '0123'. Returns the trimmed name
    ''' from the first row, or an empty string.
    ''' </summary>
    Public Function ktNameSeek(Gubun As String, Code As String, tHanbang As Boolean) As String
        Dim dr As New DataTable
        Dim ktQuery As String
        Dim ktTbl As String = ""


        ktTbl = "kt"
        If tHanbang = True Then
            ktTbl = "hkt"
        End If

        ktQuery = ""
        ktQuery = ktQuery & vbLf & "SELECT kt_myung"
        ktQuery = ktQuery & vbLf & "FROM " & ktTbl & " "
        ktQuery = ktQuery & vbLf & "WHERE LEFT(kt_code, 2) = '" & EscapeLiteral(Gubun) & "' "
        ktQuery = ktQuery & vbLf & "  AND MID(kt_code, 3, 2) = '" & EscapeLiteral(Code) & "' "
        dr = My_SELECT(myCon, ktQuery, modCommon.WSREC.DBDir)

        If dr.Rows.Count = 0 Then
            ktNameSeek = ""
        Else
            ktNameSeek = Trim(dr.Rows(0)("kt_myung") & "")
        End If

        dr = Nothing
    End Function


    ''' <summary>
    ''' Gives the next dup number for a chart on a date: the highest md_dup plus one. IFNULL turns
    ''' an empty set into 0, so the first entry gets 1, and existing dups 1 and 2 give 3.
    ''' </summary>
    Public Function mdMaxDupSeek(Saup As String, Chart As String, Ymd As String, tHanbang As Boolean) As Long
        Dim dr As New DataTable
        Dim mQuery As String
        Dim mdTbl As String

        mdTbl = "md"
        If tHanbang = True Then
            mdTbl = "hmd"
        End If

        mQuery = ""
        mQuery = mQuery & vbLf & "SELECT IFNULL(MAX(md_dup), 0) AS maxdup"
        mQuery = mQuery & vbLf & "FROM " & mdTbl & " "
        mQuery = mQuery & vbLf & "WHERE md_chart = '" & EscapeLiteral(Chart) & "' "
        mQuery = mQuery & vbLf & "  AND md_ymd = '" & EscapeLiteral(Ymd) & "' "
        dr = My_SELECT(myCon, mQuery, modCommon.WSREC.DBDir)

        If dr.Rows.Count = 0 Then
            mdMaxDupSeek = 1
        ElseIf IsDBNull(dr.Rows(0)("maxdup")) Then
            mdMaxDupSeek = 1
        Else
            ' With Option Strict Off, the object value is added to 1 before CLng converts the sum.
            mdMaxDupSeek = CLng(dr.Rows(0)("maxdup") + 1)
        End If


        dr = Nothing
    End Function

    ''' <summary>
    ''' Unlike mdMaxDupSeek, this returns the current highest jy_dup without adding one, and 0 when
    ''' none exists. Rows with jy_dc '1' are left out of the maximum. The schema name is DbName
    ''' followed by Saup.
    ''' </summary>
    Public Function jyMaxDupSeekFromChart(DbName As String, jyTbl As String, Saup As String,
                                          Weibgu As String, Chart As String, Yuhyung As String,
                                          Jinchal As String, Ymd As String) As Long
        Dim dr As New DataTable
        Dim mQuery As String

        mQuery = " SELECT IFNULL(MAX(jy_dup), 0) AS maxdup FROM " & jyTbl & " "
        mQuery = mQuery & " WHERE jy_saup = '" & EscapeLiteral(Saup) & "' "
        mQuery = mQuery & " AND jy_weibgu = '" & EscapeLiteral(Weibgu) & "' "
        mQuery = mQuery & " AND jy_chart = '" & EscapeLiteral(Chart) & "' "
        mQuery = mQuery & " AND jy_yuhyung = '" & EscapeLiteral(Yuhyung) & "' "
        mQuery = mQuery & " AND jy_jinchal = '" & EscapeLiteral(Jinchal) & "' "
        mQuery = mQuery & " AND jy_ymd = '" & EscapeLiteral(Ymd) & "' "
        mQuery = mQuery & " AND jy_dc <> '1' "
        dr = My_SELECT(myCon, mQuery, DbName & Saup)

        If dr.Rows.Count = 0 Then
            jyMaxDupSeekFromChart = 0
        ElseIf IsDBNull(dr.Rows(0)("maxdup")) Then
            jyMaxDupSeekFromChart = 0
        Else
            jyMaxDupSeekFromChart = CLng(dr.Rows(0)("maxdup"))
        End If

        dr = Nothing
    End Function

    ''' <summary>
    ''' Returns the highest jy_milto for the keys, or 0. Omitted optional filters default to empty
    ''' strings but are still applied as equality tests, so an omitted argument matches only rows
    ''' whose column is empty, not every row.
    ''' </summary>
    Public Function jyMaxSeqSeekFromChart(DbName As String, jyTbl As String, Saup As String,
                                          Optional Weibgu As String = "", Optional Chart As String = "",
                                          Optional Yuhyung As String = "",
                                          Optional Jinchal As String = "", Optional Ymd As String = "") As Long
        Dim jyQuery As String
        Dim jyReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim MaxSeq As Integer = 0


        jyQuery = "SELECT IFNULL(MAX(jy_milto), 0) AS maxseq 
                FROM " & jyTbl & " 
                WHERE jy_saup = '" & EscapeLiteral(Saup) & "'
                AND jy_weibgu = '" & EscapeLiteral(Weibgu) & "' 
                AND jy_chart = '" & EscapeLiteral(Chart) & "' 
                AND jy_yuhyung = '" & EscapeLiteral(Yuhyung) & "' 
                AND jy_jinchal = '" & EscapeLiteral(Jinchal) & "' 
                AND jy_ymd = '" & EscapeLiteral(Ymd) & "' "

        jyReader = MyReader(myCon, jyQuery, DbName & Saup)

        ' MAX without GROUP BY always yields one row, and IFNULL makes it 0 when nothing matches,
        ' so MaxSeq is 0 in that case.
        If jyReader.HasRows = True Then
            jyReader.Read()
            MaxSeq = CInt(jyReader("maxseq"))
        End If

        jyReader.Close()
        jyReader.Dispose()

        Return MaxSeq
    End Function

    ''' <summary>
    ''' Returns True when the ys code cannot be used on Ymd: either the code has no row, or
    ''' ys_jungji is set and is on or before Ymd in text order. For example, jungji '20240101' with
    ''' Ymd '20240101' counts as stopped, while a blank jungji means never stopped. The message
    ''' shows only when showMessage is True.
    ''' </summary>
    Public Function ysEndSeek(ysCode As String, Ymd As String, tHanbang As Boolean, Optional ysMyung As String = "", Optional showMessage As Boolean = True) As Boolean
        Dim dr As New DataTable
        Dim ysTbl As String = ""
        Dim ysQuery As String
        Dim jungJi As String = ""
        Dim Ending As Boolean = False

        ysTbl = "ys"
        If tHanbang = True Then ysTbl = "hys"


        Ending = False

        ysQuery = ""
        ysQuery = ysQuery & vbLf & "SELECT ys_jungji"
        ysQuery = ysQuery & vbLf & "FROM " & ysTbl & " "
        ysQuery = ysQuery & vbLf & "WHERE ys_code = '" & EscapeLiteral(ysCode) & "' "
        dr = My_SELECT(myCon, ysQuery, modCommon.WSREC.DBDir)
        If dr.Rows.Count = 0 Then
            Ending = True
        Else
            ' Appending "" turns a DBNull ys_jungji into an empty string before Trim.
            jungJi = Trim(dr.Rows(0)("ys_jungji") & "")

            If Trim(jungJi) <> "" Then
                If Trim(jungJi) <= Trim(Ymd) Then

                    Ending = True

                    If showMessage Then
                        ' CInt needs jungJi to be numeric text. The format mask splits an
                        ' eight-digit yyyymmdd value into year, month and day segments for
                        ' display.
                        Msg(ysMyung & "(" & ysCode & ")" & "는 " & Format(CInt(jungJi), "0000년 00월 00일") & "에 사용 중지 되었습니다.!!")
                    End If

                End If
            End If

        End If

        Return Ending
    End Function

    ''' <summary>
    ''' Returns fd_auto from the first fd row that matches jyAuto and the Saup, date, chart and ys
    ''' code, or 0 when none matches. jyAuto goes into the SQL as a bare number without quotes.
    ''' </summary>
    Public Function fdAutoSeek(Saup As String, Ymd As String, Chart As String, ysCode As String, Dup As Integer, jrAuto As Double, jyAuto As Double) As Double
        Dim dr As New DataTable
        Dim mQuery As String
        mQuery = ""
        mQuery = mQuery & vbLf & "SELECT fd_auto FROM fd "
        mQuery = mQuery & vbLf & "WHERE fd_jyauto = " & jyAuto & " "
        mQuery = mQuery & vbLf & "  AND fd_saup = '" & EscapeLiteral(Saup) & "' "
        mQuery = mQuery & vbLf & "  AND fd_ymd = '" & EscapeLiteral(Ymd) & "' "
        mQuery = mQuery & vbLf & "  AND fd_chart = '" & EscapeLiteral(Chart) & "' "
        mQuery = mQuery & vbLf & "  AND fd_yscode = '" & EscapeLiteral(ysCode) & "' "
        dr = My_SELECT(myCon, mQuery, modCommon.WSREC.DBDir)

        If dr.Rows.Count = 0 Then
            fdAutoSeek = 0
        Else
            fdAutoSeek = dr.Rows(0)("fd_auto")
        End If
        dr = Nothing
    End Function

    ''' <summary>
    ''' Finds the progressnote row with prog_dup 1 and prog_dc other than '1' for the keys, returns
    ''' its prog_auto and fills oProgress and oprogTime through ByRef. When nothing matches, the
    ''' String result becomes "0" and both outputs are cleared.
    ''' </summary>
    Public Function progAutoSeek(progGubun As String, Saup As String, Weibgu As String,
                                 Chart As String, Yuhyung As String, Jinchal As String,
                                 Ymd As String,
                                 Optional ByRef oProgress As String = "", Optional ByRef oprogTime As String = "") As String
        Dim dr As New DataTable
        Dim mQuery As String
        mQuery = ""
        mQuery = mQuery & vbLf & "SELECT prog_auto, prog_progress, prog_time"
        mQuery = mQuery & vbLf & "FROM progressnote "
        mQuery = mQuery & vbLf & "WHERE prog_gubun = '" & EscapeLiteral(progGubun) & "' "
        mQuery = mQuery & vbLf & "  AND prog_saup = '" & EscapeLiteral(Saup) & "' "
        mQuery = mQuery & vbLf & "  AND prog_weibgu = '" & EscapeLiteral(Weibgu) & "' "
        mQuery = mQuery & vbLf & "  AND prog_chart = '" & EscapeLiteral(Chart) & "' "
        mQuery = mQuery & vbLf & "  AND prog_yuhyung = '" & EscapeLiteral(Yuhyung) & "' "
        mQuery = mQuery & vbLf & "  AND prog_jinchal = '" & EscapeLiteral(Jinchal) & "' "
        mQuery = mQuery & vbLf & "  AND prog_ymd = '" & EscapeLiteral(Ymd) & "' "
        mQuery = mQuery & vbLf & "  AND prog_dup = 1 "
        mQuery = mQuery & vbLf & "  AND prog_dc <> '1' "
        dr = My_SELECT(myCon, mQuery, modCommon.WSREC.DBDir)

        If dr.Rows.Count = 0 Then
            progAutoSeek = 0
            oProgress = ""
            oprogTime = ""
        Else
            progAutoSeek = dr.Rows(0)("prog_auto")
            oProgress = SqlStr(RTrim(dr.Rows(0)("prog_progress") & ""), 0)
            oprogTime = Trim(dr.Rows(0)("prog_time") & "")
        End If
        dr = Nothing
    End Function

    ''' <summary>
    ''' Builds the list of tables that Ymd's month and year need and passes it to TableCreate.
    ''' Suffixes come from Left(Ymd, 6) and Left(Ymd, 4), so '20240315' gives names such as jr202403
    ''' and sn2024.
    ''' </summary>
    Public Sub jinryoTableCheck(fromEntry As Boolean, Saup As String, Ymd As String, tHanbang As Boolean, Optional Chart As String = "")
        Dim jrTbl As String
        Dim jyTbl As String
        Dim jsTbl As String
        Dim jnTbl As String
        Dim jcTbl As String
        Dim kbTbl As String
        Dim cjTbl As String = "jyreduce"
        Dim ysjrTbl As String = ""
        Dim ysjyTbl As String = ""
        Dim mdTbl As String = ""
        Dim laTbl As String = ""

        Dim tSunapYear As String = ""
        Dim tTable_snYear As String = ""
        Dim tTable_stYear As String = ""
        Dim tTable_slYear As String = ""

        Dim chungTbl As String
        ' mainTbl is a schema prefix that Saup is appended to further down. tHanbang switches it
        ' to MisDir.
        Dim mainTbl As String = WSREC.JinryoDir
        If tHanbang = True Then mainTbl = WSREC.MisDir

        ' The entry path with Setup4 'Y' uses the c-prefixed monthly set paired with chung or
        ' hchung. cjs is used only when JungmyungPrt is 'Y'; otherwise the plain js table is used.
        ' Every other call uses the regular set paired with jinryo and adds the extra monthly and
        ' yearly names.
        If fromEntry And UCase(WSREC.Setup4) = "Y" Then
            chungTbl = "chung"
            If tHanbang Then
                chungTbl = "hchung"
            End If

            jrTbl = "cjr" & Left(Ymd, 6)
            jyTbl = "cjy" & Left(Ymd, 6)
            If UCase(WSREC.JungmyungPrt) = "Y" Then
                jsTbl = "cjs" & Left(Ymd, 6)
            Else
                jsTbl = "js" & Left(Ymd, 6)
            End If
            jcTbl = "cjc" & Left(Ymd, 6)
            jnTbl = "cjn" & Left(Ymd, 6)
            kbTbl = "ckb" & Left(Ymd, 6)
        Else
            chungTbl = "jinryo"
            If tHanbang Then
                chungTbl = "hjinryo"
            End If

            tSunapYear = "support"
            If tHanbang Then
                tSunapYear = "hsupport"
            End If

            jrTbl = "jr" & Left(Ymd, 6)
            jyTbl = "jy" & Left(Ymd, 6)
            jsTbl = "js" & Left(Ymd, 6)
            jnTbl = "jn" & Left(Ymd, 6)
            jcTbl = "jc" & Left(Ymd, 6)
            kbTbl = "kb" & Left(Ymd, 6)

            ysjrTbl = "ji" & Left(Ymd, 6)
            ysjyTbl = "sy" & Left(Ymd, 6)

            mdTbl = "ch" & Left(Ymd, 6)
            If tHanbang Then
                mdTbl = "hch" & Left(Ymd, 6)
            End If

            laTbl = "la" & Left(Ymd, 6)
            tTable_snYear = "sn" & Left(Ymd, 4)
            tTable_stYear = "st" & Left(Ymd, 4)
            tTable_slYear = "sl" & Left(Ymd, 4)

        End If


        Dim SaupDBDir As String = mainTbl & Saup

        Dim tTableRecord As New List(Of clsVarSetup.CreateTableRecord)


        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, jrTbl, chungTbl))
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, jyTbl, chungTbl))
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, jsTbl, chungTbl))
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, jcTbl, chungTbl))
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, jnTbl, chungTbl))
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, kbTbl, chungTbl))
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, kbTbl, chungTbl))

        ' The yearly durmedi table is added on every path and always lives in the shared DBDir
        ' schema.
        tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, "durmedi" & Left(Ymd, 4), "dur"))

        ' The condition is the same as in the first branch, so these records are added only when
        ' the regular names were assigned. On the c-prefixed path, ysjyTbl, mdTbl and the yearly
        ' names stay empty.
        If Not (fromEntry And UCase(WSREC.Setup4) = "Y") Then
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, ysjyTbl, chungTbl))
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(SaupDBDir, ysjrTbl, chungTbl))
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, mdTbl, tSunapYear))
            ' The la table is added only when tHanbang is False.
            If Not tHanbang Then
                tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, laTbl, "support"))
            End If

            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, tTable_snYear, "sunap"))
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, tTable_stYear, "sunap"))
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, tTable_slYear, "sunap"))
        End If

        ' A chart-specific history table is added only when Chart is given. Its name comes from
        ' DDTABLESeek, and the h prefix follows tHanbang.
        If Chart <> "" Then
            Dim hTable As String = DDTABLESeek(Chart, tHanbang)

            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, hTable, If(tHanbang, "h", "") & "history"))

        End If


        If UCase(WSREC.Setup30) = "Y" Then
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, "emrcert" & Left(Ymd, 4), "emrcert"))

        End If

        ' The view is named after jsTbl. When Setup194 is 'Y', it is defined over the per-Saup js
        ' table, for example view_js202403 over that schema's js202403. The SELECT grant for
        ' viewuser is issued only after TableCreate has run.
        Dim viewTable As String = String.Format("view_{0}", jsTbl)
        If WSREC.Setup194 = "Y" Then
            tTableRecord.Add(New clsVarSetup.CreateTableRecord(WSREC.DBDir, viewTable, "jinryo", True, String.Format("{0}.{1}", SaupDBDir, jsTbl)))
        End If

        TableCreate(myCon, tTableRecord)
        If WSREC.Setup194 = "Y" Then
            Call CsGrant.SetGrant("SELECT", WSREC.DBDir, viewTable, "viewuser", "YOUR_PASSWORD")
        End If


        ' A separate TableCreate overload runs last for jyreduce in the per-Saup schema, with
        ' chungTbl as its other name.
        Call TableCreate(myCon, chungTbl, SaupDBDir, cjTbl)
    End Sub

    ''' <summary>
    ''' Returns the sk_chcode in effect on Ymd by sorting rows dated on or before Ymd newest first
    ''' and reading only the first row. With entries dated 20230101 and 20240101 and Ymd 20240315,
    ''' the 2024 entry is used. Dots are removed from skCode before matching, so '12.34' looks up
    ''' '1234'. The result is an empty string when no row qualifies.
    ''' </summary>
    Public Function skEdiCodeSeek(skCode As String, Ymd As String, Optional Hanbang As Boolean = False) As String
        Dim skQuery As String
        Dim skReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim tEdiCode As String = ""

        skQuery = String.Format("SELECT sk_chcode FROM {0}
                WHERE sk_code = '{1}' 
                AND sk_ymd <= '{2}' 
                ORDER BY sk_ymd DESC ", If(Hanbang, "hsk", "sk"), EscapeLiteral(Replace(skCode, ".", "")), EscapeLiteral(Ymd))

        skReader = MyReader(myCon, skQuery, WSREC.DBDir)

        If skReader.HasRows = True Then
            skReader.Read()
            tEdiCode = Trim(skReader("sk_chcode") & "")
        End If

        skReader.Close()
        skReader.Dispose()

        Return tEdiCode


    End Function

    ''' <summary>
    ''' Returns the longest prefix of oStr whose HLen value is at most charCount. It starts at
    ''' charCount characters and drops one character at a time. The result is empty when no prefix
    ''' fits or when charCount is 0 or less, because the loop then never runs.
    ''' </summary>
    Function hangulSlice(oStr As String, charCount As Long) As String
        Dim tStr As String = ""
        Dim i As Long
        Dim resultStr As String = ""

        resultStr = ""
        For i = charCount To 1 Step -1
            tStr = Mid(oStr, 1, i)
            If HLen(tStr) <= charCount Then
                resultStr = tStr
                Exit For
            End If
        Next

        Return resultStr

    End Function

    ''' <summary>
    ''' LAST_INSERT_ID() is kept per connection, so this must run on myCon right after the insert it
    ''' refers to. The FROM clause only supplies rows, and the first row's value is used. An empty
    ''' table gives no rows, so the result is 0.
    ''' </summary>
    Public Function esAutoSeek(esTbl As String) As Double
        Dim dr As DataTable
        Dim mQuery As String

        mQuery = ""
        mQuery = mQuery & vbLf & "SELECT LAST_INSERT_ID() AS esauto FROM " & esTbl & " "
        dr = My_SELECT(myCon, mQuery, modCommon.WSREC.DBDir)

        If dr.Rows.Count = 0 Then
            esAutoSeek = 0
        Else
            esAutoSeek = dr.Rows(0)("esAuto")
        End If

        dr = Nothing
    End Function

    ''' <summary>
    ''' Makes sure the yearly emrsign table exists, asks the clsEMRAuth object loaded by reflection
    ''' to capture a signature into signFile, and returns that object's result. If the image file
    ''' exists afterwards, a row is inserted and its id is turned into tEMRSignAuto: the year-month
    ''' of Ymd plus the id padded to ten digits. For example, Ymd '20240315' and id 42 give
    ''' '2024030000000042'.
    ''' </summary>
    Public Function EMRSignRequest(tUsrR As pelnodexVarSetup.clsVarSetup.userRecord, signFile As String, Program As String, Ymd As String, tPJinchal As String, ByRef tEMRSignAuto As String, Optional ByRef tEMRDocSignAuto As String = "") As Boolean
        Dim Query As String
        Dim tEmrSignTbl As String = "emrsign" & Mid(Ymd, 1, 4)
        Dim esAuto As Double

        TableCreate(myCon, "emrsign", modCommon.WSREC.DBDir, tEmrSignTbl)

        ' The signFile argument is replaced by a fixed path under APPPATH. Deleting any old file
        ' first means the later Dir check only sees an image written by this call.
        signFile = APPPATH & "\tmp\emrsign.jpg"

        If Dir(signFile) <> "" Then
            Kill(signFile)
        End If

        Dim o As Object = DllReflection("cspEMRAuth.dll", "clsEMRAuth")
        EMRSignRequest = o.EMRSignRequest(signFile, APPPATH)

        ' Both outputs are reset to 0 (held as text), so they stay at zero when no image is
        ' produced. tEMRDocSignAuto gets the sign id only when tPJinchal is not blank.
        tEMRSignAuto = 0
        tEMRDocSignAuto = 0

        If Dir(signFile) <> "" Then

            Query = ""
            ' es_auto is inserted as NULL so auto-increment assigns the id. es_sign starts as NULL
            ' and is filled by SignUpdate below.
            Query = Query & vbLf & "REPLACE INTO " & tEmrSignTbl & " "
            Query = Query & vbLf & "  ( es_auto, es_date, es_program, es_user, es_computer, es_usernmae, es_sign, es_cert, es_etc1, es_etc2, es_etc3, es_etc4, es_etc5 ) "
            Query = Query & vbLf & "VALUES ( "
            Query = Query & vbLf & "  NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '" & EscapeLiteral(Program) & "', '" & EscapeLiteral(tUsrR.ID & "") & "', '" & EscapeLiteral(COMNAME & "") & "', '" & EscapeLiteral(tUsrR.Name & "") & "', NULL, '', '', '', '', '', '' ) "
            modCommon.My_EXECUTE(modCommon.myCon, Query, modCommon.WSREC.DBDir)

            ' The id read here, right after the insert on the same connection, is also used in the
            ' WHERE clause below to find the row whose es_sign receives the image.
            esAuto = esAutoSeek(tEmrSignTbl)
            tEMRSignAuto = Mid(Ymd, 1, 6) & Format(CInt(esAuto), "0000000000")

            If Trim(tPJinchal) <> "" Then
                tEMRDocSignAuto = tEMRSignAuto
            End If

            Query = ""
            Query = Query & vbLf & "SELECT * FROM " & tEmrSignTbl & ""
            Query = Query & vbLf & "WHERE es_auto = " & esAuto & ""
            Dim o2 As Object = DllReflection("cspEMRAuth.dll", "clsEMRAuth")

            ' Image.FromFile keeps the file locked until the image is disposed. Disposing the
            ' image after SignUpdate releases emrsign.jpg so the next call can delete it.
            Dim picBox As New PictureBox
            picBox.Image = Image.FromFile(signFile)

            o2.SignUpdate(myCon, Query, "es_sign", picBox.Image)
            picBox.Image.Dispose()
            picBox.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Keeps each character that IsNumeric accepts on its own, so '12-34 ab' gives '1234'. Empty
    ''' input gives an empty string.
    ''' </summary>
    Public Function stringOutNumeric(oString As String) As String
        Dim strLen As Integer
        Dim resultStr As String = ""
        Dim i As Integer = 0

        strLen = Len(oString)

        For i = 1 To strLen
            If IsNumeric(Mid(oString, i, 1)) = True Then
                resultStr = resultStr & Mid(oString, i, 1)
            End If
        Next

        Return resultStr
    End Function

    ''' <summary>
    ''' MySqlHelper.EscapeString escapes characters such as quotes and backslashes, so each value
    ''' can sit inside the single-quoted literals used in these queries. Nothing becomes an empty
    ''' string, which then matches only empty columns.
    ''' </summary>
    Private Function EscapeLiteral(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

End Module
