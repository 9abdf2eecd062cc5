' Keeps the hgd01 to hgd04 tables in step with the lines of one chart table for a single jrRecord.
' For each category code "01" to "04" whose table exists, gdSave reads the distinct (ch_gdauto,
' ch_sebugubun) pairs from the chart table. For each pair it either inserts a gd row and writes
' its key back into ch_gdauto, or refreshes an existing row's patient fields and, in some cases,
' its flags. The non-Hanbang case is handed to gdSave_Yangbang, gd01_OrderGubun condenses one
' month table into a flag string, and GdUpdate builds a wider gd UPDATE. All SQL runs on the
' shared myCon against WSREC.DBDir, and every quoted value passes through gdSqlText.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexVarSetup.clsVarSetup
Imports ComPublic.clsPublic
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread

Partial Module modDataSeek

    ''' <summary>
    ''' Chart lines are matched on ojrR.Ymd, but gd rows are looked up and inserted under the Ymd
    ''' argument, so when the two differ the gd row carries the argument's date. itR, tewonDay and
    ''' Birth only feed gd fields; saveGubun only matters for gd rows that already exist and whose
    ''' chart lines already hold a link.
    ''' </summary>
    Public Sub gdSave(ByVal itR As ittRecord, ByVal ojrR As jrRecord, ByVal Hanbang As Boolean, ByVal JINSU As Boolean, ByVal mUsrR As userRecord,
                      ByVal Ymd As String, ByVal chTbl As String, ByVal tewonDay As Boolean, ByVal Birth As String, bsCode As String, Optional ByVal saveGubun As Integer = 0, Optional ByVal laTbl As String = "")

        ' Only the Hanbang path runs the loop below. gdSave_Yangbang gets the same inputs in a
        ' different order, plus JINSU, which this path never reads.
        If Hanbang = False Then
            Call gdSave_Yangbang(mUsrR, itR, ojrR, Ymd, chTbl, Birth, tewonDay, bsCode, laTbl, saveGubun, JINSU)
            Exit Sub
        End If

        Dim i As Integer
        Dim rd1 As DataTable = Nothing
        Dim rd2 As DataTable = Nothing
        Dim Ynsql As String

        ' These three flags live outside both loops, so they keep values between rows and tables;
        ' every branch that writes them reloads them from rd2 first, so no stale value reaches the
        ' database.
        Dim oldChk As String
        Dim oldokChk As String
        Dim oldjupChk As String
        Dim szTmp As String
        Dim rtTmp As String
        Dim gdTbl As String
        Dim bnTmp As String

        oldChk = ""
        oldokChk = ""
        oldjupChk = ""
        ' rtTmp also persists but is reset to "0" for each chart row.
        rtTmp = ""

        'gdr문자열
        For i = 1 To 4

            ' i = 3 gives bnTmp "03" and table "hgd03"; the same code also filters ch_gubun, so
            ' each gd table only ever sees its own category's chart lines.
            bnTmp = Format(i, "00")
            gdTbl = "hgd" & bnTmp

            ' A category whose table does not exist is skipped completely, including the
            ' gdFirstEndUpdate and GdChkUpdate calls.
            If TableManagement.Instance.Exists(WSREC.DBDir, gdTbl) = True Then

                ' Called with True before the rows are processed and with False afterwards
                ' (otherwise identical arguments), so any new per-table work belongs between the
                ' two calls.
                Call gdFirstEndUpdate(True, gdTbl, bnTmp, ojrR, True)

                ' DISTINCT yields one row per link/subgroup pair, so many chart lines of one
                ' subgroup produce one gd row. If a subgroup has both linked and unlinked lines,
                ' two rows come back; both then resolve to the same gd row through the lookup
                ' below.
                Ynsql = "SELECT DISTINCT ch_gdauto AS gdauto, ch_sebugubun AS sebugubun"
                Ynsql += vbLf + "FROM " & chTbl & " "
                Ynsql += vbLf + "WHERE ch_jrauto = " & ojrR.Auto & " "
                Ynsql += vbLf + "  AND ch_chart = '" & gdSqlText(ojrR.Chart) & "' "
                Ynsql += vbLf + "  AND ch_ymd = '" & gdSqlText(ojrR.Ymd) & "' "
                Ynsql += vbLf + "  AND ch_gubun = '" & bnTmp & "' "
                Ynsql += vbLf + "  AND ch_dc <> '1' "
                Ynsql += vbLf + "ORDER BY ch_gubun ASC, ch_sebugubun ASC, ch_gdauto ASC "
                rd1 = My_SELECT(myCon, Ynsql, WSREC.DBDir)

                If rd1.Rows.Count > 0 Then

                    With rd1

                        For Each dRow As DataRow In .Rows

                            Dim gdR As gdRecord : gdR = New gdRecord
                            ' A value of zero or less means these chart lines are not yet linked
                            ' to a gd row; bAuto below is derived from it.
                            Dim chGdAuto As Double = dRow("gdAuto")
                            Dim bAuto As Boolean

                            rtTmp = "0"

                            gdR.jrAuto = ojrR.Auto
                            gdR.Saup = Trim(ojrR.Saup)
                            gdR.Weibgu = Trim(ojrR.Weibgu)
                            gdR.Chart = Trim(ojrR.Chart)
                            gdR.Yuhyung = Trim(ojrR.Yuhyung)
                            gdR.Jinchal = Trim(ojrR.Jinchal)
                            ' gdR.Time is not used by the insert, which takes gd_time from the
                            ' database clock; jupTime below uses the local clock instead.
                            gdR.Time = Format(DateTime.Now, "HHmm")
                            gdR.Ymd = Trim(Ymd)
                            gdR.Gubun = Trim(bnTmp)
                            gdR.sebuGubun = Trim(dRow("SebuGubun") & "")
                            ' jupChk, Jupymd, jupTime and jUsername get placeholder values here
                            ' and are overwritten further down before any SQL is built.
                            gdR.Chk = "0"
                            gdR.Jupymd = ""
                            gdR.jupTime = ""
                            gdR.jupChk = "0"
                            gdR.Cymd = ""
                            gdR.cTime = ""
                            gdR.Suname = Trim(ojrR.Suname)
                            gdR.Jumin = Trim(ojrR.Jumin)
                            gdR.birthDay = Trim(Birth)
                            gdR.Sex = Trim(ojrR.Sex)
                            gdR.Nai = ojrR.Age
                            gdR.bsCode = Trim(bsCode)
                            gdR.erChk = "0"
                            ' Either condition alone is enough: a Yewe of "11" on the record or a
                            ' Bu of "10" on the saving user sets erChk to "1".
                            If Trim(ojrR.Yewe) = "11" Or Trim(mUsrR.Bu) = "10" Then gdR.erChk = "1"
                            gdR.spChk = ojrR.Stat
                            gdR.snChk = "0"

                            ' teChk is only non-zero when Weibgu is "1". Example: Weibgu "1",
                            ' category "02", and Ymd equal to itR.Ibymd gives "2". tewonDay only
                            ' matters for category "01", and "3" needs both itR.Gubun "2" and Ymd
                            ' equal to itR.Teymd.
                            If Trim(ojrR.Weibgu) = "1" Then
                                If Trim(gdR.Gubun) = "01" And tewonDay = True Then
                                    gdR.teChk = "1"
                                Else
                                    If Trim(Ymd) = Trim(itR.Ibymd) Then
                                        gdR.teChk = "2"
                                    Else
                                        If Trim(itR.Gubun) = "2" And Trim(Ymd) = Trim(itR.Teymd) Then
                                            gdR.teChk = "3"
                                        Else
                                            gdR.teChk = "0"
                                        End If
                                    End If
                                End If
                            Else
                                gdR.teChk = "0"
                            End If
                            gdR.okChk = "0"
                            gdR.Chamgo = ""
                            gdR.jinryoChk = "0"
                            gdR.Username = Trim(mUsrR.ID)
                            gdR.jUsername = ""
                            gdR.cUsername = ""

                            '수정
                            If UCase(WSREC.Setup206) = "Y" And Trim(WSREC.Setup177) = "P" Then
                                ' Etc1 is "0" only when Setup206 is Y in either case and Setup177
                                ' is exactly P after trimming; otherwise it stays empty.
                                gdR.Etc1 = "0"
                            Else
                                gdR.Etc1 = ""
                            End If
                            gdR.Etc2 = ""
                            gdR.Etc3 = ""
                            gdR.Etc4 = ""
                            gdR.Etc5 = ""
                            gdR.Dc = "0"
                            gdR.Etc6 = ""
                            gdR.Etc7 = ""
                            gdR.Etc8 = ""
                            gdR.Etc9 = ""
                            gdR.Etc10 = ""

                            ' These override the earlier defaults, so every gd row this method
                            ' inserts has jupchk "1", jupymd = Ymd, the current local HHmm and the
                            ' saving user.
                            gdR.jupChk = "1"
                            gdR.Jupymd = Trim(Ymd)
                            gdR.jupTime = Format(DateTime.Now, "HHmm")
                            gdR.jUsername = Trim(mUsrR.ID)

                            ' bAuto True means the chart lines have no gd link yet. It decides how
                            ' an existing gd row is refreshed below, and has no effect when a new
                            ' row is inserted.
                            If chGdAuto > 0 Then
                                bAuto = False
                            Else
                                bAuto = True
                            End If

                            ' Looks for an active gd row (gd_dc not '1') for this record, chart,
                            ' date, category and subgroup. If several match, only the first
                            ' returned row is used.
                            szTmp = ""
                            szTmp += vbLf + "SELECT gd_auto, gd_chamgo, gd_chk, gd_okchk, gd_jupchk, gd_etc10"
                            szTmp += vbLf + "FROM " & gdTbl & " "
                            szTmp += vbLf + "WHERE gd_jrauto = " & ojrR.Auto & " "
                            szTmp += vbLf + "  AND gd_chart = '" & gdSqlText(ojrR.Chart) & "' "
                            szTmp += vbLf + "  AND gd_ymd = '" & gdSqlText(gdR.Ymd) & "' "
                            szTmp += vbLf + "  AND gd_gubun = '" & gdSqlText(gdR.Gubun) & "' "
                            szTmp += vbLf + "  AND gd_sebugubun = '" & gdSqlText(gdR.sebuGubun) & "' "
                            szTmp += vbLf + "  AND gd_dc <> '1' "
                            rd2 = My_SELECT(myCon, szTmp, WSREC.DBDir)
                            If rd2.Rows.Count = 0 Then
                                '내역 insert 후
                                szTmp = ""
                                ' gd_auto is NULL, so the database assigns the key. Values line up
                                ' with the column list by position: gd_jumin is always '', gd_dc
                                ' '0', gd_indate is now as %Y%m%d%H%i%s, both sign columns NULL,
                                ' and etc6 to etc10 are fixed literals. A column and its value
                                ' must be added together.
                                szTmp += vbLf + "REPLACE INTO " & gdTbl & " "
                                szTmp += vbLf + "        ( gd_auto, gd_jrauto, gd_saup, gd_weibgu, gd_chart, gd_yuhyung, gd_jinchal, gd_ymd, gd_time, gd_gubun, gd_sebugubun, gd_chk"
                                szTmp += vbLf + "        , gd_jupymd, gd_juptime, gd_jupchk, gd_cymd, gd_ctime, gd_suname, gd_jumin, gd_birthday, gd_sex, gd_nai, gd_bscode, gd_erchk"
                                szTmp += vbLf + "        , gd_spchk, gd_snchk, gd_techk, gd_okchk, gd_chamgo, gd_jinryochk, gd_username, gd_jusername, gd_cusername, gd_etc1, gd_etc2"
                                szTmp += vbLf + "        , gd_etc3, gd_etc4, gd_etc5, gd_dc, gd_progress, gd_progressrtf, gd_indate, gd_acdate, gd_opdate, gd_acuser, gd_opuser"
                                szTmp += vbLf + "        , gd_acsign, gd_opsign, gd_accert, gd_opcert, gd_etc6, gd_etc7, gd_etc8, gd_etc9, gd_etc10"
                                szTmp += vbLf + "        ) "
                                szTmp += vbLf + " VALUES ( "
                                szTmp += vbLf + "          NULL, " & gdR.jrAuto & ", '" & gdSqlText(gdR.Saup) & "', '" & gdSqlText(gdR.Weibgu) & "', '" & gdSqlText(gdR.Chart) & "', '" & gdSqlText(gdR.Yuhyung) & "', '" & gdSqlText(gdR.Jinchal) & "'"
                                szTmp += vbLf + "        , '" & gdSqlText(gdR.Ymd) & "', DATE_FORMAT(now(), '%H%i'), '" & gdSqlText(gdR.Gubun) & "', '" & gdSqlText(gdR.sebuGubun) & "', '" & gdSqlText(gdR.Chk) & "', '" & gdSqlText(gdR.Jupymd) & "'"
                                szTmp += vbLf + "        , '" & gdSqlText(gdR.jupTime) & "', '" & gdSqlText(gdR.jupChk) & "', '" & gdSqlText(gdR.Cymd) & "', '" & gdSqlText(gdR.cTime) & "', '" & gdSqlText(gdR.Suname) & "', '" & "" & "', '" & gdSqlText(gdR.birthDay) & "'"
                                szTmp += vbLf + "        , '" & gdSqlText(gdR.Sex) & "', '" & gdSqlText(gdR.Nai) & "', '" & gdSqlText(gdR.bsCode) & "', '" & gdSqlText(gdR.erChk) & "', '" & gdSqlText(gdR.spChk) & "', '" & gdSqlText(gdR.snChk) & "', '" & gdSqlText(gdR.teChk) & "'"
                                szTmp += vbLf + "        , '" & gdSqlText(gdR.okChk) & "', '" & gdSqlText(gdR.Chamgo) & "', '" & gdSqlText(gdR.jinryoChk) & "', '" & gdSqlText(gdR.Username) & "', '" & gdSqlText(gdR.jUsername) & "', '" & gdSqlText(gdR.cUsername) & "'"
                                szTmp += vbLf + "        , '" & gdSqlText(gdR.Etc1) & "', '" & gdSqlText(gdR.Etc2) & "' , '" & gdSqlText(gdR.Etc3) & "', '" & gdSqlText(gdR.Etc4) & "', '" & gdSqlText(gdR.Etc5) & "', '0', '', ''"
                                szTmp += vbLf + "        , DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', '', '', '', '', '', '0'"
                                szTmp += vbLf + "       ) "
                                ' gdR.Auto is passed to My_EXECUTE here and then written into
                                ' ch_gdauto by the next statement.
                                My_EXECUTE(myCon, szTmp, WSREC.DBDir, gdR.Auto)

                                ' Links every active chart line of this subgroup to the gd row and
                                ' copies the record's weibgu and jinchal onto those lines.
                                szTmp = ""
                                szTmp += vbLf + "UPDATE " & chTbl & " SET "
                                szTmp += vbLf + "      ch_gdauto = " & gdR.Auto & ""
                                szTmp += vbLf + "    , ch_weibgu = '" & gdSqlText(ojrR.Weibgu) & "'"
                                szTmp += vbLf + "    , ch_jinchal = '" & gdSqlText(ojrR.Jinchal) & "' "
                                szTmp += vbLf + "WHERE ch_jrauto = " & ojrR.Auto & " "
                                szTmp += vbLf + "  AND ch_chart = '" & gdSqlText(ojrR.Chart) & "' "
                                szTmp += vbLf + "  AND ch_ymd = '" & gdSqlText(ojrR.Ymd) & "' "
                                szTmp += vbLf + "  AND ch_gubun = '" & gdSqlText(gdR.Gubun) & "' "
                                szTmp += vbLf + "  AND ch_sebugubun = '" & gdSqlText(gdR.sebuGubun) & "' "
                                szTmp += vbLf + "  AND ch_dc <> '1' "
                                My_EXECUTE(myCon, szTmp, WSREC.DBDir)

                            Else
                                ' An active gd row already exists, so its key and current flags
                                ' are reused rather than inserting a duplicate.
                                gdR.Auto = rd2.Rows(0)("gd_auto")
                                oldChk = Trim(rd2.Rows(0)("gd_chk") & "")
                                oldokChk = Trim(rd2.Rows(0)("gd_okchk") & "")
                                oldjupChk = Trim(rd2.Rows(0)("gd_jupchk") & "")

                                ' The gd row exists but the chart lines are unlinked. Flags are
                                ' stepped back: gd_chk "1" becomes "0" and gd_okchk "2" becomes
                                ' "1". Example: stored chk "1", okchk "2", etc10 "2" are written
                                ' as "0", "1", "1".
                                If bAuto = True Then

                                    If Trim(oldChk) = "1" Then oldChk = "0"
                                    If Trim(oldokChk) = "2" Then oldokChk = "1"

                                    ' gd_etc10 "1" or "2" becomes "1"; any other value, including
                                    ' empty, becomes "0".
                                    gdR.Etc10 = Trim(rd2.Rows(0)("gd_etc10") & "")
                                    Select Case Trim(gdR.Etc10)
                                        Case "1", "2"
                                            gdR.Etc10 = "1"
                                        Case Else
                                            gdR.Etc10 = "0"
                                    End Select

                                    szTmp = ""
                                    szTmp += vbLf + "UPDATE " & gdTbl & " SET "
                                    szTmp += vbLf + "      gd_jrauto = " & gdR.jrAuto & ""
                                    szTmp += vbLf + "    , gd_weibgu = '" & gdSqlText(gdR.Weibgu) & "'"
                                    szTmp += vbLf + "    , gd_jinchal = '" & gdSqlText(gdR.Jinchal) & "'"
                                    szTmp += vbLf + "    , gd_sebugubun = '" & gdSqlText(gdR.sebuGubun) & "'"
                                    szTmp += vbLf + "    , gd_chk = '" & gdSqlText(oldChk) & "'"
                                    szTmp += vbLf + "    , gd_okchk = '" & gdSqlText(oldokChk) & "'"
                                    szTmp += vbLf + "    , gd_jupchk = '" & gdSqlText(oldjupChk) & "'"
                                    szTmp += vbLf + "    , gd_bscode = '" & gdSqlText(gdR.bsCode) & "'"
                                    szTmp += vbLf + "    , gd_spchk = '" & gdSqlText(gdR.spChk) & "'"
                                    szTmp += vbLf + "    , gd_techk = '" & gdSqlText(gdR.teChk) & "'"
                                    szTmp += vbLf + "    , gd_suname = '" & gdSqlText(gdR.Suname) & "'"
                                    szTmp += vbLf + "    , gd_sex = '" & gdSqlText(gdR.Sex) & "'"
                                    szTmp += vbLf + "    , gd_nai = '" & gdSqlText(gdR.Nai) & "'"
                                    szTmp += vbLf + "    , gd_birthday = '" & gdSqlText(gdR.birthDay) & "'"
                                    szTmp += vbLf + "    , gd_bscode = '" & gdSqlText(gdR.bsCode) & "'"
                                    ' After the reset, oldChk is "0" only when the stored gd_chk
                                    ' was "0" or "1"; for any other value, gd_etc10 is left
                                    ' untouched.
                                    If Trim(oldChk) = "0" Then
                                        szTmp += vbLf + "    , gd_etc10 = '" & gdSqlText(gdR.Etc10) & "'"
                                    End If
                                    ' gd_etc5 is cleared on both update paths of this method, and
                                    ' by GdUpdate as well.
                                    szTmp += vbLf + "    , gd_etc5 = '' "
                                    szTmp += vbLf + "WHERE gd_auto = " & gdR.Auto & " "
                                    My_EXECUTE(myCon, szTmp, WSREC.DBDir)

                                    szTmp = ""
                                    szTmp += vbLf + "UPDATE " & chTbl & " SET "
                                    szTmp += vbLf + "      ch_gdauto = " & gdR.Auto & ""
                                    szTmp += vbLf + "    , ch_weibgu = '" & gdSqlText(ojrR.Weibgu) & "'"
                                    szTmp += vbLf + "    , ch_jinchal = '" & gdSqlText(ojrR.Jinchal) & "' "
                                    szTmp += vbLf + "WHERE ch_jrauto = " & ojrR.Auto & " "
                                    szTmp += vbLf + "  AND ch_chart = '" & gdSqlText(ojrR.Chart) & "' "
                                    szTmp += vbLf + "  AND ch_ymd = '" & gdSqlText(ojrR.Ymd) & "' "
                                    szTmp += vbLf + "  AND ch_gubun = '" & gdSqlText(gdR.Gubun) & "' "
                                    szTmp += vbLf + "  AND ch_sebugubun = '" & gdSqlText(gdR.sebuGubun) & "' "
                                    szTmp += vbLf + "  AND ch_dc <> '1' "
                                    My_EXECUTE(myCon, szTmp, WSREC.DBDir)

                                Else

                                    ' The lines are already linked. Flags change only for
                                    ' saveGubun 3: the three flag variables passed to wereGdCheck
                                    ' are the ones written below. For any other saveGubun, the
                                    ' stored flags are kept.
                                    If saveGubun = 3 Then
                                        Call wereGdCheck(gdTbl,
                                                         ojrR.Saup, "2",
                                                         ojrR.Chart, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Ymd,
                                                         gdR.Gubun, gdR.sebuGubun,
                                                         rtTmp,
                                                         oldChk, oldokChk, oldjupChk)
                                    End If

                                    szTmp = ""
                                    szTmp += vbLf + "UPDATE " & gdTbl & " SET "
                                    szTmp += vbLf + "      gd_jrauto = " & gdR.jrAuto & ""

                                    If saveGubun = 3 Then
                                        szTmp += vbLf + "    , gd_chk = '" & gdSqlText(oldChk) & "'"
                                        szTmp += vbLf + "    , gd_okchk = '" & gdSqlText(oldokChk) & "'"
                                        szTmp += vbLf + "    , gd_jupchk = '" & gdSqlText(oldjupChk) & "'"
                                    End If

                                    szTmp += vbLf + "    , gd_weibgu = '" & gdSqlText(gdR.Weibgu) & "'"
                                    szTmp += vbLf + "    , gd_jinchal = '" & gdSqlText(gdR.Jinchal) & "'"
                                    szTmp += vbLf + "    , gd_bscode = '" & gdSqlText(gdR.bsCode) & "'"
                                    szTmp += vbLf + "    , gd_spchk = '" & gdSqlText(gdR.spChk) & "'"
                                    szTmp += vbLf + "    , gd_techk = '" & gdSqlText(gdR.teChk) & "'"
                                    szTmp += vbLf + "    , gd_suname = '" & gdSqlText(gdR.Suname) & "'"
                                    szTmp += vbLf + "    , gd_sex = '" & gdSqlText(gdR.Sex) & "'"
                                    szTmp += vbLf + "    , gd_nai = '" & gdSqlText(gdR.Nai) & "'"
                                    szTmp += vbLf + "    , gd_birthday = '" & gdSqlText(gdR.birthDay) & "'"
                                    szTmp += vbLf + "    , gd_bscode = '" & gdSqlText(gdR.bsCode) & "'"
                                    szTmp += vbLf + "    , gd_etc5 = '' "
                                    szTmp += vbLf + " WHERE gd_auto = '" & gdR.Auto & "' "

                                    My_EXECUTE(myCon, szTmp, WSREC.DBDir)

                                    szTmp = ""
                                    szTmp += vbLf + "UPDATE " & chTbl & " SET "
                                    szTmp += vbLf + "      ch_gdauto = " & gdR.Auto & ""
                                    szTmp += vbLf + "    , ch_weibgu = '" & gdSqlText(ojrR.Weibgu) & "'"
                                    szTmp += vbLf + "    , ch_jinchal = '" & gdSqlText(ojrR.Jinchal) & "' "
                                    szTmp += vbLf + "WHERE ch_jrauto = " & ojrR.Auto & " "
                                    szTmp += vbLf + "  AND ch_chart = '" & gdSqlText(ojrR.Chart) & "' "
                                    szTmp += vbLf + "  AND ch_ymd = '" & gdSqlText(ojrR.Ymd) & "' "
                                    szTmp += vbLf + "  AND ch_gubun = '" & gdSqlText(gdR.Gubun) & "' "
                                    szTmp += vbLf + "  AND ch_sebugubun = '" & gdSqlText(gdR.sebuGubun) & "' "
                                    szTmp += vbLf + "  AND ch_dc <> '1' "

                                    My_EXECUTE(myCon, szTmp, WSREC.DBDir)

                                End If

                            End If

                            ' rd2 is cleared before the next pair so each lookup starts fresh.
                            rd2 = Nothing

                        Next
                    End With

                End If

                ' Runs whether or not any chart rows were found.
                rd1.Dispose()

                Call gdFirstEndUpdate(False, gdTbl, bnTmp, ojrR, True)

                ' Runs once per existing gd table, after the closing gdFirstEndUpdate. Hanbang is
                ' always True at this point, because the False case exited at the top.
                Call GdChkUpdate(Format(i, "00"),
                                 ojrR.Saup, ojrR.Chart, ojrR.Weibgu, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Ymd, Hanbang, False)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns an "abcd/efg" string of seven 0/1 flags describing one chart's lines for one date,
    ''' or an empty string when the month table has no matching lines.
    ''' </summary>
    Private Function gd01_OrderGubun(ByVal Saup As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Weibgu As String,
                                     ByVal Jinchal As String, ByVal Ymd As String, ByVal Gubun As String) As String

        Dim chTbl As String

        Dim rd0 As DataTable
        Dim szTmp0 As String

        ' The table name comes from the first six characters of Ymd: an eight-character Ymd gives
        ' "ch" followed by its year-month part.
        chTbl = "ch" & Mid(Ymd, 1, 6)

        gd01_OrderGubun = ""

        ' TableCreate is called with the derived name before the table is queried.
        Call TableCreate(myCon, "support", WSREC.DBDir, chTbl)

        szTmp0 = " SELECT ch_hcode, ch_psymedi, ch_dc, ch_addorder, ch_outage, ch_joje FROM " & chTbl
        szTmp0 += " WHERE ch_saup = '" & gdSqlText(Saup) & "' "
        szTmp0 += " AND ch_weibgu = '" & gdSqlText(Weibgu) & "' "
        szTmp0 += " AND ch_chart = '" & gdSqlText(Chart) & "' "
        szTmp0 += " AND ch_yuhyung = '" & gdSqlText(Yuhyung) & "' "
        ' The Saup text is converted with CInt and used as the WKSREC index, so it must be
        ' numeric. The jinchal filter is added only when that entry's kSetup10 is M or its
        ' kSetup28 is Y (either case).
        If UCase(Trim(WKSREC(CInt(Saup)).kSetup10)) = "M" Or UCase(Trim(WKSREC(CInt(Saup)).kSetup28)) = "Y" Then
            szTmp0 += " AND ch_jinchal = '" & gdSqlText(Jinchal) & "' "
        End If
        szTmp0 += " AND ch_ymd = '" & gdSqlText(Ymd) & "' "

        rd0 = My_SELECT(myCon, szTmp0, WSREC.DBDir)
        ' Each flag is 1 when at least one fetched line matches its DataTable filter. The first
        ' six flags skip lines whose ch_dc is '1'; tmp07 instead counts only lines whose ch_dc is
        ' '1' and whose ch_joje is 1.
        Dim tmp01, tmp02, tmp03, tmp04, tmp05, tmp06, tmp07 As Integer

        tmp01 = 0
        If rd0.Select("ch_hcode = '03' AND ch_psymedi = '0' AND ch_dc <> '1' ").Length > 0 Then tmp01 = 1

        tmp02 = 0
        If rd0.Select("ch_hcode = '03' AND ch_psymedi = '1' AND ch_dc <> '1' ").Length > 0 Then tmp02 = 1

        tmp03 = 0
        If rd0.Select("ch_hcode = '03' AND ch_psymedi = '2' AND ch_dc <> '1' ").Length > 0 Then tmp03 = 1

        tmp04 = 0
        If rd0.Select("ch_hcode = '04' AND ch_dc <> '1' ").Length > 0 Then tmp04 = 1

        tmp05 = 0
        If rd0.Select("ch_addorder = '1' AND ch_dc <> '1' ").Length > 0 Then tmp05 = 1

        tmp06 = 0
        ' Both bounds are inclusive, so ch_outage values 1 and 2 both set tmp06.
        If rd0.Select("ch_outage >= 1 AND ch_outage <= 2 AND ch_dc <> '1' ").Length > 0 Then tmp06 = 1

        tmp07 = 0
        If rd0.Select("ch_joje = 1 AND ch_dc = '1' ").Length > 0 Then tmp07 = 1

        ' Example: one active line with hcode "03" and psymedi "1", plus one with addorder "1",
        ' gives "0100/100". Lines that exist but match no filter give "0000/000", which is
        ' distinct from the empty result.
        If rd0.Rows.Count > 0 Then
            gd01_OrderGubun = tmp01 & tmp02 & tmp03 & tmp04 & "/" & tmp05 & tmp06 & tmp07
        End If

    End Function

    ''' <summary>
    ''' Builds one UPDATE for an existing gd row keyed by gdR.Auto. It writes the same patient
    ''' fields as gdSave's updates, plus yakgubun and ordergubun for category "01" and etc11 and
    ''' etc12 for every category.
    ''' </summary>
    Private Sub GdUpdate(ByVal gdTbl As String, ByVal Gubun As String, ByVal Chk As String, ByVal okChk As String, ByVal jupChk As String,
                            ByVal YakGubunArr() As String, ByVal ReSave As Boolean, ByVal SaveGubun As Integer,
                            ByVal gdR As gdRecord, ByVal ojrR As jrRecord)

        Dim gdQry As String

        gdQry = ""
        ' Every fragment ends with ", " except gd_etc12, which comes directly before WHERE. New
        ' assignments must go before it and keep the trailing comma.
        gdQry = "UPDATE " & gdTbl & " SET "

        ' ReSave takes priority: it writes sebugubun and all three flags whatever SaveGubun is.
        ' Without ReSave, the flags are written only when SaveGubun is 3; otherwise the stored
        ' flags stay.
        If ReSave = True Then
            gdQry = gdQry & " gd_sebugubun = '" & gdSqlText(gdR.sebuGubun) & "', "
            gdQry = gdQry & " gd_chk = '" & gdSqlText(Chk) & "', "
            gdQry = gdQry & " gd_okchk = '" & gdSqlText(okChk) & "', "
            gdQry = gdQry & " gd_jupchk = '" & gdSqlText(jupChk) & "', "
            ' As in gdSave, gd_etc10 is only touched when the flag being written is "0".
            If Trim(Chk) = "0" Then
                gdQry = gdQry & " gd_etc10 = '" & gdSqlText(gdR.Etc10) & "', "
            End If
        Else
            If SaveGubun = 3 Then
                gdQry = gdQry & " gd_chk = '" & gdSqlText(Chk) & "', "
                gdQry = gdQry & " gd_okchk = '" & gdSqlText(okChk) & "', "
                gdQry = gdQry & " gd_jupchk = '" & gdSqlText(jupChk) & "', "
            End If
        End If

        ' For category "01", YakGubunArr must hold at least two elements; for other categories it
        ' is never read.
        If Trim(Gubun) = "01" Then
            gdQry = gdQry & " gd_yakgubun = '" & gdSqlText(YakGubunArr(0)) & "', "
            gdQry = gdQry & " gd_ordergubun = '" & gdSqlText(YakGubunArr(1)) & "', "
        End If

        gdQry = gdQry & " gd_jrauto = " & gdR.jrAuto & ", "
        gdQry = gdQry & " gd_weibgu = '" & gdSqlText(gdR.Weibgu) & "', "
        gdQry = gdQry & " gd_jinchal = '" & gdSqlText(gdR.Jinchal) & "', "
        gdQry = gdQry & " gd_bscode = '" & gdSqlText(gdR.bsCode) & "', "
        gdQry = gdQry & " gd_spchk = '" & gdSqlText(gdR.spChk) & "', "
        gdQry = gdQry & " gd_techk = '" & gdSqlText(gdR.teChk) & "', "
        gdQry = gdQry & " gd_suname = '" & gdSqlText(gdR.Suname) & "', "
        gdQry = gdQry & " gd_sex = '" & gdSqlText(gdR.Sex) & "', "
        gdQry = gdQry & " gd_nai = '" & gdSqlText(gdR.Nai) & "', "
        gdQry = gdQry & " gd_birthday = '" & gdSqlText(gdR.birthDay) & "', "
        gdQry = gdQry & " gd_bscode = '" & gdSqlText(gdR.bsCode) & "', "
        gdQry = gdQry & " gd_etc5 = '', "
        ' gd_etc11 is taken from the jrRecord's Pulv, not from gdR.
        gdQry = gdQry & " gd_etc11 = '" & gdSqlText(ojrR.Pulv) & "', "
        gdQry = gdQry & " gd_etc12 = '" & gdSqlText(gdR.Etc12) & "' "

        ' The key is concatenated unquoted and unescaped, so gdR.Auto must already hold the row's
        ' numeric key.
        gdQry = gdQry & "WHERE gd_auto = " & gdR.Auto & " "

        My_EXECUTE(myCon, gdQry, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string, and MySqlHelper.EscapeString
    ''' escapes quotes and backslashes. The result is always wrapped in single quotes by the
    ''' callers; numeric keys and table names are concatenated without going through this helper.
    ''' </summary>
    Private Function gdSqlText(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

End Module
