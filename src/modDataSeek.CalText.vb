' Records calculated order lines into a per-visit detail table, derives a short flag string for
' each visit from its order rows, and saves a per-chart personal-info row. syTableInsert builds
' one REPLACE statement from a jrRecord (visit keys) and a jyRecord (line values); the Hanbang
' flag switches to a wider column set. CalTextUpdate reads the visit's non-cancelled order rows,
' maps their codes into fixed letter slots, and writes the joined letters back to the visit row.
' OtherIndexFromJy and GetGiwangString add a count-prefixed list of distinct jy_giwang values when
' Weibgu is "1". Every literal goes through EscapeValue, and each statement runs against DBName
' concatenated with the record's Saup.
Imports pelnodexModCommon

Partial Module modDataSeek

    ''' <summary>
    ''' Writes one detail row whose key fields come from ojrR and whose line values come from ojyR;
    ''' syGubun, proGubun and User are stored as given, and serverTime overrides the stored time
    ''' only in the non-Hanbang branch.
    ''' </summary>
    Public Sub syTableInsert(DBName As String, ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, ojyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord, syTbl As String, syGubun As String, proGubun As String, PJINCHAL As String, EMRSignAuto As String, EMRDocSignAuto As String, User As String, Optional Hanbang As Boolean = False, Optional serverTime As String = "")
        Dim SQL As String
        Dim pIncharge As String = ""
        Dim pInchargeUser As String = ""
        Dim pInchargeCert As String = ""
        Dim sysDate As String

        ' Both sign values are spliced into the SQL unquoted, so anything non-numeric, including
        ' an empty string, is turned into "0" here to keep the statement valid.
        If IsNumeric(EMRSignAuto) Then EMRSignAuto = CDec(EMRSignAuto) Else EMRSignAuto = 0
        If IsNumeric(EMRDocSignAuto) Then EMRDocSignAuto = CDec(EMRDocSignAuto) Else EMRDocSignAuto = 0

        ' An empty serverTime falls back to ServerTimeSeek(); the result feeds sy_time
        ' (non-Hanbang only) and the sy_docdate stamp below.
        sysDate = If(serverTime = "", ServerTimeSeek(), serverTime)

        ' A blank or whitespace-only PJINCHAL leaves sy_docdate and sy_docuser empty; any other
        ' value stamps them with sysDate and User. pInchargeCert is never assigned, so sy_doccert
        ' is always written empty.
        If Trim(PJINCHAL) <> "" Then
            pIncharge = sysDate
            pInchargeUser = User
        End If

        ' The non-Hanbang path returns early, so the statement from the Hanbang path below never
        ' runs after it. That Hanbang statement adds basis, secode, chim and hyul columns, along
        ' with their sy_o* counterparts.
        If Not Hanbang Then

            ' REPLACE INTO makes MySQL delete any existing row with the same primary or unique key
            ' before inserting, so calling this again for the same line overwrites it rather than
            ' failing.
            SQL = " REPLACE INTO " & syTbl & " "
            SQL = SQL & " ( sy_jyauto, sy_saup, sy_weibgu, sy_chart, sy_yuhyung, sy_jinchal, sy_dd, sy_ymd, sy_gubun, sy_time, sy_dup, sy_yscode, sy_myung, sy_gu, sy_wecode, sy_hcode, sy_mcode, sy_danga, sy_jumsu, "
            SQL = SQL & " sy_ilto, sy_haesu, sy_chongto, sy_htoyak, sy_yongbup, sy_simya, sy_extendcode, sy_gyobu, sy_kumak, sy_gumymd, sy_changeymd, sy_gschk, sy_username, sy_deletetime, sy_deleteuser, sy_etc1, "
            SQL = SQL & " sy_etc2, sy_etc3, sy_giwang, sy_dpgubun, sy_sutakgu, sy_sutakkiho, sy_send, sy_bcode, sy_jcode, sy_bubcode, sy_chamgo, sy_bs, sy_rilto, sy_milto, sy_lilto, sy_dilto, sy_bilto, sy_ybchasu, sy_etc4, "
            SQL = SQL & " sy_etc5, sy_dc, sy_ogu, sy_owecode, sy_oilto, sy_ohaesu, sy_ochongto, sy_oyongbup, sy_osimya, sy_ogonghyu, sy_ostat, sy_ogschk, sy_oextendcode, sy_ochamgo, sy_ogiwang, sy_odpgubun, "
            SQL = SQL & " sy_odpcode, sy_osend, sy_docdate, sy_dcdate, sy_docuser, sy_dcuser, sy_insign, sy_docsign, sy_upsign, sy_dcsign, sy_incert, sy_doccert, sy_upcert, sy_dccert, sy_etc6, sy_etc7, sy_etc8, "
            SQL = SQL & " sy_etc9, sy_etc10, sy_etc28, sy_jgubun ) "
            SQL = SQL & " VALUES ( "
            ' sy_dd takes the last two characters of Ymd. For an eight-character yyyymmdd value,
            ' that is the day part.
            SQL = SQL & " " & ojyR.Auto & ", '" & EscapeValue(ojrR.Saup) & "', '" & EscapeValue(ojrR.Weibgu) & "', '" & EscapeValue(ojrR.Chart) & "', '" & EscapeValue(ojrR.Yuhyung) & "', '" & EscapeValue(ojrR.Jinchal) & "', '" & EscapeValue(Right(ojrR.Ymd, 2)) & "', '" & EscapeValue(ojrR.Ymd) & "', '" & EscapeValue(syGubun) & "', "
            SQL = SQL & " '" & EscapeValue(sysDate) & "', " & ojyR.Dup & ", '" & EscapeValue(ojyR.ysCode) & "', '" & EscapeValue(ojyR.Myung) & "', '" & EscapeValue(ojyR.Gu) & "', '" & EscapeValue(ojyR.Wecode) & "', '" & EscapeValue(ojyR.hCode) & "', '" & EscapeValue(ojyR.mCode) & "', " & ojyR.Danga & ", " & ojyR.Jumsu & ", " & ojyR.Ilto & ", "
            SQL = SQL & " " & ojyR.Haesu & ", " & ojyR.Chongto & ", " & ojyR.Htoyak & ", '" & EscapeValue(ojyR.Yongbup) & "', '" & EscapeValue(ojyR.Simya) & "', '" & EscapeValue(ojyR.Extendcode) & "', " & ojyR.Gyobu & ", " & ojyR.Kumak & ", '" & EscapeValue(ojyR.Gumsaymd) & "', '" & EscapeValue(ojyR.Changeymd) & "', "
            ' This branch fills sy_deletetime, sy_deleteuser, sy_etc2 and sy_etc3 with a single
            ' space, while the Hanbang branch writes empty strings; sy_etc1 is "0" in both.
            SQL = SQL & " '" & EscapeValue(ojyR.gsChk) & "', '" & EscapeValue(User) & "', ' ', ' ', '0', ' ', ' ', '" & EscapeValue(ojyR.Giwang) & "', '" & EscapeValue(ojyR.dpGubun) & "', '" & EscapeValue(ojyR.dpCode) & "', '" & EscapeValue(ojyR.SutakKiho) & "', '" & EscapeValue(ojyR.Send) & "', '" & EscapeValue(ojyR.bCode) & "', '" & EscapeValue(ojyR.jCode) & "', '" & EscapeValue(ojyR.buBCode) & "', "
            ' proGubun lands in sy_etc4, the module-level COMNAME in sy_etc5, and sy_dc starts as
            ' "0". The p-prefixed ojyR fields fill the sy_o* columns from sy_ogu on.
            SQL = SQL & " '" & EscapeValue(ojyR.Chamgo) & "', '" & EscapeValue(ojyR.Bs) & "', " & ojyR.rIlto & ", " & ojyR.mIlto & ", " & ojyR.lIlto & ", " & ojyR.dIlto & ", " & ojyR.bIlto & ", '" & EscapeValue(ojyR.ybChasu) & "', '" & EscapeValue(proGubun) & "', '" & EscapeValue(COMNAME) & "', '0', '" & EscapeValue(ojyR.pGu) & "', "
            SQL = SQL & " '" & EscapeValue(ojyR.pWecode) & "', " & ojyR.pIlto & ", " & ojyR.pHaesu & ", " & ojyR.pChongto & ", '" & EscapeValue(ojyR.pYongbup) & "', '" & EscapeValue(ojyR.pSimya) & "', '" & EscapeValue(ojyR.pGonghyu) & "', '" & EscapeValue(ojyR.pStat) & "', '" & EscapeValue(ojyR.pGsChk) & "', '" & EscapeValue(ojyR.pExtendcode) & "', "
            ' After pIncharge, the values map in order to sy_docdate, sy_dcdate, sy_docuser,
            ' sy_dcuser, sy_insign and sy_docsign. The two sign values are the unquoted numbers
            ' from the conversion at the top.
            SQL = SQL & " '" & EscapeValue(ojyR.pChamgo) & "', '" & EscapeValue(ojyR.pGiwang) & "', '" & EscapeValue(ojyR.pdpGubun) & "', '" & EscapeValue(ojyR.pdpCode) & "', '" & EscapeValue(ojyR.pSend) & "', '" & EscapeValue(pIncharge) & "', '', '" & EscapeValue(pInchargeUser) & "', '', " & EMRSignAuto & ", " & EMRDocSignAuto & ", "
            ' sy_upsign and sy_dcsign are SQL NULL; ojyR.ReIn goes to sy_etc28 and ojyR.JGubun to
            ' sy_jgubun.
            SQL = SQL & " NULL, NULL, '" & EscapeValue(ojyR.inCert) & "', '" & EscapeValue(pInchargeCert) & "', '', '', '', '', '', '', '', '" & EscapeValue(ojyR.ReIn) & "', '" & EscapeValue(ojyR.JGubun) & "' ) "

            ' The target database name is DBName with the visit's Saup appended, so the same
            ' prefix reaches a different schema for each Saup.
            My_EXECUTE(myCon, SQL, DBName & ojrR.Saup)

            Exit Sub
        End If

        SQL = " REPLACE INTO " & syTbl & " "
        SQL = SQL & " ( sy_jyauto, sy_saup, sy_weibgu, sy_chart, sy_yuhyung, sy_jinchal, sy_dd, sy_ymd, sy_gubun, sy_time, sy_dup, sy_yscode, sy_basis, sy_secode, "
        SQL = SQL & " sy_myung, sy_gu, sy_wecode, sy_hcode, sy_mcode, sy_danga, sy_jumsu, sy_ilto, sy_haesu, sy_chongto, sy_htoyak, sy_yongbup, sy_chim, sy_hyul1, "
        SQL = SQL & " sy_hyul2, sy_hyul3, sy_simya, sy_extendcode, sy_gyobu, sy_kumak, sy_gumymd, sy_changeymd, sy_gschk, sy_username , sy_deletetime, sy_deleteuser, "
        SQL = SQL & " sy_etc1, sy_etc2, sy_etc3, sy_giwang, sy_dpgubun, sy_sutakgu, sy_sutakkiho, sy_send, sy_bcode, sy_jcode, sy_bubcode, sy_chamgo, sy_bs, sy_rilto, sy_milto, "
        SQL = SQL & " sy_lilto, sy_dilto, sy_bilto, sy_ybchasu, sy_etc4, sy_etc5, sy_dc, sy_obasis, sy_osecode, sy_ogu, sy_owecode, sy_oilto, sy_ohaesu, sy_ochongto, "
        SQL = SQL & " sy_oyongbup, sy_ochim, sy_ohyul1, sy_ohyul2, sy_ohyul3, sy_osimya, sy_ogonghyu, sy_ostat, sy_ogschk, sy_oextendcode, sy_ochamgo, sy_ogiwang, "
        SQL = SQL & " sy_odpgubun, sy_odpcode, sy_osend, sy_docdate, sy_dcdate, sy_docuser, sy_dcuser, sy_insign, sy_docsign, sy_upsign, sy_dcsign, sy_incert, "
        SQL = SQL & " sy_doccert, sy_upcert, sy_dccert, sy_etc6, sy_etc7, sy_etc8, sy_etc9, sy_etc10, sy_etc28, sy_jgubun )"
        SQL = SQL & " VALUES ( "
        SQL = SQL & " " & ojyR.Auto & ", '" & EscapeValue(ojrR.Saup) & "', '" & EscapeValue(ojrR.Weibgu) & "', '" & EscapeValue(ojrR.Chart) & "', '" & EscapeValue(ojrR.Yuhyung) & "', '" & EscapeValue(ojrR.Jinchal) & "', "
        ' In this branch sy_time comes from the database clock formatted as yyyymmddHHMMSS, not
        ' from sysDate. A serverTime argument therefore only affects the sy_docdate stamp here.
        SQL = SQL & " '" & EscapeValue(Right(ojrR.Ymd, 2)) & "', '" & EscapeValue(ojrR.Ymd) & "', '" & EscapeValue(syGubun) & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & ojyR.Dup & ", '" & EscapeValue(ojyR.ysCode) & "', '" & EscapeValue(ojyR.Basis) & "', "
        SQL = SQL & " '" & EscapeValue(ojyR.seCode) & "', '" & EscapeValue(ojyR.Myung) & "', '" & EscapeValue(ojyR.Gu) & "', '" & EscapeValue(ojyR.Wecode) & "', '" & EscapeValue(ojyR.hCode) & "', '" & EscapeValue(ojyR.mCode) & "', " & ojyR.Danga & ", "
        SQL = SQL & " " & ojyR.Jumsu & ", " & ojyR.Ilto & ", " & ojyR.Haesu & ", " & ojyR.Chongto & ", " & ojyR.Htoyak & ", '" & EscapeValue(ojyR.Yongbup) & "', '" & EscapeValue(ojyR.Chim) & "', "
        SQL = SQL & " '" & EscapeValue(ojyR.Hyul1) & "', '" & EscapeValue(ojyR.Hyul2) & "', '" & EscapeValue(ojyR.Hyul3) & "', '" & EscapeValue(ojyR.Simya) & "', '" & EscapeValue(ojyR.Extendcode) & "', " & ojyR.Gyobu & ", " & ojyR.Kumak & ", "
        SQL = SQL & " '" & EscapeValue(ojyR.Gumsaymd) & "', '" & EscapeValue(ojyR.Changeymd) & "', '" & EscapeValue(ojyR.gsChk) & "', '" & EscapeValue(User) & "', '', '', '0', '', '', '" & EscapeValue(ojyR.Giwang) & "', "
        SQL = SQL & " '" & EscapeValue(ojyR.dpGubun) & "', '" & EscapeValue(ojyR.dpCode) & "', '" & EscapeValue(ojyR.SutakKiho) & "', '" & EscapeValue(ojyR.Send) & "', '" & EscapeValue(ojyR.bCode) & "', '" & EscapeValue(ojyR.jCode) & "', '" & EscapeValue(ojyR.buBCode) & "', '" & EscapeValue(ojyR.Chamgo) & "', "
        SQL = SQL & " '" & EscapeValue(ojyR.Bs) & "', " & ojyR.rIlto & ", " & ojyR.mIlto & ", " & ojyR.lIlto & ", " & ojyR.dIlto & ", " & ojyR.bIlto & ", '" & EscapeValue(ojyR.ybChasu) & "', '" & EscapeValue(proGubun) & "', "
        SQL = SQL & " '" & EscapeValue(COMNAME) & "', '0', '" & EscapeValue(ojyR.pBasis) & "', '" & EscapeValue(ojyR.pSeCode) & "', '" & EscapeValue(ojyR.pGu) & "', '" & EscapeValue(ojyR.pWecode) & "', " & ojyR.pIlto & ", " & ojyR.pHaesu & ", "
        SQL = SQL & " " & ojyR.pChongto & ", '" & EscapeValue(ojyR.pYongbup) & "', '" & EscapeValue(ojyR.pChim) & "', '" & EscapeValue(ojyR.pHyul1) & "', '" & EscapeValue(ojyR.pHyul2) & "', '" & EscapeValue(ojyR.pHyul3) & "', "
        SQL = SQL & " '" & EscapeValue(ojyR.pSimya) & "', '" & EscapeValue(ojyR.pGonghyu) & "', '" & EscapeValue(ojyR.pStat) & "', '" & EscapeValue(ojyR.pGsChk) & "', '" & EscapeValue(ojyR.pExtendcode) & "', '" & EscapeValue(ojyR.pChamgo) & "', "
        SQL = SQL & " '" & EscapeValue(ojyR.pGiwang) & "', '" & EscapeValue(ojyR.pdpGubun) & "', '" & EscapeValue(ojyR.pdpCode) & "', '" & EscapeValue(ojyR.pSend) & "', '" & EscapeValue(pIncharge) & "', '', '" & EscapeValue(pInchargeUser) & "', '', "
        SQL = SQL & " " & EMRSignAuto & ", " & EMRDocSignAuto & ", NULL, NULL, '" & EscapeValue(ojyR.inCert) & "', '" & EscapeValue(pInchargeCert) & "', '', '', '', '', '', '', '', '" & EscapeValue(ojyR.ReIn) & "', '" & EscapeValue(ojyR.JGubun) & "' ) "

        My_EXECUTE(myCon, SQL, DBName & ojrR.Saup)

    End Sub

    ''' <summary>
    ''' True only when the ys row for the code exists and its ys_etc28, trimmed, is exactly "1". A
    ''' missing row (Nothing) or any other value gives False.
    ''' </summary>
    Private Function ysCalTxtExceptionBool(ysCode As String) As Boolean
        Dim SQL As String = " SELECT ys_etc28 FROM ys WHERE ys_code = @ysCode "

        Dim param = New With {ysCode}

        ' The code is bound as the @ysCode parameter rather than spliced, and the lookup always
        ' targets the "cs2002" database, whatever DBNAME the caller used.
        Dim ys_etc28 As String = DpQueryFirst(Of String)(myCon, SQL, param, "cs2002")

        If ys_etc28 IsNot Nothing Then
            If Trim(ys_etc28) = "1" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Rebuilds jr_caltext for one visit from its non-cancelled jy rows. For Weibgu "1" it also
    ''' refreshes jr_etc14. The UPDATE runs even when no rows match, so an empty flag string
    ''' overwrites the previous value.
    ''' </summary>
    Public Sub CalTextUpdate(DBNAME As String, Hanbang As Boolean, wJr As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, Ymd As String, jrTbl As String, jyTbl As String)
        Dim SQL As String
        ' Five fixed slots keep the letter order stable whatever order the rows arrive in. Hanbang
        ' uses slots 0 to 2 (M, S, L). Otherwise the slots hold I, P, H, A/B/L and X.
        Dim CalText(4) As String
        Dim SearchDrug As Boolean = False
        Dim ChkExceptBool As Boolean = False
        Dim ysCodes As String() = Nothing
        Dim ysCodesCnt As Int32

        SQL = " SELECT jy_hcode, jy_mcode "

        If Not Hanbang Then
            ' Fetches the jk_ycode with the latest jk_ymd on or before Ymd for each line's
            ' jy_yscode. If no jk row qualifies, ycode is NULL and becomes an empty string below.
            SQL = SQL & " ,(SELECT jk_ycode FROM " & WSREC.DBDir & ".jk WHERE jk_code = jy_yscode AND jk_ymd <= '" & EscapeValue(Ymd) & "' ORDER BY jk_ymd DESC LIMIT 1) ycode "
        End If
        SQL = SQL & String.Format("FROM {0}
                 WHERE jy_saup = '{1}' 
                 AND jy_weibgu = '{2}' 
                 AND jy_chart = '{3}' 
                 AND jy_yuhyung = '{4}' 
                 AND jy_jinchal = '{5}' 
                 AND jy_ymd = '{6}' 
                 AND jy_dc <> '1' ", jyTbl, EscapeValue(wJr.Saup), EscapeValue(wJr.Weibgu), EscapeValue(wJr.Chart), EscapeValue(wJr.Yuhyung), EscapeValue(wJr.Jinchal), EscapeValue(Ymd))

        ' Only these hcode values are fetched, so the Select Case blocks below see nothing else.
        If Hanbang Then
            SQL = SQL & " AND jy_hcode IN ( '03', '04', '05' ) "
        Else
            SQL = SQL & " AND jy_hcode IN ( '04', '06', '08', '09', '10', '11', '12' ) "
        End If

        SQL = SQL & " ORDER BY jy_hcode ASC "

        Dim jy As DataTable
        Dim cDB As String
        Dim cCalText As String
        Dim CalOth As String

        jy = My_SELECT(myCon, SQL, DBNAME & wJr.Saup)

        ' With no rows, every slot stays Nothing and the joined string is empty.
        If jy.Rows.Count > 0 Then
            For Each r As DataRow In jy.Rows
                Dim jyhCode As String = Trim(r("jy_hcode") & "")
                Dim jymCode As String = Trim(r("jy_mcode") & "")

                If Hanbang Then
                    Select Case jyhCode
                        Case "03"
                            CalText(0) = "M"
                        Case "04"
                            CalText(1) = "S"
                        Case "05"
                            CalText(2) = "L"
                    End Select
                Else
                    ' The ycode column exists only in the non-Hanbang SELECT, so this read must
                    ' stay inside this branch.
                    Dim YCODE As String = Trim(r("ycode") & "")

                    ' A line whose ycode is one of these two codes only sets SearchDrug. Continue
                    ' For skips its hcode, so it never fills slots 0, 1, 2 or 4, nor the ysCodes
                    ' list.
                    Select Case UCase(YCODE)
                        Case "C3710", "D3021"
                            SearchDrug = True
                            Continue For
                    End Select

                    Select Case jyhCode
                        Case "04"
                            CalText(0) = "I"
                        Case "06"
                            CalText(1) = "P"
                        Case "08"
                            ' Code 08 counts only with mcode 22 or 29. For example, 08/22 sets
                            ' "H", while 08/30 is ignored.
                            If jymCode = "22" OrElse jymCode = "29" Then
                                CalText(2) = "H"
                            Else
                                Continue For
                            End If
                        Case "09"
                            ChkExceptBool = True
                            ' The array is resized before each store. The loop below reads only
                            ' the first ysCodesCnt entries, not the array's full length.
                            ReDim Preserve ysCodes(ysCodesCnt + 1)
                            ysCodes(ysCodesCnt) = YCODE
                            ysCodesCnt += 1
                        Case "10", "11", "12"
                            CalText(4) = "X"
                        Case Else
                            Continue For
                    End Select
                End If

            Next

            ' Slot 3 is "A" when both an 09 line and a drug line were seen, and "B" for a drug
            ' line alone. For 09 lines alone, it is "L" if at least one collected code is not
            ' marked by ys_etc28; otherwise it stays empty.
            If Not Hanbang Then
                If ChkExceptBool = True And SearchDrug = True Then
                    CalText(3) = "A"
                ElseIf ChkExceptBool = False And SearchDrug = True Then
                    CalText(3) = "B"
                ElseIf ChkExceptBool = True And SearchDrug = False Then
                    ' Stops at the first code for which ysCalTxtExceptionBool returns False, so
                    ' later codes are not queried.
                    For i = 0 To ysCodesCnt - 1
                        If ysCalTxtExceptionBool(ysCodes(i)) = False Then
                            CalText(3) = "L"
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        cDB = DBNAME & wJr.Saup
        ' Nothing slots join as empty text. For example, non-Hanbang rows with hcode 04 and 10
        ' give "I" and "X", so cCalText is "IX".
        cCalText = Join(CalText, "")
        ' OtherIndexFromJy queries only when Weibgu is "1", and only then is jr_etc14 added to the
        ' UPDATE below.
        CalOth = If(wJr.Weibgu = "1", OtherIndexFromJy(cDB, jyTbl, wJr, Ymd), Nothing)

        SQL = String.Format("
UPDATE {0} SET 
  jr_caltext = '{1}' ", jrTbl, EscapeValue(cCalText))

        If wJr.Weibgu = "1" Then
            SQL = SQL & String.Format("
, jr_etc14 = '{0}'", EscapeValue(CalOth))
        End If

        SQL = SQL & String.Format("
WHERE jr_saup = '{0}' 
And jr_weibgu = '{1}' 
And jr_chart = '{2}' 
And jr_yuhyung = '{3}' 
And jr_jinchal = '{4}' 
And jr_ymd = '{5}' 
And jr_dc <> '1' ", EscapeValue(wJr.Saup), EscapeValue(wJr.Weibgu), EscapeValue(wJr.Chart), EscapeValue(wJr.Yuhyung), EscapeValue(wJr.Jinchal), EscapeValue(Ymd))

        My_EXECUTE(myCon, SQL, DBNAME & wJr.Saup)

    End Sub

    ''' <summary>
    ''' Reads the distinct non-empty jy_giwang values of the visit's non-cancelled lines and formats
    ''' them with GetGiwangString. The condition string begins with AND, so GetList is given a
    ''' fragment to append to its own filter.
    ''' </summary>
    Private Function OtherIndexFromJy(database As String, jyTbl As String, jrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, Ymd As String) As String
        Dim jyList = JyData.GetList(database, jyTbl, " DISTINCT jy_giwang", String.Format("
AND jy_saup = '{0}' 
AND jy_weibgu = '{1}' 
AND jy_chart = '{2}' 
AND jy_yuhyung = '{3}' 
AND jy_jinchal = '{4}' 
AND jy_ymd = '{5}' 
AND jy_giwang >= '1' 
AND jy_dc <> '1' 
ORDER BY jy_hcode", EscapeValue(jrR.Saup), EscapeValue(jrR.Weibgu), EscapeValue(jrR.Chart), EscapeValue(jrR.Yuhyung), EscapeValue(jrR.Jinchal), EscapeValue(Ymd)))

        ' The SQL filter is repeated in memory as a string comparison: "" and "0" sort below "1"
        ' and are dropped, while values such as "1", "2" or "A" are kept.
        Return GetGiwangString(jyList.Where(Function(x) x.Giwang >= "1").Select(Function(x) x.Giwang).ToList)

    End Function

    ''' <summary>
    ''' Produces the count of distinct entries, then the entries joined by "|". For example, "2",
    ''' "3", "2" gives "2|2|3".
    ''' </summary>
    Friend Function GetGiwangString(list As List(Of String)) As String
        list = list.Distinct.ToList
        Dim count = list.Count

        ' An empty list yields "0", not an empty string, so a stored jr_etc14 always starts with a
        ' count.
        If count = 0 Then Return "0"

        Return String.Format("{0}|{1}", count, Join(list.ToArray, "|"))
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, and MySqlHelper.EscapeString escapes
    ''' quotes and backslashes. The result is meant only for use inside quoted SQL literals; table
    ''' names and numeric fields in this module are spliced without it.
    ''' </summary>
    Private Function EscapeValue(value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Fills JN from tWj, which the caller sees because JN is ByRef. It then removes any matching
    ''' rows and writes one fresh row. The match is per chart, or per chart and jinchal, depending
    ''' on the Saup's setup.
    ''' </summary>
    Public Sub JnSave(DBName As String, JnTbl As String, ByRef JN As pelnodexCalculateStructure.clsCalculateStructure.jnRecord, tJr As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, tWj As pelnodexCalculateStructure.clsCalculateStructure.wjtRecord, Ymd As String, tUser As String)
        Dim SQL As String
        Dim jnDs As MySql.Data.MySqlClient.MySqlDataReader

        JN.SaupKiho = tWj.SaupKiho
        JN.Suname = pelnodexModCommon.modCommon.GetStr(tWj.Suname, 0)
        JN.Jumin = tWj.Jumin
        JN.Piboname = tWj.Piboname
        JN.Jungno = tWj.Jungno
        ' Empty Jungno and Jongbl are stored as a single space.
        If JN.Jungno = "" Then JN.Jungno = " "
        JN.Jongbl = tWj.Jongbl
        If JN.Jongbl = "" Then JN.Jongbl = " "

        SQL = String.Format("SELECT jn_chart FROM {0} 
                    WHERE jn_saup = '{1}' 
                    AND jn_weibgu  = '{2}' 
                    AND jn_chart = '{3}' 
                    AND jn_yuhyung = '{4}' ", JnTbl, EscapeValue(tJr.Saup), EscapeValue(tJr.Weibgu), EscapeValue(tJr.Chart), EscapeValue(tJr.Yuhyung))

        ' When kSetup10 is "M" or kSetup28 is "Y", jinchal is added to the key. Otherwise the
        ' SELECT and DELETE cover every jinchal of the chart, so one saved row replaces all of
        ' them.
        If UCase(Trim(WKSREC(tJr.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(tJr.Saup).kSetup28)) = "Y" Then
            SQL = SQL & String.Format(" AND jn_jinchal = '{0}' ", EscapeValue(tJr.Jinchal))
        End If

        jnDs = MyReader(myCon, SQL, DBName & tJr.Saup)

        If jnDs.HasRows Then
            ' The reader is closed before My_EXECUTE, because MySQL Connector/NET allows only one
            ' open reader per connection and the delete uses the same myCon.
            jnDs.Close()
            jnDs.Dispose()

            SQL = String.Format("DELETE FROM {0} 
                        WHERE jn_saup = '{1}' 
                        AND jn_weibgu  = '{2}' 
                        AND jn_chart = '{3}' 
                        AND jn_yuhyung = '{4}' ", JnTbl, EscapeValue(tJr.Saup), EscapeValue(tJr.Weibgu), EscapeValue(tJr.Chart), EscapeValue(tJr.Yuhyung))

            If UCase(Trim(WKSREC(tJr.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(tJr.Saup).kSetup28)) = "Y" Then
                SQL = SQL & String.Format(" AND jn_jinchal = '{0}' ", EscapeValue(Trim(tJr.Jinchal)))
            End If

            ' Deletes with the same scope as the SELECT. The jinchal value is trimmed here, while
            ' the SELECT and the insert use it untrimmed.
            My_EXECUTE(myCon, SQL, DBName & tJr.Saup)

        Else
            jnDs.Close()
            jnDs.Dispose()
        End If

        ' jn_jumin is spliced unquoted, so Encryptsql's result is embedded as an SQL expression,
        ' not a string literal. jn_enctype records WSREC.Setup237 next to it.
        SQL = String.Format("REPLACE INTO {0} 
                    (jn_saup, jn_weibgu, jn_chart, jn_yuhyung, jn_jinchal, jn_saupkiho, 
                     jn_suname, jn_jumin, jn_jungno, jn_piboname, jn_jongbl, jn_username, 
                     jn_enctype
                    ) VALUES ( 
                    '{1}', '{2}', '{3}', '{4}', '{5}', '{6}',
                    '{7}', {8}, '{9}', '{10}', '{11}', '{12}',
                    '{13}') ", JnTbl, EscapeValue(tJr.Saup), EscapeValue(tJr.Weibgu), EscapeValue(tJr.Chart), EscapeValue(tJr.Yuhyung), EscapeValue(tJr.Jinchal), EscapeValue(JN.SaupKiho), EscapeValue(JN.Suname), Encryptsql(JN.Jumin), EscapeValue(JN.Jungno), EscapeValue(JN.Piboname), EscapeValue(JN.Jongbl), EscapeValue(tUser), EscapeValue(WSREC.Setup237))

        ' Runs on the same Saup-specific database as the existence check and the delete.
        My_EXECUTE(myCon, SQL, DBName & tJr.Saup)


    End Sub

End Module
