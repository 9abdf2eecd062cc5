Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports pelnodexModels.Jinryo
Imports pelnodexCalculateStructure
Imports pelnodexVarSetup

Partial Module modDataSeek

    ''' <summary>
    ''' Looks up the jyreduce rows matching all three keys jrAuto, jyAuto and Auto, in the database
    ''' named by WSREC.JinryoDir followed by Saup. Saup only chooses that database and is not part
    ''' of the filter. Each row is copied field by field into a new JyReduce. When nothing matches,
    ''' the result is Nothing rather than an empty array, so callers must test for Nothing before
    ''' reading Length or looping.
    ''' </summary>
    Public Function jyReduceSeek(jrAuto As Integer, jyAuto As Integer, Saup As String, Auto As Integer) As pelnodexModels.Jinryo.JyReduce()
        Dim Rtn() As Jinryo.JyReduce = Nothing
        Dim I As Integer = 0

        Dim strSQL As String = " SELECT * FROM jyreduce
            WHERE jyr_jrauto = @jrAuto
            AND jyr_jyauto = @jyAuto 
            AND jyr_auto = @Auto"


        ' The property names of the anonymous object bind to the @ placeholders of the same names
        ' in strSQL, so renaming one side alone breaks the binding.
        Dim queryReturer = DpQuery(Of pelnodexModels.Jinryo.JyReduce)(myCon, strSQL, New With {.jrAuto = jrAuto, .jyAuto = jyAuto, .Auto = Auto}, WSREC.JinryoDir & Saup)

        If queryReturer.Count > 0 Then

            ReDim Preserve Rtn(queryReturer.Count - 1)
            For Each row In queryReturer
                Dim Rec As New Jinryo.JyReduce
                Rec.Auto = row.Auto
                Rec.JrAuto = row.JrAuto
                Rec.JyAuto = row.JyAuto
                Rec.Ymd = row.Ymd
                Rec.Ilto = row.Ilto
                Rec.Haesu = row.Haesu
                Rec.Yongbup = row.Yongbup
                Rec.OIlto = row.OIlto
                Rec.OHaesu = row.OHaesu
                Rec.OYongbup = row.OYongbup
                Rec.User = row.User
                Rec.Date = row.Date
                Rtn(I) = Rec
                I += 1
            Next
            jyReduceSeek = Rtn
        Else
            jyReduceSeek = Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns True when baselist in the cs2002 database already holds Gubun and Code. Otherwise it
    ''' registers Code through clsBaseList.Replace and returns True if that call does not throw, or
    ''' False if it does. True therefore means either already present or just written, without
    ''' saying which.
    ''' </summary>
    Public Function BaseListOrderPrescriptionChk(Gubun As String, Code As String) As Boolean
        Dim strSQL As String = " SELECT 1 FROM baselist WHERE bl_gubun = @Gubun AND bl_code = @Code "
        ' A matching row yields 1, read as True; with no row the result is False and the
        ' registration branch runs.
        Dim returnQuery As Boolean = DpQueryFirst(Of Boolean)(myCon, strSQL, New With {.Gubun = Gubun, .Code = Code}, "cs2002")
        If returnQuery Then
            BaseListOrderPrescriptionChk = True
        Else
            Try
                ' The first, third and fourth arguments are fixed literals, so every registration
                ' made here goes under the same group with the same two values, whatever Gubun
                ' was.
                clsBaseList.Replace("신병동_처방순서", Code, "기타", "22")
                BaseListOrderPrescriptionChk = True
            Catch ex As Exception
                BaseListOrderPrescriptionChk = False
            End Try
        End If

    End Function

    ''' <summary>
    ''' Compares the original daily amount (Oilto) with the current one (Ilto) on the jy row jy_auto
    ''' = jyAuto with jy_hcode '03', then acts on jyreduce in DbName. For Oilto 10 and Ilto 7 the
    ''' difference is 3, so the reduction is upserted. For Oilto 5 and Ilto 7 the difference is -2,
    ''' so stored reduction rows for that jrauto and jyAuto are deleted. Equal amounts end the whole
    ''' sub.
    ''' </summary>
    Public Sub jyReduceInsert(jyAuto As Double, Ymd As String, DbName As String, DocId As String)

        Dim strSQL As String
        ' The table name is jy followed by the first six characters of Ymd, so Ymd must begin with
        ' a yyyyMM month; a yyyyMMdd value selects that month's table.
        strSQL = String.Format(" SELECT jy_auto, jy_jrauto, jy_ymd, jy_ilto, jy_haesu, jy_yongbup,
             jy_oilto, jy_ohaesu, jy_oyongbup, jy_docuser FROM jy{0}
             WHERE jy_auto = @jyauto AND jy_hcode = '03' ", Left(Ymd, 6))

        Dim JyReduceReturn = DpQuery(Of pelnodexModels.Jinryo.Jy)(myCon, strSQL, New With {.jyauto = jyAuto}, DbName)

        For Each rowSingle In JyReduceReturn

            ' A negative difference means the current amount is above the original, so any earlier
            ' stored reduction no longer applies.
            If rowSingle.Oilto - rowSingle.Ilto < 0 Then
                strSQL = String.Format(" DELETE FROM jyreduce
                 WHERE jyr_jrauto = {0}
                 AND jyr_jyauto = {1} ", rowSingle.Jrauto, jyAuto)

                DpExecute(myCon, strSQL, Nothing, DbName)

            ElseIf rowSingle.Oilto - rowSingle.Ilto = 0 Then
                ' Exit Sub rather than moving to the next row: equal amounts stop processing of
                ' any later rows from the query, and jyreduce is left untouched.
                Exit Sub
            Else
                ' This changes only the in-memory row, so jyr_user receives DocId instead of an
                ' empty string; the jy table keeps its blank value.
                If rowSingle.Docuser = "" Then rowSingle.Docuser = DocId

                ' jyr_auto NULL lets the database assign a key. If a unique key of jyreduce
                ' collides, ON DUPLICATE KEY UPDATE overwrites that row instead of failing.
                ' jyr_date is the database server's clock formatted as yyyyMMddHHmmss digits.
                strSQL = " INSERT INTO jyreduce (
               jyr_auto, jyr_jrauto, jyr_jyauto, jyr_ymd, jyr_ilto, jyr_haesu, jyr_yongbup,
               jyr_oilto, jyr_ohaesu, jyr_oyongbup, jyr_user, jyr_date) VALUES (
               NULL, @Jrauto, @jyAuto, @Ymd, @Ilto, @Haesu, @Yongbup,
               @Oilto, @Ohaesu, @Oyongbup, @Docuser, DATE_FORMAT(now(),'%Y%m%d%H%i%s'))
               ON DUPLICATE KEY UPDATE
               jyr_jrauto = VALUES(jyr_jrauto),
               jyr_jyauto = VALUES(jyr_jyauto),
               jyr_ymd = VALUES(jyr_ymd), 
               jyr_ilto = VALUES(jyr_ilto), 
               jyr_haesu = VALUES(jyr_haesu), 
               jyr_yongbup = VALUES(jyr_yongbup),
               jyr_oilto = VALUES(jyr_oilto), 
               jyr_ohaesu = VALUES(jyr_ohaesu), 
               jyr_oyongbup = VALUES(jyr_oyongbup), 
               jyr_user = VALUES(jyr_user), 
               jyr_date = VALUES(jyr_date) "

                DpExecute(myCon, strSQL, New With {.Jrauto = rowSingle.Jrauto, .jyAuto = jyAuto, .Ymd = rowSingle.Ymd, .Ilto = rowSingle.Ilto,
                    .Haesu = rowSingle.Haesu, .Yongbup = rowSingle.Yongbup, .Oilto = rowSingle.Oilto, .Ohaesu = rowSingle.Ohaesu,
                    .Oyongbup = rowSingle.Oyongbup, .Docuser = rowSingle.Docuser}, DbName)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Writes one jy detail row for ojyR under header ojrR into table jiTbl, in database DBNAME
    ''' followed by ojrR.Saup. Values are formatted straight into the text; only Jinchal, Myung,
    ''' Username, Chamgo and Etc8 to Etc10 pass through SqlEsc. REPLACE INTO with jy_auto NULL
    ''' creates a new row. A row that collides on another unique key is removed and replaced rather
    ''' than raising an error.
    ''' </summary>
    Public Sub jiTableInsert(DBNAME As String, ojrR As clsCalculateStructure.jrRecord, ojyR As clsCalculateStructure.jyRecord, jiTbl As String, PJINCHAL As String,
                                    jiDup As Integer, EMRSignAuto As String, EMRDocSignAuto As String, tUser As String, Optional serverTime As String = "")
        Dim bgDate As String = ""
        Dim strSQL As String = ""
        bgDate = ""
        ' bgDate becomes jy_docdate and stays blank unless PJINCHAL has text. In that case a
        ' caller-supplied serverTime is used; otherwise ServerTimeSeek is queried, so a caller
        ' writing many rows can pass one timestamp for all of them.
        If Trim(PJINCHAL) <> "" Then
            If serverTime = "" Then
                bgDate = ServerTimeSeek()
            Else
                bgDate = serverTime
            End If
        End If
        ' These three fields are overwritten from the header's Jinchal, Jr5 and Jr6 before
        ' formatting, so any Etc8 to Etc10 set by the caller is lost. They are the same three
        ' values jrTableInsert stores in jr_etc9 to jr_etc11.
        ojyR.Etc8 = ojrR.Jinchal
        ojyR.Etc9 = ojrR.Jr5
        ojyR.Etc10 = ojrR.Jr6
        ' Placeholders do not follow column order. jy_etc1 is a single space, jy_etc2 is the
        ' server time and jy_etc3 is blank. jy_etc4 is Jy6 & Jy7 & Jy8 ({49}), and jy_etc5 is
        ' Jy14, a tab and Jy15 ({50}). jy_ogu through jy_osend receive the same current values as
        ' their plain columns, with jy_ogonghyu from Jy7 and jy_ostat from Jy6, so a new row
        ' starts with no difference for the change test in jiTableUpdate. jy_changed and jy_dc
        ' start at '0'. Adding a column means renumbering every later placeholder.
        strSQL = String.Format("
                REPLACE INTO  {0}(
                jy_auto, jy_oauto, jy_jrauto, jy_saup, jy_weibgu,
                jy_chart, jy_yuhyung, jy_jinchal, jy_dd, jy_ymd,
                jy_dup, jy_mcauto, jy_yscode, jy_myung, jy_gu,
                jy_wecode, jy_hcode, jy_mcode, jy_danga, jy_jumsu, 
                jy_ilto, jy_haesu, jy_chongto, jy_htoyak, jy_yongbup,
                jy_simya, jy_extendcode, jy_gyobu, jy_kumak, jy_gumymd,
                jy_changeymd, jy_gschk, jy_username, jy_giwang, jy_dpgubun, 
                jy_dpcode, jy_sutakkiho, jy_send, jy_bcode, jy_jcode,
                jy_bubcode, jy_chamgo, jy_bs, jy_rilto, jy_milto,
                jy_lilto, jy_dilto, jy_bilto, jy_ybchasu, jy_etc1,
                jy_etc2, jy_etc3, jy_etc4, jy_etc5, jy_ogu, 
                jy_owecode, jy_oilto, jy_ohaesu, jy_ochongto, jy_oyongbup,
                jy_osimya, jy_ogonghyu, jy_ostat, jy_ogschk, jy_oextendcode,
                jy_ochamgo, jy_ogiwang, jy_odpgubun, jy_odpcode, jy_osend,
                jy_changed, jy_etc6, jy_etc7, jy_etc8, jy_etc9,
                jy_etc10, jy_etc11, jy_etc12, jy_etc13, jy_etc14,
                jy_etc15, jy_etc16, jy_etc17, jy_etc18, jy_etc19,
                jy_etc20, jy_dc, jy_orderday, jy_orderchongto, jy_tewonyak,
                jy_docdate, jy_dcdate, jy_pudate, jy_actdate, jy_docuser,
                jy_upuser, jy_dcuser, jy_puuser, jy_actuser, jy_insign,
                jy_docsign, jy_upsign, jy_dcsign, jy_pusign, jy_actsign,
                jy_incert, jy_doccert, jy_upcert, jy_dccert, jy_pucert,
                jy_actcert, jy_ordernumber, jy_changeorder, jy_notpulv, jy_jgubun,
                jy_etc28
                ) VALUES ( 
                NULL, {1}, {2}, '{3}', '{4}',
                '{5}', '{6}', '{7}', '{8}', '{9}',
                {10}, {11}, '{12}', '{13}', '{14}',
                '{15}', '{16}', '{17}', {18}, {19},
                {20}, {21}, {22}, {23}, '{24}', 
                '{25}', '{26}', {27}, {28}, '{29}',
                '{30}', '{31}', '{32}', '{33}', '{34}',
                '{35}', '{36}', '{37}', '{38}', '{39}',
                '{40}', '{41}', '{42}', {43}, {44}, 
                {45}, {46}, {47}, '{48}', ' ', 
                DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '{49}', '{50}', '{51}',
                '{52}', {53}, {54}, {55}, '{56}',
                '{57}', '{58}', '{59}', '{60}', '{61}',
                '{62}', '{63}', '{64}', '{65}', '{66}',
                '0', '{67}', '{68}', '{69}', '{70}',
                '{71}', '', '', '', '',
                '', '', '', '', '',
                '', '0', '{72}', {73}, '{74}',
                '{75}', '', '', '', '{76}',
                '', '', '', '', '{77}',
                '{78}', NULL, NULL, NULL, NULL,
                '{79}', '{80}', '', '', '', 
                '', '{81}', '{82}', '{83}', '{84}',
                '{85}'
                ) ", jiTbl, ojyR.oAuto, ojrR.Auto, ojrR.Saup, ojrR.Weibgu, ojrR.Chart, ojrR.Yuhyung,
                SqlEsc(ojrR.Jinchal), Mid(ojrR.Ymd, 7, 2), ojrR.Ymd, jiDup, ojyR.mcAuto, ojyR.ysCode, SqlEsc(ojyR.Myung), ojyR.Gu,
                ojyR.Wecode, ojyR.hCode, ojyR.mCode, ojyR.Danga, ojyR.Jumsu,
                ojyR.Ilto, ojyR.Haesu, ojyR.Chongto, ojyR.Htoyak, ojyR.Yongbup,
                ojyR.Simya, ojyR.Extendcode, ojyR.Gyobu, ojyR.Kumak, ojyR.Gumsaymd,
                ojyR.Changeymd, ojyR.gsChk, SqlEsc(ojyR.Username), ojyR.Giwang, ojyR.dpGubun,
                ojyR.dpCode, ojyR.SutakKiho, ojyR.Send, ojyR.bCode, ojyR.jCode,
                ojyR.buBCode, SqlEsc(ojyR.Chamgo), ojyR.Bs, ojyR.rIlto, ojyR.mIlto,
                ojyR.lIlto, ojyR.dIlto, ojyR.bIlto, ojyR.ybChasu, ojyR.Jy6 & ojyR.Jy7 & ojyR.Jy8,
                ojyR.Jy14 & vbTab & ojyR.Jy15, ojyR.Gu, ojyR.Wecode, ojyR.Ilto, ojyR.Haesu,
                ojyR.Chongto, ojyR.Yongbup, ojyR.Simya, ojyR.Jy7, ojyR.Jy6,
                ojyR.gsChk, ojyR.Extendcode, SqlEsc(ojyR.Chamgo), ojyR.Giwang, ojyR.dpGubun,
                ojyR.dpCode, ojyR.Send, ojyR.Etc6, ojyR.Etc7, SqlEsc(ojyR.Etc8), SqlEsc(ojyR.Etc9),
                SqlEsc(ojyR.Etc10), ojyR.OrderDay, ojyR.OrderChongto, ojyR.TewonYak, bgDate,
                ojyR.docUser, EMRSignAuto, EMRDocSignAuto, ojyR.inCert, ojyR.docCert,
                ojyR.orderNumber, ojyR.ChangeOrder, ojyR.NotPulv, ojyR.JGubun, ojyR.ReIn)
        ' jy_dd is Mid(Ymd, 7, 2), the seventh and eighth characters of ojrR.Ymd; for a value
        ' ending in 15 it is "15". jy_insign and jy_docsign take the two EMR sign values, and the
        ' upsign to actsign columns start NULL.
        My_EXECUTE(myCon, strSQL, DBNAME & ojrR.Saup)
    End Sub

    ''' <summary>
    ''' Updates the jy row whose jy_auto is jiAuto and whose chart and ymd also match ojrR. If chart
    ''' or ymd differ, no row matches and nothing changes. When jiChanged, trimmed, is not "1",
    ''' order columns, the change flag and the modifier's user and sign are rewritten. When it is
    ''' "1", only a narrow set of order and header columns is written.
    ''' </summary>
    Public Sub jiTableUpdate(DBNAME As String, ojrR As clsCalculateStructure.jrRecord, ojyR As clsCalculateStructure.jyRecord,
                                    jiAuto As Double, jiChanged As String, jiTbl As String, PJINCHAL As String, EMRSignAuto As String,
                                    EMRDocSignAuto As String, mUsrR As clsVarSetup.userRecord, Optional callFromEntry As Boolean = False,
                                    Optional callFromByEntry As Boolean = False, Optional EMRJINSU As Integer = 0)
        Dim strSQL As String = ""
        If Trim(jiChanged) <> "1" Then
            ' Changed becomes "1" when any tracked current value differs from its stored original,
            ' with Jy7 compared against oGonghyu, Jy6 against oStat, and Chamgo compared after
            ' trimming. Ilto 3 with oIlto 2 gives "1". A difference only in surrounding spaces of
            ' Chamgo still gives "0".
            ojyR.Changed = CStr(0)
            If ojyR.Gu <> ojyR.oGu Or ojyR.Wecode <> ojyR.oWecode Or ojyR.Ilto <> ojyR.oIlto Or ojyR.Haesu <> ojyR.oHaesu Or
               ojyR.Chongto <> ojyR.oChongto Or ojyR.Yongbup <> ojyR.oYongbup Or ojyR.Simya <> ojyR.oSimya Or
               ojyR.Jy7 <> ojyR.oGonghyu Or ojyR.Jy6 <> ojyR.oStat Or ojyR.gsChk <> ojyR.oGsChk Or
               ojyR.Extendcode <> ojyR.oExtendcode Or ojyR.Chamgo.Trim() <> ojyR.oChamgo.Trim() Or ojyR.Giwang <> ojyR.oGiwang Or
               ojyR.dpGubun <> ojyR.odpGubun Or ojyR.dpCode <> ojyR.odpCode Then
                ojyR.Changed = CStr(1)
            End If
            ' A blank Jy5 is filled from the client's local clock and later written to jy_etc2,
            ' whereas jy_etc3 takes the database server's time.
            If Trim(ojyR.Jy5) = "" Then
                ojyR.Jy5 = Format(Now, "yyyyMMddHHmmss")
            End If

            strSQL = ""
            ' Only the first assignment lacks a leading comma; each later piece starts with ", ",
            ' so new columns go after it in that form.
            strSQL = strSQL & vbLf & "UPDATE " & jiTbl & " SET "
            strSQL = strSQL & vbLf & "       jy_etc28 = '" & ojyR.ReIn & "'"
            strSQL = strSQL & vbLf & "     , jy_durnumber = '" & ojyR.durNumber & "'"
            strSQL = strSQL & vbLf & "     , jy_orderday = '" & ojyR.OrderDay & "'"
            strSQL = strSQL & vbLf & "     , jy_orderchongto = " & ojyR.OrderChongto & ""
            strSQL = strSQL & vbLf & "     , jy_milto = " & ojyR.mIlto & ""
            strSQL = strSQL & vbLf & "     , jy_etc8 = '" & SqlEsc(ojyR.Etc8) & "'"
            strSQL = strSQL & vbLf & "     , jy_etc9 = '" & SqlEsc(ojyR.Etc9) & "'"
            strSQL = strSQL & vbLf & "     , jy_etc10 = '" & SqlEsc(ojyR.Etc10) & "'"
            strSQL = strSQL & vbLf & "     , jy_tewonyak = '" & ojyR.TewonYak & "'"
            strSQL = strSQL & vbLf & "     , jy_upuser = '" & mUsrR.ID & "'"
            strSQL = strSQL & vbLf & "     , jy_upsign = '" & EMRSignAuto & "'"
            strSQL = strSQL & vbLf & "     , jy_upcert = '" & ojyR.upCert & "'"
            strSQL = strSQL & vbLf & "     , jy_changeymd = '" & ojyR.Changeymd & "'"

            ' jy_docdate and the jy_docuser/jy_docsign pair are written only while the record's
            ' values are blank, so the first doctor stamp survives later saves.
            If Trim(PJINCHAL) <> "" Then
                If Trim(ojyR.docDate) = "" Then
                    strSQL = strSQL & vbLf & "     , jy_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')"
                End If
                If Trim(ojyR.docUser) = "" Then
                    strSQL = strSQL & vbLf & "     , jy_docuser = '" & mUsrR.ID & "'"
                    strSQL = strSQL & vbLf & "     , jy_docsign = '" & EMRDocSignAuto & "'"
                End If
            End If

            ' EMRJINSU = 1 copies current values into the o-columns, making them the new baseline,
            ' and leaves jy_changed as stored. Any other value writes the computed Changed and
            ' keeps the originals.
            If EMRJINSU = 1 Then
                strSQL = strSQL & vbLf & "     , jy_ogu = '" & ojyR.Gu & "'"
                strSQL = strSQL & vbLf & "     , jy_owecode = '" & ojyR.Wecode & "'"
                strSQL = strSQL & vbLf & "     , jy_oilto = " & ojyR.Ilto & ""
                strSQL = strSQL & vbLf & "     , jy_ohaesu = " & ojyR.Haesu & ""
                strSQL = strSQL & vbLf & "     , jy_ochongto = " & ojyR.Chongto & ""
                strSQL = strSQL & vbLf & "     , jy_oyongbup = '" & ojyR.Yongbup & "'"
                strSQL = strSQL & vbLf & "     , jy_osimya = '" & ojyR.Simya & "'"
                strSQL = strSQL & vbLf & "     , jy_ogonghyu = '" & ojyR.Jy7 & "'"
                strSQL = strSQL & vbLf & "     , jy_ostat = '" & ojyR.Jy6 & "'"
                ' jy_ogschk here, like jy_gschk below, is written only when mUsrR.Part is "9"; for
                ' other users the stored value stays.
                If Trim(mUsrR.Part) = "9" Then
                    strSQL = strSQL & vbLf & "       , jy_ogschk = '" & ojyR.gsChk & "'"
                End If
                strSQL = strSQL & vbLf & "     , jy_oextendcode = '" & ojyR.Extendcode & "'"
                strSQL = strSQL & vbLf & "     , jy_ochamgo = '" & SqlEsc(ojyR.Chamgo) & "'"
                strSQL = strSQL & vbLf & "     , jy_ogiwang = '" & ojyR.Giwang & "'"
                strSQL = strSQL & vbLf & "     , jy_odpgubun = '" & ojyR.dpGubun & "'"
                strSQL = strSQL & vbLf & "     , jy_odpcode = '" & ojyR.dpCode & "'"
                strSQL = strSQL & vbLf & "     , jy_osend = '" & ojyR.Send & "'"
            Else
                strSQL = strSQL & vbLf & "     , jy_changed = '" & ojyR.Changed & "'"
            End If


            strSQL = strSQL & vbLf & "     , jy_jrauto = " & ojrR.Auto & ""
            strSQL = strSQL & vbLf & "     , jy_weibgu = '" & ojrR.Weibgu & "'"
            strSQL = strSQL & vbLf & "     , jy_jinchal = '" & SqlEsc(ojrR.Jinchal) & "'"
            strSQL = strSQL & vbLf & "     , jy_mcauto = " & ojyR.mcAuto & ""
            strSQL = strSQL & vbLf & "     , jy_yscode = '" & ojyR.ysCode & "'"
            strSQL = strSQL & vbLf & "     , jy_myung = '" & SqlEsc(ojyR.Myung) & "'"
            strSQL = strSQL & vbLf & "     , jy_gu = '" & ojyR.Gu & "'"
            strSQL = strSQL & vbLf & "     , jy_wecode = '" & ojyR.Wecode & "'"
            strSQL = strSQL & vbLf & "     , jy_hcode = '" & ojyR.hCode & "'"
            strSQL = strSQL & vbLf & "     , jy_mcode = '" & ojyR.mCode & "'"
            strSQL = strSQL & vbLf & "     , jy_danga = " & ojyR.Danga & ""
            strSQL = strSQL & vbLf & "     , jy_jumsu = '" & ojyR.Jumsu & "'"
            strSQL = strSQL & vbLf & "     , jy_ilto = " & ojyR.Ilto & ""
            strSQL = strSQL & vbLf & "     , jy_haesu = " & ojyR.Haesu & ""
            strSQL = strSQL & vbLf & "     , jy_chongto = " & ojyR.Chongto & ""
            strSQL = strSQL & vbLf & "     , jy_htoyak = " & ojyR.Htoyak & ""
            strSQL = strSQL & vbLf & "     , jy_yongbup = '" & ojyR.Yongbup & "'"
            strSQL = strSQL & vbLf & "     , jy_simya = '" & ojyR.Simya & "'"
            strSQL = strSQL & vbLf & "     , jy_extendcode = '" & ojyR.Extendcode & "'"
            strSQL = strSQL & vbLf & "     , jy_gyobu = " & ojyR.Gyobu & ""
            strSQL = strSQL & vbLf & "     , jy_kumak = " & ojyR.Kumak & ""
            strSQL = strSQL & vbLf & "     , jy_gumymd = '" & ojyR.Gumsaymd & "'"

            strSQL = strSQL & vbLf & "     , jy_username = '" & SqlEsc(ojyR.Username) & "'"
            strSQL = strSQL & vbLf & "     , jy_giwang = '" & ojyR.Giwang & "'"
            strSQL = strSQL & vbLf & "     , jy_dpgubun = '" & ojyR.dpGubun & "'"
            strSQL = strSQL & vbLf & "     , jy_dpcode = '" & ojyR.dpCode & "'"
            strSQL = strSQL & vbLf & "     , jy_sutakkiho = '" & ojyR.SutakKiho & "'"

            strSQL = strSQL & vbLf & "     , jy_send = '" & ojyR.Send & "'"
            strSQL = strSQL & vbLf & "     , jy_bcode = '" & ojyR.bCode & "'"
            strSQL = strSQL & vbLf & "     , jy_jcode = '" & ojyR.jCode & "'"
            strSQL = strSQL & vbLf & "     , jy_bubcode = '" & ojyR.buBCode & "'"
            strSQL = strSQL & vbLf & "     , jy_chamgo = '" & SqlEsc(ojyR.Chamgo) & "'"
            strSQL = strSQL & vbLf & "     , jy_dilto = " & ojyR.dIlto & ""
            strSQL = strSQL & vbLf & "     , jy_ybchasu = '" & ojyR.ybChasu & "'"
            strSQL = strSQL & vbLf & "     , jy_etc2 = '" & ojyR.Jy5 & "'"
            strSQL = strSQL & vbLf & "     , jy_etc3 = DATE_FORMAT(now(),'%Y%m%d%H%i%s')"

            If Trim(mUsrR.Part) = "9" Then
                strSQL = strSQL & vbLf & "    , jy_gschk = '" & ojyR.gsChk & "'"
            End If
            strSQL = strSQL & vbLf & "    , jy_etc4 = '" & ojyR.Jy6 & ojyR.Jy7 & ojyR.Jy8 & "' "
            strSQL = strSQL & vbLf & "    , jy_changeorder = '" & ojyR.ChangeOrder & "' "
            strSQL = strSQL & vbLf & "    , jy_notpulv = '" & ojyR.NotPulv & "' "
            ' jy_onotpulv receives the same NotPulv as jy_notpulv.
            strSQL = strSQL & vbLf & "    , jy_onotpulv = '" & ojyR.NotPulv & "' "
            strSQL = strSQL & vbLf & "    , jy_jgubun = '" & ojyR.JGubun & "' "

            strSQL = strSQL & vbLf & "WHERE jy_auto = " & jiAuto & " "
            strSQL = strSQL & vbLf & "AND jy_chart = '" & ojrR.Chart & "' "
            strSQL = strSQL & vbLf & "AND jy_ymd = '" & ojrR.Ymd & "' "

            My_EXECUTE(myCon, strSQL, DBNAME & ojrR.Saup)

        Else
            ' Here only durNumber, OrderDay, OrderChongto, mIlto, Etc8 to Etc10, jrauto, weibgu,
            ' jinchal, Myung, ChangeOrder, NotPulv and JGubun are written. Quantities, o-columns,
            ' jy_changed, jy_etc28 and user and sign columns keep their stored values.
            strSQL = ""
            strSQL = strSQL & vbLf & "UPDATE " & jiTbl & " SET "
            strSQL = strSQL & vbLf & "      jy_durnumber = '" & ojyR.durNumber & "'"
            strSQL = strSQL & vbLf & "    , jy_orderday = '" & ojyR.OrderDay & "'"
            strSQL = strSQL & vbLf & "    , jy_orderchongto = " & ojyR.OrderChongto & ""
            strSQL = strSQL & vbLf & "    , jy_milto = " & ojyR.mIlto & ""
            strSQL = strSQL & vbLf & "    , jy_etc8 = '" & SqlEsc(ojyR.Etc8) & "'"
            strSQL = strSQL & vbLf & "    , jy_etc9 = '" & SqlEsc(ojyR.Etc9) & "'"
            strSQL = strSQL & vbLf & "    , jy_etc10 = '" & SqlEsc(ojyR.Etc10) & "'"

            strSQL = strSQL & vbLf & "    , jy_jrauto = " & ojrR.Auto & ""
            strSQL = strSQL & vbLf & "    , jy_weibgu = '" & ojrR.Weibgu & "'"
            strSQL = strSQL & vbLf & "    , jy_jinchal = '" & SqlEsc(ojrR.Jinchal) & "'"
            strSQL = strSQL & vbLf & "    , jy_myung = '" & SqlEsc(ojyR.Myung) & "'"
            strSQL = strSQL & vbLf & "    , jy_changeorder = '" & ojyR.ChangeOrder & "' "
            strSQL = strSQL & vbLf & "    , jy_notpulv = '" & ojyR.NotPulv & "' "
            strSQL = strSQL & vbLf & "    , jy_jgubun = '" & ojyR.JGubun & "' "

            strSQL = strSQL & vbLf & "WHERE jy_auto = " & jiAuto & ""
            strSQL = strSQL & vbLf & "  AND jy_chart = '" & ojrR.Chart & "'"
            strSQL = strSQL & vbLf & "  AND jy_ymd = '" & ojrR.Ymd & "'"
            My_EXECUTE(myCon, strSQL, DBNAME & ojrR.Saup)

        End If

    End Sub

End Module
