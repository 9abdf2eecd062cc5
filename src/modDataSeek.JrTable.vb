Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Module modDataSeek
    ''' <summary>
    ''' Returns True when vCodes, from index 1 upward, contains a code accepted for disIndex,
    ''' compared case-insensitively on both sides. Index 0 is never examined. Listed disIndex values
    ''' accept only their own codes. Any other disIndex passes once an element exists at index 1.
    ''' With fewer than two elements the loop does not run, so every disIndex fails. For disIndex
    ''' "5" and vCodes {"", "v248"}, "V248" matches and the result is True.
    ''' </summary>
    Private Function vCodeCheck(vCodes() As String, disIndex As String, Suname As String, ByRef errMessage As String) As Boolean
        Dim e As Integer
        Dim eCheck = False

        If UBound(vCodes) >= 1 Then
            For e = 1 To UBound(vCodes)
                Select Case UCase(disIndex)
                    Case "4" '암등록
                        Select Case UCase(vCodes(e))
                            Case "V191", "V192", "V193", "V194"
                                eCheck = True
                                Exit For
                        End Select
                    Case "5" '화상등록
                        Select Case UCase(vCodes(e))
                            Case "V247", "V248", "V249", "V250", "V251"
                                eCheck = True
                                Exit For
                        End Select
                    Case "9" '결핵등록
                        Select Case UCase(vCodes(e))
                            Case "V206", "V246"
                                eCheck = True
                                Exit For
                        End Select
                    Case "E"
                        Select Case UCase(vCodes(e))
                            Case "V900"
                                eCheck = True
                                Exit For
                        End Select
                    Case "F"
                        Select Case UCase(vCodes(e))
                            Case "V999"
                                eCheck = True
                                Exit For
                        End Select
                    Case "H"
                        Select Case UCase(vCodes(e))
                            Case "F016"
                                eCheck = True
                                Exit For
                        End Select
                    ' An unlisted disIndex needs no particular code, only that the loop runs once.
                    Case Else
                        eCheck = True
                        Exit For
                End Select
            Next e
        End If

        ' errMessage is assigned only on failure and otherwise keeps what the caller passed. The
        ' message starts with the trimmed Suname and puts the code list on a second line after
        ' vbCrLf.
        If eCheck = False Then
            Select Case UCase(disIndex)
                Case "4" '암등록
                    errMessage = Trim(Suname) & "님은 산정특례(암)등록 대상자입니다.!!" & vbCrLf & " 특정기호(V191, V192, V193, V194)가 입력되지 않았습니다.!!"
                Case "5" '화상등록
                    errMessage = Trim(Suname) & "님은 산정특례(화상)등록 대상자입니다.!!" & vbCrLf & " 특정기호(V247, V248, V249, V250, V251)가 입력되지 않았습니다.!!"
                Case "9" '결핵등록
                    errMessage = Trim(Suname) & "님은 산정특례(결핵)등록 대상자입니다.!!" & vbCrLf & " 특정기호(V206, V246, V000, V274)가 입력되지 않았습니다.!!"
                Case "E"
                    errMessage = Trim(Suname) & "님은 산정특례(극희귀)등록 대상자입니다.!!" & vbCrLf & " 특정기호(V900)가 입력되지 않았습니다.!!"
                Case "F"
                    errMessage = Trim(Suname) & "님은 산정특례(상세불명희귀)등록 대상자입니다.!!" & vbCrLf & " 특정기호(V999)가 입력되지 않았습니다.!!"
                Case "H"
                    errMessage = Trim(Suname) & "님은 조산아,제체중아 등록 대상자입니다.!!" & vbCrLf & " 특정기호(F016)가 입력되지 않았습니다.!!"
                Case Else
                    errMessage = Trim(Suname) & "님은 산정특례(희귀)등록 대상자입니다.!!" & vbCrLf & " 특정기호가 입력되지 않았습니다.!!"
            End Select
        End If

        Return eCheck
    End Function

    ''' <summary>
    ''' Without an As clause the return type is Object, carrying a Boolean. The result is True when
    ''' table it in WSREC.DBDir has a row for Chart with it_ibymd on or before Ymd, and it_teymd
    ''' blank or on or after Ymd. These are string comparisons, which follow date order only for
    ''' equal-width digit values such as yyyyMMdd.
    ''' </summary>
    Friend Function IbwonCheck(Chart As String, Ymd As String)
        Dim SQL As String = " SELECT 1 FROM it "
        SQL &= " WHERE it_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
        SQL &= " AND it_ibymd <= '" & MySqlHelper.EscapeString(Ymd) & "' "
        ' A blank it_teymd is open-ended, so that row matches every Ymd from its it_ibymd onward.
        SQL &= " AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & MySqlHelper.EscapeString(Ymd) & "' ) ) "

        Dim dt As DataTable = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Inserts header ojrR into jrTbl in database DBNAME followed by Saup. The insert happens only
    ''' when no row with the same saup, weibgu, chart, yuhyung, jinchal and ymd has jr_dc other than
    ''' '1'. Otherwise the statement does nothing and no new key is created.
    ''' </summary>
    Public Sub jrTableInsert(DBNAME As String, ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, jrTbl As String, EMRSignAuto As String, EMRDocSignAuto As String)
        ' Both sign values go into the SQL unquoted. A numeric string is therefore normalised
        ' through CDec and stored back as text, and anything else, blank included, becomes "0".
        ' For example, "0012" becomes "12" and "abc" becomes "0".
        If IsNumeric(EMRSignAuto) = True Then
            EMRSignAuto = CDec(EMRSignAuto)
        Else
            EMRSignAuto = 0
        End If
        If IsNumeric(EMRDocSignAuto) = True Then
            EMRDocSignAuto = CDec(EMRDocSignAuto)
        Else
            EMRDocSignAuto = 0
        End If
        ' jr_etc5 is jrEtc1, a tab and jrEtc2. jr_etc9 to jr_etc11 take Jinchal, Jr5 and Jr6, and
        ' jr_etc15 is Etc15 followed by Jr13. jr_enctype comes from WSREC.Setup237, not ojrR.
        ' jr_etc24 to jr_etc27 hold jojeNotCalculate, notInfectSupervision, NonConfront and
        ' patientIndex. jr_jumin is Encryptsql's result, placed unquoted so it acts as an SQL
        ' expression. jr_dc and jr_etc16 start at '0', jr_indate is the server time, and update
        ' and cancel columns start blank or NULL.
        Dim SQL As String = String.Format(vbCrLf & "IF NOT EXISTS(" & vbCrLf & "  SELECT 1 FROM {0}" & vbCrLf & "  WHERE jr_saup = '{1}'" & vbCrLf & "  AND jr_weibgu = '{2}'" & vbCrLf & "  AND jr_chart = '{3}'" & vbCrLf & "  AND jr_yuhyung = '{4}'" & vbCrLf & "  AND jr_jinchal = '{5}'" & vbCrLf & "  AND jr_ymd = '{6}'" & vbCrLf & "  AND jr_dc <> '1'" & vbCrLf & ") THEN " & vbCrLf & "  REPLACE INTO {7}( " & vbCrLf & "  jr_auto, jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal," & vbCrLf & "  jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time, jr_jy," & vbCrLf & "  jr_gongje, jr_gongsang, jr_toyak, jr_chong, jr_bon, jr_chung," & vbCrLf & "  jr_bigupyeo, jr_gyobu, jr_chongto, jr_gigan, jr_chktime, jr_username," & vbCrLf & "  jr_suname, jr_jumin, jr_sex, jr_age, jr_saupkiho, jr_jungno, " & vbCrLf & "  jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, jr_sjhuhyu, jr_sjgubun," & vbCrLf & "  jr_stat, jr_simsa, jr_gongdong, jr_caltext, jr_etc1, jr_etc2, jr_etc3," & vbCrLf & "  jr_etc4, jr_etc5, jr_dc, jr_vcode, jr_np, jr_disnumber," & vbCrLf & "  jr_techongto, jr_indate, jr_docdate, jr_update, jr_dcdate, jr_docuser," & vbCrLf & "  jr_upuser, jr_dcuser, jr_insign, jr_docsign, jr_upsign, jr_dcsign," & vbCrLf & "  jr_incert, jr_doccert, jr_upcert, jr_dccert, jr_etc6, jr_etc7, " & vbCrLf & "  jr_etc8, jr_etc9, jr_etc10, jr_etc11, jr_etc12, jr_etc13, " & vbCrLf & "  jr_etc14, jr_etc15, jr_enctype, jr_birthday, jr_skcode, jr_skkwamok," & vbCrLf & "  jr_bohungubun, jr_etc16, jr_etc17, jr_etc18, jr_etc19, jr_etc20," & vbCrLf & "  jr_pulv, jr_herbs, jr_etc21, jr_etc22, jr_etc23, jr_etc24, jr_etc25, " & vbCrLf & "  jr_etc26, jr_rein, jr_etc27 " & vbCrLf & "  ) VALUES ( " & vbCrLf & "  NULL, '{8}', '{9}', '{10}', '{11}', '{12}'," & vbCrLf & "  '{13}', '{14}', '{15}', '{16}', '{17}', '{18}'," & vbCrLf & "  '{19}', '{20}', {21}, {22}, {23}, {24}," & vbCrLf & "  {25}, {26}, {27}, {28}, '{29}', '{30}'," & vbCrLf & "  '{31}', {32}, '{33}', {34}, '{35}', '{36}'," & vbCrLf & "  '{37}', '{38}', '{39}', '{40}', '{41}', '{42}'," & vbCrLf & "  '{43}', '{44}', '{45}', '{46}', '{47}', '{48}', '{49}'," & vbCrLf & "  '{50}', '{51}{52}{53}', '0', '{54}', '{55}','{56}', " & vbCrLf & "  {57}, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{58}', '', '', '{59}'," & vbCrLf & "  '', '', {60}, {61}, NULL, NULL," & vbCrLf & "  '{62}', '{63}', '', '', '{64}', '{65}'," & vbCrLf & "  '{66}', '{67}', '{68}', '{69}', '{70}', '{71}'," & vbCrLf & "  '{72}', '{73}{74}', '{75}', '{76}', '{77}', '{78}'," & vbCrLf & "  '{79}', '0', '{80}', '{81}', '{82}', '{83}', " & vbCrLf & "  '{84}', '{85}', '{86}', '{87}', '{88}', '{89}', '{90}'," & vbCrLf & "  '{91}', '{92}', '{93}'" & vbCrLf & "  );" & vbCrLf & "END IF" & vbCrLf, jrTbl, ojrR.Saup, ojrR.Weibgu, ojrR.Chart, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Ymd, jrTbl,
                        SqlEsc(ojrR.Saup), SqlEsc(ojrR.Weibgu), SqlEsc(ojrR.Chart), SqlEsc(ojrR.Yuhyung), SqlEsc(ojrR.Jinchal), SqlEsc(ojrR.Dd), SqlEsc(ojrR.Ymd), SqlEsc(ojrR.Chojae), SqlEsc(ojrR.Yewe), SqlEsc(ojrR.Time), SqlEsc(ojrR.Jy), SqlEsc(ojrR.Gongje), SqlEsc(ojrR.Gongsang), ojrR.Toyak, ojrR.Chong,
                        ojrR.Bon, ojrR.Chung, ojrR.Bigub, ojrR.Gyobu, ojrR.Chongto, ojrR.Gigan, SqlEsc(ojrR.ChkTime), SqlEsc(ojrR.Username), SqlEsc(ojrR.Suname), Encryptsql(ojrR.Jumin),
                        SqlEsc(ojrR.Sex), ojrR.Age, SqlEsc(ojrR.SaupKiho), SqlEsc(ojrR.Jungno), SqlEsc(ojrR.Piboname), SqlEsc(ojrR.Jongbl), SqlEsc(ojrR.Kwamok), SqlEsc(ojrR.SisulKiho), SqlEsc(ojrR.sjHuhyu), SqlEsc(ojrR.sjGubun), SqlEsc(ojrR.Stat),
                        SqlEsc(ojrR.Simsa), SqlEsc(ojrR.Gongdong), SqlEsc(ojrR.Caltext), SqlEsc(ojrR.Jr1), SqlEsc(ojrR.Jr2), SqlEsc(ojrR.Jr3), SqlEsc(ojrR.Jr4), SqlEsc(ojrR.jrEtc1), vbTab, SqlEsc(ojrR.jrEtc2), SqlEsc(ojrR.Vcode), SqlEsc(ojrR.Np), SqlEsc(ojrR.disNumber),
                        ojrR.teChongto, SqlEsc(ojrR.docDate), SqlEsc(ojrR.docUser), EMRSignAuto, EMRDocSignAuto, SqlEsc(ojrR.inCert), SqlEsc(ojrR.docCert), SqlEsc(ojrR.Etc6), SqlEsc(ojrR.Etc7),
                        SqlEsc(ojrR.Etc8), SqlEsc(ojrR.Jinchal), SqlEsc(ojrR.Jr5), SqlEsc(ojrR.Jr6), SqlEsc(ojrR.Jr12), SqlEsc(ojrR.Etc13), SqlEsc(ojrR.Etc14), SqlEsc(ojrR.Etc15), SqlEsc(ojrR.Jr13), SqlEsc(WSREC.Setup237), SqlEsc(ojrR.birthDay), SqlEsc(ojrR.skCode), SqlEsc(ojrR.skKwamok), SqlEsc(ojrR.bohunGubun),
                        SqlEsc(ojrR.jrEtc7), SqlEsc(ojrR.jrEtc8), SqlEsc(ojrR.jrEtc9), SqlEsc(ojrR.Etc20), SqlEsc(ojrR.Pulv), SqlEsc(ojrR.herbs),
                        SqlEsc(ojrR.Etc21), SqlEsc(ojrR.Etc22), SqlEsc(ojrR.Etc23), SqlEsc(ojrR.jojeNotCalculate), SqlEsc(ojrR.notInfectSupervision), SqlEsc(ojrR.NonConfront),
                        SqlEsc(ojrR.ReIn), SqlEsc(ojrR.patientIndex))
        My_EXECUTE(myCon, SQL, DBNAME & ojrR.Saup)
    End Sub

    ''' <summary>
    ''' Rewrites the header row whose jr_auto equals ojrR.Auto; unlike jiTableUpdate, chart and ymd
    ''' are not checked. Hanbang picks one of two statement shapes. Both fill jr_etc9 to jr_etc11
    ''' and jr_indate only where blank, rewrite the patient and amount columns, change jr_techongto
    ''' only when isSameDay, and always stamp jr_update, jr_upuser from tUser, jr_upsign and
    ''' jr_upcert.
    ''' </summary>
    Public Sub jrTableUpdate(DBNAME As String, ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, jrTbl As String, PJINCHAL As String, EMRSignAuto As String, EMRDocSignAuto As String, tUser As String,
                             Optional ByVal callFromByEntry As Boolean = False, Optional ByVal Hanbang As Boolean = False, Optional isSameDay As Boolean = False)
        ' The same normalisation as in jrTableInsert, since jr_docsign and jr_upsign take these
        ' values unquoted.
        If IsNumeric(EMRSignAuto) = True Then
            EMRSignAuto = CDec(EMRSignAuto)
        Else
            EMRSignAuto = 0
        End If
        If IsNumeric(EMRDocSignAuto) = True Then
            EMRDocSignAuto = CDec(EMRDocSignAuto)
        Else
            EMRDocSignAuto = 0
        End If
        Dim SQL As String

        If Hanbang = False Then
            SQL = String.Format("UPDATE {0} SET ", jrTbl)
            ' With callFromByEntry, this part writes only jr_etc5 (jrEtc1, a tab, jrEtc2). It
            ' skips jr_etc6 to jr_etc8, jr_etc14, the jr_etc16 reset and the doctor stamps.
            ' Otherwise jr_etc16 goes back to '0' on every save.
            If callFromByEntry = True Then
                SQL &= String.Format(" jr_etc5 = '{0}', ", ojrR.jrEtc1 & vbTab & ojrR.jrEtc2)
            Else
                SQL &= String.Format(" jr_etc6 = '{0}', 
                              jr_etc7 = '{1}', 
                              jr_etc8 = '{2}', 
                              jr_etc14 = '{3}', 
                              jr_etc16 = '0', ",
                    ojrR.Etc6, ojrR.Etc7,
                    ojrR.Etc8, ojrR.Etc14)
                ' The doctor date, user and sign are stamped only while the record's values are
                ' blank, so the first stamp is kept.
                If Trim(PJINCHAL) <> "" Then
                    If Trim(ojrR.docDate) = "" Then
                        SQL &= " jr_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                    End If
                    If Trim(ojrR.docUser) = "" Then
                        SQL &= String.Format(" jr_docuser = '{0}', 
                                      jr_docsign = {1}, ", tUser, EMRDocSignAuto)
                    End If
                End If
            End If

            ' Because these fill only blanks, values set at first save survive later edits to
            ' Jinchal, Jr5 or Jr6.
            If Trim(ojrR.Etc9) = "" Then
                SQL &= String.Format(" jr_etc9 = '{0}', ", ojrR.Jinchal)
            End If
            If Trim(ojrR.Etc10) = "" Then
                SQL &= String.Format(" jr_etc10 = '{0}', ", ojrR.Jr5)
            End If
            If Trim(ojrR.Etc11) = "" Then
                SQL &= String.Format(" jr_etc11 = '{0}', ", ojrR.Jr6)
            End If
            If Trim(ojrR.inDate) = "" Then
                SQL &= " jr_indate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            End If
            ' Each fragment ends with ", " so the list stays valid whichever optional pieces came
            ' before. jr_etc15 is written from Etc15 + Jr13, the same pair jrTableInsert joins,
            ' and jr_etc24 takes jojeNotCalculate.
            SQL &= String.Format("
  jr_etc17 = '{0}', 
  jr_etc18 = '{1}', 
  jr_etc19 = '{2}',
  jr_etc24 = '{3}',
  jr_etc25 = '{4}',
  jr_etc26 = '{5}',
  jr_etc27 = '{6}',
  jr_skcode = '{7}', 
  jr_skkwamok = '{8}', 
  jr_bohungubun = '{9}', 
  jr_enctype = '{10}', 
  jr_jumin = {11}, 
  jr_birthday = '{12}', 
  jr_saup = '{13}', 
  jr_weibgu = '{14}', 
  jr_jinchal = '{15}', 
  jr_chojae = '{16}', 
  jr_yewe = '{17}', 
  jr_time = '{18}', 
  jr_jy = '{19}', 
  jr_gongje = '{20}', 
  jr_gongsang = '{21}', 
  jr_toyak = {22}, 
  jr_chong = {23},
  jr_bon = {24}, 
  jr_chung = {25},
  jr_bigupyeo = {26}, 
  jr_gyobu = {27},
  jr_chongto = {28}, 
  jr_gigan = {29},
  jr_chktime = '{30}', 
  jr_suname = '{31}', 
  jr_sex = '{32}', 
  jr_age = {33}, 
  jr_saupkiho = '{34}', 
  jr_jungno = '{35}', 
  jr_piboname = '{36}', 
  jr_jongbl = '{37}', 
  jr_kwamok = '{38}', 
  jr_sisulkiho = '{39}', 
  jr_sjhuhyu = '{40}', 
  jr_sjgubun = '{41}', 
  jr_stat = '{42}', 
  jr_simsa = '{43}', 
  jr_gongdong = '{44}', 
  jr_caltext = '{45}', 
  jr_etc1 = '{46}', 
  jr_etc2 = '{47}', 
  jr_etc3 = '{48}', 
  jr_etc4 = '{49}', 
  jr_etc12 = '{50}', 
  jr_etc13 = '{51}', 
  jr_etc15 = '{52}', 
  jr_rein = '{53}',
  jr_pulv = '{54}', 
  jr_herbs = '{55}', 
  jr_vcode = '{56}', 
  jr_np = '{57}', 
  jr_disnumber = '{58}', ",
                SqlEsc(ojrR.jrEtc7), SqlEsc(ojrR.jrEtc8), SqlEsc(ojrR.jrEtc9),
                SqlEsc(ojrR.jojeNotCalculate), SqlEsc(ojrR.notInfectSupervision), SqlEsc(ojrR.NonConfront),
                SqlEsc(ojrR.patientIndex), SqlEsc(ojrR.skCode), SqlEsc(ojrR.skKwamok), SqlEsc(ojrR.bohunGubun),
                        SqlEsc(WSREC.Setup237), Encryptsql(ojrR.Jumin),
                        SqlEsc(ojrR.birthDay), SqlEsc(ojrR.Saup), SqlEsc(ojrR.Weibgu), SqlEsc(ojrR.Jinchal), SqlEsc(ojrR.Chojae), SqlEsc(ojrR.Yewe), SqlEsc(ojrR.Time), SqlEsc(ojrR.Jy), SqlEsc(ojrR.Gongje),
                        SqlEsc(ojrR.Gongsang), ojrR.Toyak, ojrR.Chong, ojrR.Bon, ojrR.Chung, ojrR.Bigub, ojrR.Gyobu, ojrR.Chongto, ojrR.Gigan,
                        SqlEsc(ojrR.ChkTime), SqlEsc(ojrR.Suname), SqlEsc(ojrR.Sex), ojrR.Age, SqlEsc(ojrR.SaupKiho), SqlEsc(ojrR.Jungno), SqlEsc(ojrR.Piboname), SqlEsc(ojrR.Jongbl),
                        SqlEsc(ojrR.Kwamok), SqlEsc(ojrR.SisulKiho), SqlEsc(ojrR.sjHuhyu), SqlEsc(ojrR.sjGubun), SqlEsc(ojrR.Stat), SqlEsc(ojrR.Simsa), SqlEsc(ojrR.Gongdong), SqlEsc(ojrR.Caltext),
                        SqlEsc(ojrR.Jr1), SqlEsc(ojrR.Jr2), SqlEsc(ojrR.Jr3), SqlEsc(ojrR.Jr4), SqlEsc(ojrR.Jr12), SqlEsc(ojrR.Etc13), SqlEsc(ojrR.Etc15 + ojrR.Jr13),
                        SqlEsc(ojrR.ReIn), SqlEsc(ojrR.Pulv), SqlEsc(ojrR.herbs), SqlEsc(ojrR.Vcode), SqlEsc(ojrR.Np), SqlEsc(ojrR.disNumber))
            ' Without isSameDay the stored jr_techongto is kept.
            If isSameDay Then
                SQL &= String.Format("
  jr_techongto = {0}, ", ojrR.teChongto)
            End If
            ' This must stay the final fragment: it closes the SET list without a trailing comma
            ' and adds the WHERE.
            SQL &= String.Format("
  jr_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), 
  jr_upuser = '{0}', 
  jr_upsign = {1}, 
  jr_upcert = '{2}' 
  WHERE jr_auto = {3} ", tUser, EMRSignAuto, ojrR.upCert, ojrR.Auto)

            My_EXECUTE(myCon, SQL, DBNAME & ojrR.Saup)
        Else
            ' In the Hanbang shape there is no callFromByEntry split. jr_etc5, jr_etc6, jr_etc7,
            ' jr_etc14, jr_etc16 and jr_etc24 are never written, while jr_etc8 is written in the
            ' main block from Etc8.
            SQL = String.Format(" UPDATE {0} SET ", jrTbl)

            If Trim(ojrR.Etc9) = "" Then
                SQL &= String.Format(" jr_etc9 = '{0}', ", ojrR.Jinchal)
            End If
            If Trim(ojrR.Etc10) = "" Then
                SQL &= String.Format(" jr_etc10 = '{0}', ", ojrR.Jr5)
            End If
            If Trim(ojrR.Etc11) = "" Then
                SQL &= String.Format(" jr_etc11 = '{0}', ", ojrR.Jr6)
            End If
            If Trim(ojrR.inDate) = "" Then
                SQL &= " jr_indate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            End If
            ' Doctor stamps here follow the same only-when-blank rule and depend only on PJINCHAL.
            If Trim(PJINCHAL) <> "" Then
                If Trim(ojrR.docDate) = "" Then
                    SQL &= " jr_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                End If
                If Trim(ojrR.docUser) = "" Then
                    SQL &= String.Format(" jr_docuser = '{0}', 
                                  jr_docsign = {1}, ", tUser, EMRDocSignAuto)
                End If
            End If
            ' Placeholders are numbered differently from the other branch because jr_etc24 is
            ' absent and jr_etc8 is present. {3} here is notInfectSupervision for jr_etc25, so the
            ' argument order must be kept in step when editing.
            SQL &= String.Format(" 
  jr_etc17 = '{0}', 
  jr_etc18 = '{1}', 
  jr_etc19 = '{2}', 
  jr_etc25 = '{3}',
  jr_etc26 = '{4}',
  jr_etc27 = '{5}',
  jr_skcode = '{6}', 
  jr_skkwamok = '{7}', 
  jr_bohungubun = '{8}', 
  jr_enctype = '{9}', 
  jr_jumin = {10}, 
  jr_birthday = '{11}', 
  jr_saup = '{12}', 
  jr_weibgu = '{13}', 
  jr_jinchal = '{14}', 
  jr_chojae = '{15}', 
  jr_yewe = '{16}', 
  jr_time = '{17}', 
  jr_jy = '{18}', 
  jr_gongje = '{19}', 
  jr_gongsang = '{20}', 
  jr_toyak = {21}, 
  jr_chong = {22},
  jr_bon = {23}, 
  jr_chung = {24},
  jr_bigupyeo = {25}, 
  jr_gyobu = {26},
  jr_chongto = {27}, 
  jr_gigan = {28},
  jr_chktime = '{29}', 
  jr_suname = '{30}', 
  jr_sex = '{31}', 
  jr_age = {32}, 
  jr_saupkiho = '{33}', 
  jr_jungno = '{34}', 
  jr_piboname = '{35}', 
  jr_jongbl = '{36}', 
  jr_kwamok = '{37}', 
  jr_sisulkiho = '{38}', 
  jr_sjhuhyu = '{39}', 
  jr_sjgubun = '{40}', 
  jr_stat = '{41}', 
  jr_simsa = '{42}', 
  jr_gongdong = '{43}', 
  jr_caltext = '{44}', 
  jr_etc1 = '{45}', 
  jr_etc2 = '{46}', 
  jr_etc3 = '{47}', 
  jr_etc4 = '{48}', 
  jr_etc8 = '{49}', 
  jr_etc12 = '{50}', 
  jr_etc13 = '{51}', 
  jr_etc15 = '{52}', 
  jr_rein = '{53}',
  jr_pulv = '{54}', 
  jr_herbs = '{55}', 
  jr_vcode = '{56}', 
  jr_np = '{57}', 
  jr_disnumber = '{58}', ",
  SqlEsc(ojrR.jrEtc7), SqlEsc(ojrR.jrEtc8), SqlEsc(ojrR.jrEtc9),
  SqlEsc(ojrR.notInfectSupervision), SqlEsc(ojrR.NonConfront), SqlEsc(ojrR.patientIndex),
  SqlEsc(ojrR.skCode), SqlEsc(ojrR.skKwamok), SqlEsc(ojrR.bohunGubun),
  SqlEsc(WSREC.Setup237), Encryptsql(ojrR.Jumin),
  SqlEsc(ojrR.birthDay), SqlEsc(ojrR.Saup), SqlEsc(ojrR.Weibgu), SqlEsc(ojrR.Jinchal), SqlEsc(ojrR.Chojae), SqlEsc(ojrR.Yewe), SqlEsc(ojrR.Time), SqlEsc(ojrR.Jy), SqlEsc(ojrR.Gongje),
  SqlEsc(ojrR.Gongsang), ojrR.Toyak, ojrR.Chong, ojrR.Bon, ojrR.Chung, ojrR.Bigub, ojrR.Gyobu, ojrR.Chongto, ojrR.Gigan,
  SqlEsc(ojrR.ChkTime), SqlEsc(ojrR.Suname), SqlEsc(ojrR.Sex), ojrR.Age, SqlEsc(ojrR.SaupKiho), SqlEsc(ojrR.Jungno), SqlEsc(ojrR.Piboname), SqlEsc(ojrR.Jongbl), SqlEsc(ojrR.Kwamok),
  SqlEsc(ojrR.SisulKiho), SqlEsc(ojrR.sjHuhyu), SqlEsc(ojrR.sjGubun), SqlEsc(ojrR.Stat), SqlEsc(ojrR.Simsa), SqlEsc(ojrR.Gongdong), SqlEsc(ojrR.Caltext), SqlEsc(ojrR.Jr1), SqlEsc(ojrR.Jr2),
  SqlEsc(ojrR.Jr3), SqlEsc(ojrR.Jr4), SqlEsc(ojrR.Etc8), SqlEsc(ojrR.Jr12), SqlEsc(ojrR.Etc13), SqlEsc(ojrR.Etc15 + ojrR.Jr13), SqlEsc(ojrR.ReIn),
  SqlEsc(ojrR.Pulv), SqlEsc(ojrR.herbs), SqlEsc(ojrR.Vcode), SqlEsc(ojrR.Np), SqlEsc(ojrR.disNumber))
            If isSameDay Then
                SQL &= String.Format("
  jr_techongto = {0}, ", ojrR.teChongto)
            End If
            SQL &= String.Format("  
  jr_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), 
  jr_upuser = '{0}', 
  jr_upsign = {1}, 
  jr_upcert = '{2}' 
WHERE jr_auto = {3} ", tUser, EMRSignAuto, ojrR.upCert, ojrR.Auto)
            My_EXECUTE(myCon, SQL, DBNAME & ojrR.Saup)
        End If


    End Sub

End Module
