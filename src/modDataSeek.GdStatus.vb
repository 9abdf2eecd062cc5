Imports pelnodexCalculateStructure
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord
Imports pelnodexModComRecord.modComRecord
Imports MySql.Data.MySqlClient

Partial Module modDataSeek

    ''' <summary>
    ''' Builds and runs one REPLACE INTO statement that writes a new row for gdR into the table
    ''' named by gdTbl and returns nAuto, which stays 0 unless My_EXECUTE sets it through its fourth
    ''' argument. gd_auto is sent as NULL so the database assigns the key. gd_time and gd_indate
    ''' come from the server clock as HHMM and YYYYMMDDHHMMSS. gd_jumin, the progress fields and the
    ''' ac/op fields are written empty or NULL. gd_dc and gd_etc10 are '0', and gd_etc11 is taken
    ''' from ojrR.Pulv rather than from gdR.
    ''' </summary>
    Private Function GdReplace(ByVal gdTbl As String, ByVal Gubun As String, ByVal YakGubunArr() As String, ByVal gdR As gdRecord, ByVal ojrR As jrRecord) As Long
        Dim nAuto As Long = 0
        Dim strSql As String = ""

        strSql = "REPLACE INTO " & gdTbl & "( "
        strSql &= " gd_auto, gd_jrauto, gd_saup, gd_weibgu, gd_chart, gd_yuhyung, gd_jinchal, gd_ymd, gd_time, gd_gubun, gd_sebugubun, "
        strSql &= " gd_chk, gd_jupymd, gd_juptime, gd_jupchk, gd_cymd, gd_ctime, gd_suname, gd_jumin, gd_birthday, gd_sex, gd_nai, "
        strSql &= " gd_bscode, gd_erchk, gd_spchk, gd_snchk, gd_techk, gd_okchk, gd_chamgo, gd_jinryochk, gd_username, gd_jusername, "
        strSql &= " gd_cusername, gd_etc1, gd_etc2, gd_etc3, gd_etc4, gd_etc5, gd_dc, gd_progress, gd_progressrtf, gd_indate, gd_acdate, "
        strSql &= " gd_opdate, gd_acuser, gd_opuser, gd_acsign, gd_opsign, gd_accert, gd_opcert, gd_etc6, gd_etc7, gd_etc8, gd_etc9, gd_etc10, gd_etc11, gd_etc12 "

        ' The column list and the VALUES list must grow together. When Gubun trims to "01", two
        ' columns are added here and two values are added further down, so both lists keep the
        ' same count.
        Select Case Trim(Gubun)
            Case "01"
                strSql &= " ,gd_yakgubun, gd_ordergubun "
        End Select

        strSql &= " ) VALUES ("
        ' Values follow the column order exactly, so inserting or moving a column means editing
        ' the same position in both lists. Free-text fields go through EscapeSqlText, while code
        ' and date fields are concatenated as they are.
        strSql &= " NULL, " & gdR.jrAuto & ", '" & gdR.Saup & "', '" & gdR.Weibgu & "', '" & gdR.Chart & "', '" & gdR.Yuhyung & "', '" & gdR.Jinchal & "', "
        strSql &= " '" & gdR.Ymd & "', DATE_FORMAT(now(), '%H%i'), '" & gdR.Gubun & "', '" & gdR.sebuGubun & "', '" & gdR.Chk & "', '" & gdR.Jupymd & "', "
        strSql &= " '" & gdR.jupTime & "', '" & gdR.jupChk & "', '" & gdR.Cymd & "', '" & gdR.cTime & "', '" & EscapeSqlText(gdR.Suname) & "', '', '" & gdR.birthDay & "', "
        strSql &= " '" & gdR.Sex & "', '" & gdR.Nai & "', '" & gdR.bsCode & "', '" & gdR.erChk & "', '" & gdR.spChk & "', '" & gdR.snChk & "', "
        strSql &= " '" & gdR.teChk & "', '" & gdR.okChk & "', '" & EscapeSqlText(gdR.Chamgo) & "', '" & gdR.jinryoChk & "', '" & EscapeSqlText(gdR.Username) & "', '" & EscapeSqlText(gdR.jUsername) & "', "
        strSql &= " '" & EscapeSqlText(gdR.cUsername) & "', '" & EscapeSqlText(gdR.Etc1) & "', '" & EscapeSqlText(gdR.Etc2) & "', '" & EscapeSqlText(gdR.Etc3) & "', '" & EscapeSqlText(gdR.Etc4) & "', '" & EscapeSqlText(gdR.Etc5) & "', '0', '', "
        strSql &= " '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', '', '', '', '', '', '0', '" & EscapeSqlText(ojrR.Pulv) & "', '" & EscapeSqlText(gdR.Etc12) & "' "
        ' For Gubun "01", YakGubunArr needs at least two elements. Index 0 fills gd_yakgubun and
        ' index 1 fills gd_ordergubun.
        Select Case Trim(Gubun)
            Case "01"
                strSql &= ", '" & YakGubunArr(0) & "', '" & YakGubunArr(1) & "'"
        End Select

        strSql &= " ) "

        My_EXECUTE(myCon, strSql, WSREC.DBDir, nAuto)

        Return nAuto
    End Function


    ''' <summary>
    ''' Points every matching row of chTbl at the gd record by setting ch_gdauto to gdR.Auto. It
    ''' also copies Weibgu and Jinchal from ojrR onto those rows. Rows are matched on ojrR's jrauto,
    ''' chart and date and on gdR's gubun and sebugubun, and rows with ch_dc = '1' are left out.
    ''' </summary>
    Private Sub ChUpdate(ByVal chTbl As String, ByVal Gubun As String, ByVal chJupchk As String, ByVal gdR As gdRecord, ByVal ojrR As jrRecord)
        Dim strSql As String = ""

        strSql = "UPDATE " & chTbl & " SET "
        strSql &= " ch_gdauto = " & gdR.Auto & ", "
        strSql &= " ch_weibgu = '" & ojrR.Weibgu & "', "
        strSql &= " ch_jinchal = '" & ojrR.Jinchal & "' "
        strSql &= " WHERE ch_jrauto = " & ojrR.Auto & " "
        strSql &= "  AND ch_chart = '" & ojrR.Chart & "' "
        strSql &= "  AND ch_ymd = '" & ojrR.Ymd & "' "
        strSql &= "  AND ch_gubun = '" & gdR.Gubun & "' "
        strSql &= "  AND ch_sebugubun = '" & gdR.sebuGubun & "' "

        ' This applies only when Gubun is "05", SanjaeYn is on and Setup183 is "Y". In that case
        ' the rows are split by ch_sutakchk: chJupchk "1" updates only rows whose ch_sutakchk is
        ' '1', and any other value updates the rest. wereGdCheck filters gd_jupchk under the same
        ' condition.
        If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
            If Trim(chJupchk) = "1" Then
                strSql &= "  AND ch_sutakchk = '1' "
            Else
                strSql &= "  AND ch_sutakchk <> '1' "
            End If
        End If

        strSql &= "  AND ch_dc <> '1' "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Re-links rows in laTbl, barlist, blwait and, when Setup102 is "Y", eqwait to gdR.Auto, and
    ''' rewrites their key to the record's current comma-joined key. Matching is positional on the
    ''' key text: the first 17 characters must match strKeyS, characters 18–19 are checked against
    ''' Jinchal only under the kSetup10/kSetup28 condition, and characters 20–34 must match strKeyS.
    ''' </summary>
    Public Sub InterfaceUpdate(ByVal gdR As gdRecord, Optional ByVal saveGubun As Integer = 0, Optional ByVal laTbl As String = "")
        Dim strSql As String
        Dim strKey As String = ""

        strKey = gdR.Saup & "," & gdR.Weibgu & "," & gdR.Chart & "," & gdR.Yuhyung & "," & gdR.Jinchal & "," & gdR.Ymd & "," & gdR.Gubun & "," & gdR.sebuGubun
        ' strKeyS is the search key and differs from strKey only when saveGubun is 3. In that case
        ' rows stored with Weibgu "2" are found, and their keys are then rewritten with gdR.Weibgu
        ' from strKey.
        Dim strKeyS As String = gdR.Saup & "," & If(saveGubun = 3, "2", gdR.Weibgu) & "," & gdR.Chart & "," & gdR.Yuhyung & "," & gdR.Jinchal & "," & gdR.Ymd & "," & gdR.Gubun & "," & gdR.sebuGubun

        strSql = " UPDATE " & laTbl & " SET "
        strSql &= " la_gdauto = " & gdR.Auto & ", "
        ' Only the first 34 characters of la_key are replaced. MID(la_key, 35) keeps whatever
        ' follows. The barlist, blwait and eqwait updates instead set the whole key to the
        ' 34-character prefix.
        strSql &= " la_key = CONCAT( '" & Microsoft.VisualBasic.Left(strKey, 34) & "', MID(la_key, 35)) "
        strSql &= " WHERE la_key LIKE '" & Microsoft.VisualBasic.Left(strKeyS, 17) & "%' "
        ' Characters 18–19 of the key are compared with gdR.Jinchal only when the site setting
        ' kSetup10 is "M" or kSetup28 is "Y". Otherwise rows with any value in those two positions
        ' match.
        If UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y" Then
            strSql &= " AND MID(la_key, 18, 2) = '" & gdR.Jinchal & "' "
        End If

        strSql &= " AND MID(la_key, 20, 15) = '" & Mid(strKeyS, 20, 15) & "' "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)

        ' Same positional match as the laTbl update. Here bar_key is overwritten with only the
        ' first 34 characters of strKey, so any text after position 34 is dropped.
        strSql = " UPDATE barlist SET "
        strSql &= vbLf & "      bar_gdauto = " & gdR.Auto
        strSql &= vbLf & "    , bar_key = '" & Mid(strKey, 1, 34) & "' "
        strSql &= vbLf & " WHERE bar_key LIKE '" & Microsoft.VisualBasic.Left(strKeyS, 17) & "%' "
        If UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y" Then
            strSql &= vbLf & "  AND MID(bar_key, 18, 2) = '" & gdR.Jinchal & "' "
        End If
        strSql &= " AND MID(bar_key, 20, 15) = '" & Mid(strKeyS, 20, 15) & "' "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)

        ' The blwait update repeats the barlist logic on bw_key and bw_gdauto.
        strSql = " UPDATE blwait SET "
        strSql &= vbLf & "      bw_gdauto = " & gdR.Auto
        strSql &= vbLf & "    , bw_key = '" & Mid(strKey, 1, 34) & "' "
        strSql &= vbLf & " WHERE bw_key LIKE '" & Microsoft.VisualBasic.Left(strKeyS, 17) & "%' "
        If UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y" Then
            strSql &= vbLf & "  AND MID(bw_key, 18, 2) = '" & gdR.Jinchal & "' "
        End If
        strSql &= " AND MID(bw_key, 20, 15) = '" & Mid(strKeyS, 20, 15) & "' "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)


        ' eqwait is touched only when the global setting Setup102 is "Y".
        If UCase(Trim(WSREC.Setup102)) = "Y" Then
            strSql = ""
            strSql &= vbLf & "UPDATE eqwait SET "
            strSql &= vbLf & "      ew_gdauto = " & gdR.Auto
            strSql &= vbLf & "    , ew_key = '" & Mid(strKey, 1, 34) & "' "
            strSql &= vbLf & " WHERE ew_key LIKE '" & Microsoft.VisualBasic.Left(strKeyS, 17) & "%' "
            If UCase(Trim(WKSREC(gdR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(gdR.Saup).kSetup28)) = "Y" Then
                strSql &= vbLf & "  AND MID(ew_key, 18, 2) = '" & gdR.Jinchal & "' "
            End If
            strSql &= " AND MID(ew_key, 20, 15) = '" & Mid(strKeyS, 20, 15) & "' "

            My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If

    End Sub

    ''' <summary>
    ''' Looks up the stored gd row with gd_weibgu '2' that matches the given keys, and lowers the
    ''' caller's ByRef flags PChk, pokChk and pjupChk where the stored row does not back them. The
    ''' Weibgu argument is not part of the query; gd_weibgu is always '2'. If no row matches, the
    ''' flags are returned unchanged.
    ''' </summary>
    Public Sub wereGdCheck(ByVal gdTbl As String,
                           ByVal Saup As String,
                           ByVal Weibgu As String,
                           ByVal Chart As String,
                           ByVal Yuhyung As String,
                           ByVal Jinchal As String,
                           ByVal Ymd As String,
                           ByVal Gubun As String,
                           ByVal SebuGubun As String,
                           ByVal chJupchk As String,
                           ByRef PChk As String,
                           ByRef pokChk As String,
                           ByRef pjupChk As String)

        Dim gdT As New DataTable
        Dim strSql As String
        Dim gd_chk As String = ""
        Dim gd_okChk As String = ""
        Dim gd_jupChk As String = ""

        strSql = ""
        strSql &= vbLf & "SELECT gd_chk, gd_okchk, gd_jupchk, gd_etc10"
        strSql &= vbLf & "FROM " & gdTbl & " "
        strSql &= vbLf & "WHERE gd_saup = '" & Saup & "' "
        strSql &= vbLf & "  AND gd_weibgu = '2' "
        strSql &= vbLf & "  AND gd_chart = '" & Chart & "' "
        strSql &= vbLf & "  AND gd_yuhyung = '" & Yuhyung & "' "
        ' The gd_jinchal filter uses the same kSetup10 "M" / kSetup28 "Y" rule as the key matching
        ' in InterfaceUpdate.
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
            strSql &= vbLf & "  AND gd_jinchal = '" & Jinchal & "' "
        End If
        strSql &= vbLf & "  AND gd_ymd = '" & Ymd & "' "
        strSql &= vbLf & "  AND gd_gubun = '" & Gubun & "' "
        strSql &= vbLf & "  AND gd_sebugubun = '" & SebuGubun & "' "
        ' This is the same Gubun "05" / SanjaeYn / Setup183 condition as in ChUpdate, and it
        ' restricts the lookup to rows whose gd_jupchk equals chJupchk.
        If Trim(Gubun) = "05" And WSREC.SanjaeYn = True And UCase(WSREC.Setup183) = "Y" Then
            strSql &= vbLf & "  AND gd_jupchk = '" & chJupchk & "' "
        End If
        strSql &= vbLf & "  AND gd_dc <> '1' "

        gdT = My_SELECT(myCon, strSql, WSREC.DBDir)
        If gdT.Rows.Count = 0 Then gdT = Nothing : Exit Sub

        ' Only the first returned row is read. The query has no ORDER BY, so if several rows
        ' match, which one is used is left to the database.
        gd_chk = Trim(gdT.Rows(0)("gd_chk") & "")
        gd_okChk = Trim(gdT.Rows(0)("gd_okchk") & "")
        gd_jupChk = Trim(gdT.Rows(0)("gd_jupchk") & "")
        gdT = Nothing

        ' A requested PChk of "1" is kept only if the stored gd_chk is also "1". Otherwise it
        ' becomes "0".
        If Trim(PChk) = "1" And Trim(gd_chk) <> "1" Then PChk = "0"


        '   오더 구분별 반영
        Select Case Trim(Gubun)
            Case "01", "02" '검사, 투약
                '예진에만 존재했던 오더가 진찰에 반영될 수 있도록 수정
                '예진의 경우 해당일의 진찰이 없을 경우 진찰을 자동생성 해 주기때문에
                '예진에는 존재하는 오더가 진찰에는 존재하지 않아 본 모듈이 오작동 하였던 것으로 예상됨.
                Select Case Trim(pokChk)
                    ' A pokChk of "2" survives only if the stored gd_okchk is "2"; otherwise it
                    ' drops to "1" and the method returns at once.
                    Case "2"
                        If Trim(gd_okChk) <> "2" Then pokChk = "1" : Exit Sub
                    Case Else
                End Select
            Case "03" '처치&시술
                Select Case Trim(pokChk)
                    ' Unlike the "01"/"02" branch, this branch does not return early, so pjupChk
                    ' is checked as well. Each flag independently drops from "2" to "1" when the
                    ' stored value is not "2".
                    Case "2"
                        If Trim(gd_okChk) <> "2" Then pokChk = "1"
                    Case Else
                End Select
                Select Case Trim(pjupChk)
                    Case "2"
                        If Trim(gd_jupChk) <> "2" Then pjupChk = "1"
                    Case Else
                End Select
            Case "05"       '진료기록
                If WSREC.SanjaeYn = True Then
                    ' These are string comparisons. A pjupChk of "1" or "2" passes the first test.
                    ' A stored gd_jupchk of "" or "0" sorts below "1", so pjupChk is reset to "0".
                    ' For example, pjupChk "2" with stored "0" becomes "0".
                    If Trim(pjupChk) >= "1" Then
                        If Trim(gd_jupChk) < "1" Then
                            pjupChk = "0"
                        End If
                    End If
                End If
            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Sets it_etc18 to Chk on every row of table it with the given chart and it_ibymd. No other
    ''' column is changed.
    ''' </summary>
    Friend Sub PulvSave(ByVal Chart As String, ByVal IbYmd As String, ByVal Chk As String)
        Dim strSql As String = ""

        strSql = " UPDATE it SET "
        strSql &= " it_etc18 = '" & Chk & "' "
        strSql &= " WHERE it_chart = '" & Chart & "' "
        strSql &= " AND it_ibymd = '" & IbYmd & "' "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Reads kt_username from the kt row whose code is "19" followed by jCode as two digits. For
    ''' example, jCode "5" gives Val 5, then "05", then kt_code '1905'. The result is True only when
    ''' the first comma-separated part of kt_username has a numeric value of 1, so "1,x" gives True
    ''' and "0,x" or a missing row gives False.
    ''' </summary>
    Public Function Bang_AutoCheck(ByVal jCode As String) As Boolean
        Dim strSql As String
        Dim Table As DataTable
        Dim Result As Boolean = False

        strSql = " SELECT kt_username FROM kt "
        strSql &= " WHERE kt_code = '19" & Format(Val(jCode), "00") & "' "

        Table = My_SELECT(myCon, strSql, WSREC.DBDir)

        If Table.Rows.Count > 0 Then
            Result = IIf(CInt(Val(Split(Trim(Table.Rows(0)("kt_username") & ""), ",")(0))) = 1, True, False)
        End If
        Table = Nothing

        Return Result
    End Function

    ''' <summary>
    ''' Returns True when at least one chunalist row with cl_status '1' and cl_dc not '1' matches.
    ''' nIndex chooses the match. "1" matches the patient fields on the exact Ymd. "2" matches the
    ''' same fields on any cl_ymd starting with the first six characters of Ymd. Any other value
    ''' matches jrAuto and jyAuto with saup, chart and the exact Ymd.
    ''' </summary>
    Public Function chunaSubmitCheck(ByVal jrAuto As Double, ByVal jyAuto As Double, ByVal Saup As String, ByVal Chart As String, ByVal Ymd As String, Optional ByVal nIndex As String = "0", Optional ByVal Weibgu As String = "", Optional ByVal Yuhyung As String = "", Optional ByVal Jinchal As String = "") As Boolean
        Dim Result As Boolean
        Dim strSql As String = " SELECT 1 FROM chunalist "

        Select Case Trim(nIndex)
            Case "1"
                strSql &= " WHERE cl_saup = '" & Saup & "' "
                strSql &= " AND cl_weibgu = '" & Weibgu & "' "
                strSql &= " AND cl_chart = '" & Chart & "' "
                strSql &= " AND cl_yuhyung = '" & Yuhyung & "' "
                If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
                    strSql &= " AND cl_jinchal = '" & Jinchal & "' "
                End If
                strSql &= " AND cl_ymd = '" & Ymd & "' "
            Case "2"
                strSql &= " WHERE cl_saup = '" & Saup & "' "
                strSql &= " AND cl_weibgu = '" & Weibgu & "' "
                strSql &= " AND cl_chart = '" & Chart & "' "
                strSql &= " AND cl_yuhyung = '" & Yuhyung & "' "
                If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
                    strSql &= " AND cl_jinchal = '" & Jinchal & "' "
                End If
                strSql &= " AND cl_ymd LIKE '" & Left(Ymd, 6) & "%' "
            Case Else
                strSql &= " WHERE cl_jrauto = " & jrAuto & " "
                strSql &= " AND cl_jyauto = " & jyAuto & " "
                strSql &= " AND cl_saup = '" & Saup & "' "
                strSql &= " AND cl_chart = '" & Chart & "' "
                strSql &= " AND cl_ymd = '" & Ymd & "' "
        End Select
        strSql &= " AND cl_status = '1' "
        strSql &= " AND cl_dc <> '1' "
        If My_SELECT(myCon, strSql, WSREC.DBDir).Rows.Count = 0 Then
            Result = False
        Else
            Result = True
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Recomputes gd_etc1 for each gd record referenced from the month's ch table. The table name
    ''' is "ch", prefixed with "h" when Hanbang is True, followed by the first six characters of
    ''' Ymd. Nothing happens if that table does not exist.
    ''' </summary>
    Private Sub gdSave(ByVal Hanbang As Boolean, ByVal Chart As String, ByVal jrAuto As Double, ByVal Ymd As String)
        Dim OrderT As DataTable
        Dim strSql As String
        Dim ch_Name As String = IIf(Hanbang = True, "h", "") & "ch" & Microsoft.VisualBasic.Left(Ymd, 6)

        Dim nAuto As Double
        Dim nGubun As String
        Dim nSebuun As String
        Dim gdNm As String
        Dim Chok As Boolean
        Dim pChk As Boolean
        Dim OrderQR As DataTable
        Dim tmpChk As Integer

        If TableManagement.Instance.Exists(WSREC.DBDir, ch_Name) = True Then

            ' Each distinct combination of gd key, gubun and sebugubun for this jrAuto, chart and
            ' date is processed once. The gubun also picks the target table, so gubun "03" updates
            ' table gd03.
            strSql = " SELECT DISTINCT ch_gdauto, ch_gubun, ch_sebugubun FROM " & ch_Name & " "
            strSql &= " WHERE ch_jrauto = " & jrAuto & " "
            strSql &= " AND ch_chart = '" & Chart & "' "
            strSql &= " AND ch_ymd = '" & Ymd & "' "
            strSql &= " AND ch_dc <> '1' "
            strSql &= " ORDER BY ch_gubun ASC, ch_sebugubun ASC, ch_gdauto ASC "

            OrderT = My_SELECT(myCon, strSql, WSREC.DBDir)
            If OrderT.Rows.Count > 0 Then
                For Each dr As DataRow In OrderT.Rows
                    nAuto = dr("ch_gdauto")
                    nGubun = Trim(dr("ch_gubun") & "")
                    nSebuun = Trim(dr("ch_sebugubun") & "")
                    gdNm = "gd" & nGubun

                    Chok = True
                    pChk = False
                    strSql = "SELECT DISTINCT ch_etc3" & " FROM " & ch_Name & " "
                    strSql &= " WHERE ch_gdauto = " & nAuto & " "
                    strSql &= " AND ch_chart = '" & Chart & "' "
                    strSql &= " AND ch_ymd = '" & Ymd & "' "
                    strSql &= " AND ch_gubun = '" & nGubun & "' "
                    strSql &= " AND ch_sebugubun = '" & nSebuun & "' "
                    strSql &= " AND ch_dc <> '1' "
                    strSql &= " ORDER BY ch_etc3 ASC "

                    OrderQR = My_SELECT(myCon, strSql, WSREC.DBDir)
                    If OrderQR.Rows.Count > 0 Then
                        For Each drQR As DataRow In OrderQR.Rows
                            Dim chk As String = Trim(drQR("ch_etc3") & "")
                            ' Chok stays True only if every distinct ch_etc3 value is "1" or "2".
                            ' pChk becomes True if at least one of them is.
                            Select Case chk
                                Case "1", "2"
                                    pChk = True
                                Case Else
                                    Chok = False
                            End Select
                        Next

                        ' The resulting value is 2 when all values are "1"/"2", 1 when only some
                        ' are, and 0 when none are. For example, the values {"", "1"} give Chok
                        ' False and pChk True, so the stored value is 1. gd_etc1 is not touched
                        ' when no ch_etc3 rows are returned.
                        tmpChk = 0
                        If Chok = True Then
                            tmpChk = 2
                        ElseIf pChk = True Then
                            tmpChk = 1
                        End If
                        strSql = " UPDATE " & gdNm & " SET "
                        strSql &= " gd_etc1 = '" & tmpChk & "' "
                        strSql &= " WHERE gd_auto = " & nAuto & " "
                        My_EXECUTE(myCon, strSql, WSREC.DBDir)
                    End If
                    OrderQR = Nothing
                Next
            End If
            OrderT = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Builds a fresh dictionary on every call, mapping each single-character code to a display
    ''' label. Every label begins with its own key followed by a space and the description text, so
    ''' a list bound to the values also shows the code.
    ''' </summary>
    Friend Function GetDic_Gongsang() As Dictionary(Of String, String)
        Dim Dictionary As New Dictionary(Of String, String) From {
            {"0", "0 무"},
            {"1", "1 공상진료"},
            {"4", "4 보훈(수급권자)"},
            {"7", "7 보훈(무자격자)"},
            {"8", "8 6.25,예비역"},
            {"9", "9 군인공무원"},
            {"C", "C 차상위1종(희귀질환)"},
            {"E", "E 차상위2종(만성질환,18세미만)"},
            {"F", "F 차상위2종장애인(만성질환,18세미만)"},
            {"H", "H 희귀난치성질환 지원대상자"},
            {"G", "G 긴급복지의료 지원대상자"}
            }

        Return Dictionary
    End Function

End Module
