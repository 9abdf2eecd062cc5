' Saves a patient's care-supply record into nmessage4 and checks the patient's eligibility rows in
' nmsgdis against the claim's special codes. Message4Save looks for a row keyed by Saup, Weibgu,
' Chart, Yuhyung and Ymd, and also by Jinchal under some setups. It inserts a full row when none
' matches; otherwise it rewrites a subset of columns on the first match. nMsgDisCheck reads the
' eligibility rows valid on the visit date and compares them with the detail records through
' vCodeExist, jsToVcodes and vCodeCheck, asking the user whether to continue on each mismatch. All
' SQL is built as text, with string values passed through SqlEsc and resident numbers through
' Encryptsql.
Imports MySql.Data.MySqlClient

Partial Module modDataSeek
    '20230240 수진자 자동입력 처리....
    '입/외/응양
    Public Sub Message4Save(ByVal careR As pelnodexCalculateStructure.clsCalculateStructure.careSupplyRecord, ByVal wjSuname As String, ByVal jRjinchal As String)
        Dim myDt As DataTable
        Dim searchSql, updateSql As String
        Dim autoNum As Double, jinchal As String
        ' Without a chart number nothing is looked up or written, and the method returns silently.
        If Trim(careR.Chart) = "" Then Exit Sub

        ' A blank name on the record falls back to the trimmed caller-supplied name, so both the
        ' insert and the update write a name.
        If Trim(careR.Suname) = "" Then
            careR.Suname = Trim(wjSuname)  '경우 에러유형
        End If

        '주민번호 저장.
        careR.clientJumin = "" '2022036

        ' clientJumin was cleared just above, so the insert branch stores an empty
        ' msg4_clientjumin, and the update branch leaves that column untouched.
        searchSql = " SELECT * FROM nmessage4 "
        searchSql += " WHERE msg4_saup = '" & SqlEsc(careR.Saup) & "' "
        searchSql += " AND msg4_weibgu = '" & SqlEsc(careR.Weibgu) & "' "
        searchSql += " AND msg4_chart = '" & SqlEsc(careR.Chart) & "' "
        searchSql += " AND msg4_yuhyung = '" & SqlEsc(careR.Yuhyung) & "' "
        ' Jinchal joins the match key only when the business's kSetup10 is "M" or its kSetup28 is
        ' "Y", compared case-insensitively. Otherwise rows for different Jinchal values on the
        ' same date match the same key, and the existing row is updated.
        If UCase(Trim(WKSREC(careR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(careR.Saup).kSetup28)) = "Y" Then '간이조회
            searchSql += " AND msg4_jinchal = '" & SqlEsc(careR.Jinchal) & "' "
        End If
        searchSql += " AND msg4_ymd = '" & SqlEsc(careR.Ymd) & "' "
        '입외양
        searchSql += " AND ( msg4_gubun = '0' OR msg4_gubun = '1' OR msg4_gubun = '2' ) "
        ' The gubun filter matches codes 0, 1 and 2, while a new row is always written with gubun
        ' '0'.
        myDt = My_SELECT(myCon, searchSql, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            ' The column list and the VALUES list must stay in the same order and count, so adding
            ' a field means editing both.
            updateSql = " REPLACE INTO nmessage4 "
            updateSql += " ( msg4_auto, msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_jinchal, msg4_ymd, msg4_kwamok, msg4_gubun, msg4_jumin, msg4_suname, msg4_jongbl, msg4_m2resymd, "
            updateSql += " msg4_m2specialcode , msg4_m2dmdrest, msg4_m2ykiho1, msg4_m2ykiho2, msg4_m2ykiho3, msg4_m2ykiho4, msg4_m2ymyung1, msg4_m2ymyung2, msg4_m2ymyung3, msg4_m2ymyung4, "
            updateSql += " msg4_m2requestyn, msg4_bongubun, msg4_ilsu, msg4_toyakilsu, msg4_bonkumak, msg4_dmdkumak, msg4_chungkumak, msg4_dmdrest, msg4_skcode, msg4_outykiho, msg4_ingubun, "
            updateSql += " msg4_gyobuyn, msg4_gyobu, msg4_disnumber, msg4_specialcode, msg4_requestyn, msg4_clientinfo, msg4_clientjumin, msg4_senddate, msg4_admtype, msg4_admnumber, "
            updateSql += " msg4_admbongubun, msg4_admilsu, msg4_admtoyakilsu, msg4_admbonkumak, msg4_admdmdkumak, msg4_admchungkumak, msg4_admdmdrest, msg4_admskcode, msg4_admingubun, "
            updateSql += " msg4_admgyobuyn, msg4_admgyobu, msg4_admdisnumber, msg4_admspecialcode, msg4_admrequestyn, msg4_admdate, msg4_admprogram, msg4_cantype, msg4_candmdrest, "
            updateSql += " msg4_candate, msg4_canclientinfo, msg4_canclientjumin, msg4_etc1, msg4_etc2, msg4_etc3, msg4_etc4, msg4_etc5, msg4_baby, msg4_motherjumin, msg4_etc6, msg4_etc7, "
            updateSql += " msg4_etc8, msg4_etc9, msg4_etc10, msg4_m2pregyn, msg4_m2pregrest, msg4_pregyn, msg4_pregkumak, msg4_pregbigup, msg4_pregrest, msg4_admpregyn, msg4_admpregkumak, "
            updateSql += " msg4_admpregbigup, msg4_admpregrest, msg4_canpregrest, msg4_etc11, msg4_etc12, msg4_etc13, msg4_etc14, msg4_etc15, msg4_enctype ) "
            updateSql += " VALUES ( "
            ' Encryptsql output is concatenated without quotes, so it must already be a complete
            ' SQL expression. The UPDATE below and the query in nMsgDisCheck rely on the same
            ' form.
            updateSql += " NULL, '" & SqlEsc(careR.Saup) & "', '" & SqlEsc(careR.Weibgu) & "', '" & SqlEsc(careR.Chart) & "', '" & SqlEsc(careR.Yuhyung) & "', '" & SqlEsc(careR.Jinchal) & "', '" & SqlEsc(careR.Ymd) & "', '" & SqlEsc(careR.Kwamok) & "', '0', " & Encryptsql(careR.Jumin) & ", "  'careR.Kwamok 과목체크 전화면 X
            ' Numeric fields such as m2dmdRest, Ilsu and the amounts are inserted as bare text, so
            ' each must render as a valid SQL number.
            updateSql += " '" & SqlEsc(careR.Suname) & "', '" & SqlEsc(careR.Jongbl) & "', '" & SqlEsc(careR.m2Resymd) & "', '" & SqlEsc(careR.m2Specialcode) & "', " & careR.m2dmdRest & ", '" & SqlEsc(careR.m2yKiho1) & "', '" & SqlEsc(careR.m2yKiho2) & "', '" & SqlEsc(careR.m2yKiho3) & "', "
            updateSql += " '" & SqlEsc(careR.m2yKiho4) & "', '" & SqlEsc(careR.m2yMyung1) & "', '" & SqlEsc(careR.m2yMyung2) & "', '" & SqlEsc(careR.m2yMyung3) & "', '" & SqlEsc(careR.m2yMyung4) & "', '" & SqlEsc(careR.m2requestYn) & "', '" & SqlEsc(careR.bonGubun) & "', " & careR.Ilsu & ", "
            updateSql += " " & careR.ToyakIlsu & ", " & careR.bonKumak & ", " & careR.dmdKumak & ", " & careR.chungKumak & ", " & careR.dmdRest & ", '" & SqlEsc(careR.skCode) & "', '" & SqlEsc(careR.outKiho) & "', '" & SqlEsc(careR.inGubun) & "', "
            updateSql += " '" & SqlEsc(careR.GyobuYN) & "', '" & SqlEsc(careR.Gyobu) & "', '" & SqlEsc(careR.disNumber) & "', '" & SqlEsc(careR.Specialcode) & "', '" & SqlEsc(careR.requestYn) & "', '" & SqlEsc(careR.clientInfo) & "', '" & SqlEsc(careR.clientJumin) & "', "
            updateSql += " '" & SqlEsc(careR.sendDate) & "', '" & SqlEsc(careR.admType) & "', '" & SqlEsc(careR.admNumber) & "', '" & SqlEsc(careR.admbonGubun) & "', '" & SqlEsc(careR.admIlsu) & "', '" & SqlEsc(careR.admToyakIlsu) & "', " & careR.admbonKumak & ", "
            updateSql += " " & careR.admdmdKumak & ", " & careR.admchungKumak & ", " & careR.admdmdRest & ", '" & SqlEsc(careR.admskCode) & "', '" & SqlEsc(careR.adminGubun) & "', '" & SqlEsc(careR.admGyobuYN) & "', '" & SqlEsc(careR.admGyobu) & "', "
            updateSql += " '" & SqlEsc(careR.admdisNumber) & "', '" & SqlEsc(careR.admSpecialcode) & "', '" & SqlEsc(careR.admrequestYn) & "', '" & SqlEsc(careR.admDate) & "', '" & SqlEsc(careR.admProgram) & "', '" & SqlEsc(careR.canType) & "', " & careR.candmdRest & ", "
            updateSql += " '" & SqlEsc(careR.canDate) & "', '" & SqlEsc(careR.canclientInfo) & "', '" & SqlEsc(careR.canclientJumin) & "', '" & SqlEsc(careR.Etc1) & "', '" & SqlEsc(careR.Etc2) & "', '" & SqlEsc(careR.Etc3) & "', '" & SqlEsc(careR.Etc4) & "', '" & SqlEsc(careR.Etc5) & "', "
            updateSql += " '" & SqlEsc(careR.Baby) & "', '" & SqlEsc(careR.motherJumin) & "', '" & SqlEsc(careR.Etc6) & "', '" & SqlEsc(careR.Etc7) & "', '" & SqlEsc(careR.Etc8) & "', '" & SqlEsc(careR.etc9) & "', '" & SqlEsc(careR.etc10) & "', '" & SqlEsc(careR.m2pregYn) & "', "
            updateSql += " " & careR.m2pregRest & ", '" & SqlEsc(careR.pregYn) & "', " & careR.pregKumak & ", " & careR.pregBigup & ", " & careR.pregRest & ", '" & SqlEsc(careR.admpregYn) & "', " & careR.admpregKumak & ", " & careR.admpregBigup & ", "
            ' msg4_enctype records WSREC.Setup237 next to the encrypted jumin, and the update
            ' branch writes it the same way.
            updateSql += " " & careR.admpregRest & ", " & careR.canpregRest & ", '" & SqlEsc(careR.Etc11) & "', '" & SqlEsc(careR.Etc12) & "', '" & SqlEsc(careR.Etc13) & "', '" & SqlEsc(careR.Etc14) & "', '" & SqlEsc(careR.Etc15) & "', '" & SqlEsc(WSREC.Setup237) & "' ) "
            My_EXECUTE(myCon, updateSql, WSREC.DBDir)
        ElseIf myDt.Rows.Count > 0 Then
            ' Only the first matching row's msg4_auto is taken, so when several rows share the
            ' key, only that one is updated.
            autoNum = myDt.Rows(0).Item("msg4_auto")
            jinchal = Trim(myDt.Rows(0).Item("msg4_gubun") & "")
            updateSql = " UPDATE nmessage4 SET "
            updateSql += " msg4_etc11 = '" & SqlEsc(careR.Etc11) & "', "
            updateSql += " msg4_enctype = '" & SqlEsc(WSREC.Setup237) & "', "
            updateSql += " msg4_jumin = " & Encryptsql(careR.Jumin) & ", "
            updateSql += " msg4_suname = '" & SqlEsc(careR.Suname) & "', "
            ' msg4_jinchal takes the separate jRjinchal argument rather than careR.Jinchal, so the
            ' stored value can differ from the one used in the lookup.
            updateSql += " msg4_jinchal = '" & SqlEsc(Trim(jRjinchal)) & "', "
            updateSql += " msg4_baby = '" & SqlEsc(Trim(careR.Baby)) & "', "
            updateSql += " msg4_motherjumin = '" & SqlEsc(Trim(careR.motherJumin)) & "', "
            updateSql += " msg4_kwamok = '" & SqlEsc(careR.Kwamok) & "', "
            'careR.kwamok 과목체크 전화면 X
            updateSql += " msg4_bongubun = '" & SqlEsc(careR.bonGubun) & "', "
            ' This branch rewrites identity, day counts, amounts and some etc and pregnancy
            ' columns. The m2, adm and can columns, and the etc columns not listed here, keep
            ' their stored values.
            updateSql += " msg4_ilsu = " & careR.Ilsu & ", "
            updateSql += " msg4_toyakilsu = " & careR.ToyakIlsu & ", "
            updateSql += " msg4_bonkumak = " & careR.bonKumak & ", "
            updateSql += " msg4_dmdkumak = " & careR.dmdKumak & ", "
            updateSql += " msg4_chungkumak = " & careR.chungKumak & ", "
            updateSql += " msg4_dmdrest = " & careR.dmdRest & ", "
            updateSql += " msg4_skcode = '" & SqlEsc(careR.skCode) & "', "
            updateSql += " msg4_ingubun = '" & SqlEsc(careR.inGubun) & "', "
            updateSql += " msg4_gyobuyn = '" & SqlEsc(careR.GyobuYN) & "', "
            updateSql += " msg4_gyobu = '" & SqlEsc(careR.Gyobu) & "', "
            updateSql += " msg4_requestyn = '" & SqlEsc(careR.requestYn) & "', "
            updateSql += " msg4_specialcode = '" & SqlEsc(careR.Specialcode) & "', "
            updateSql += " msg4_etc3 = '" & SqlEsc(careR.Etc3) & "', "  '20191209   
            updateSql += " msg4_etc4 = '" & SqlEsc(careR.Etc4) & "', "  '20200629
            updateSql += " msg4_etc5 = '" & SqlEsc(careR.Etc5) & "', "  '2020629
            updateSql += " msg4_pregyn = '" & SqlEsc(careR.pregYn) & "', " '202104
            updateSql += " msg4_pregkumak = " & careR.pregKumak & ", "
            updateSql += " msg4_pregbigup = " & careR.pregBigup & ", "
            updateSql += " msg4_pregrest = " & careR.pregRest & ", "
            updateSql += " msg4_etc7 = '" & SqlEsc(careR.Etc7) & "', "  '20221103 25sk pat 확인용 응양진료실 생성일자 저장...
            updateSql += " msg4_etc8 = '" & SqlEsc(careR.Etc8) & "' "  '20221103 25sk pat 확인용 응양진료실 of 년령...
            updateSql += " WHERE msg4_auto = " & autoNum & " "
            My_EXECUTE(myCon, updateSql, WSREC.DBDir)
        End If
        myDt = Nothing
    End Sub
    ''' <summary>
    ''' Scans detail records from index 1 upward, so index 0 is never examined. It returns True with
    ''' vCode set to the first SpecialCode found in a fixed V/F list. vCode is reset first, so a
    ''' False result leaves it empty. Example: "V100" at 1 and "v193" at 2; "V100" is not in the
    ''' list, "v193" matches after UCase, and vCode is "v193" as written.
    ''' </summary>
    Private Function vCodeExist(ByVal wjsR() As pelnodexCalculateStructure.clsCalculateStructure.jsRecord, ByRef vCode As String) As Boolean
        Dim i As Long
        Dim ret As Boolean
        vCode = ""
        ret = False
        For i = 1 To UBound(wjsR)
            With wjsR(i)
                ' The prefix test only narrows the candidates; the Select Case decides.
                If Trim(.SpecialCode) <> "" And (UCase(Left(.SpecialCode, 1)) = "V" Or UCase(Left(.SpecialCode, 1)) = "F") Then
                    Select Case UCase(.SpecialCode)
                        Case "V191", "V192", "V193", "V194", "V247", "V248", "V249", "V250", "V251", "V000", "V274",
                             "V206", "V246", "V900", "V999", "F016"
                            vCode = .SpecialCode
                            ret = True
                            Exit For
                    End Select
                End If
            End With
        Next
        vCodeExist = ret
    End Function
    ''' <summary>
    ''' Returns True only when the user answers No to a warning, meaning the caller should stop.
    ''' False covers a non-numeric jumin, a blank name, no mismatch, or the user choosing to
    ''' continue. errMessage keeps the last warning text even when False is returned.
    ''' </summary>
    Public Function nMsgDisCheck(ByVal wjrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, ByVal wjsR() As pelnodexCalculateStructure.clsCalculateStructure.jsRecord, ByRef errMessage As String) As Boolean
        Dim myDt As DataTable
        Dim tempVa2, tempVa3, tempSql As String
        Dim tempVa As String
        Dim vCodes() As String

        nMsgDisCheck = False

        '주민번호 없음.
        If Not IsNumeric(wjrR.Jumin) Then
            ' Jumin is the lookup key, so without a numeric value no check is made.
            Exit Function
        End If
        '성명 없음.
        If Trim(wjrR.Suname) = "" Then
            Exit Function
        End If

        tempSql = " SELECT ndis_index, ndis_specialkiho, ndis_gongsang FROM nmsgdis "
        tempSql += " WHERE ndis_jumin = " & Encryptsql(wjrR.Jumin) & " "  '체크
        tempSql += " AND ndis_index IN ( '1', '2', '3', '4', '5', '9', 'E', 'F', 'O', 'H' ) "
        ' Both bounds are inclusive and compared as strings, so Ymd, ndis_symd and ndis_eymd must
        ' share one fixed-width format for the range to hold.
        tempSql += " AND ndis_symd <= '" & SqlEsc(wjrR.Ymd) & "' "
        tempSql += " AND ndis_eymd >= '" & SqlEsc(wjrR.Ymd) & "' "
        tempSql += " ORDER BY ndis_index ASC, ndis_symd ASC, ndis_eymd ASC "
        myDt = My_SELECT(myCon, tempSql, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt.Dispose() '2025-07-16
            myDt = Nothing

            ' With no eligibility row, the only remaining check is whether the claim carries a
            ' listed V/F code without any eligibility record behind it.
            Dim vCode As String = ""

            If vCodeExist(wjsR, vCode) Then
                errMessage = Trim(wjrR.Suname) & "님은 특정기호(" & vCode & ")가 등록되어 있지만, 자격확인내역은 없습니다.!!"
                If Msg(errMessage & vbCrLf & vbCrLf & " 그래도 계속하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
                    nMsgDisCheck = True
                    Exit Function
                End If
            End If

            Exit Function
        End If

        ' vCodes keeps every V- or F-prefixed code, not only the ones vCodeExist lists, and its
        ' slot 0 is empty.
        vCodes = jsToVcodes(wjsR)

        ' Rows are handled in the query's index order. The first No ends the method, while Yes
        ' moves on, so one patient can see several prompts.
        For Each tempDr As DataRow In myDt.Rows
            tempVa = Trim(tempDr.Item("ndis_index") & "")
            tempVa2 = Trim(tempDr.Item("ndis_specialkiho") & "")
            tempVa3 = Trim(tempDr.Item("ndis_gongsang") & "")
            Select Case UCase(tempVa)
                Case "1"   '희귀난치(상병기호 확인)
                    '0,1은 동일하게 체크(희귀)
                    '상병은 결과에 따라.. (04.3)
                    If Trim(tempVa3) = "H" And UCase(wjrR.Gongsang) <> "H" Then
                        errMessage = Trim(wjrR.Suname) & "님은 희귀난치(공상 H) 대상자입니다.!!"
                        errMessage += vbCrLf + " 공상구분(H)이 선택되지 않았습니다.!!"
                        ' The empty Then branch lets Yes continue; only No aborts.
                        If Msg(errMessage & vbCrLf & vbCrLf & " 그래도 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") <> DialogResult.No Then
                        Else
                            myDt = Nothing
                            nMsgDisCheck = True
                            Exit Function
                        End If
                    End If
                Case "3"   '차상위(상병기호 확인)
                    ' Index 3 requires the visit's Gongsang to equal the row's C, E or F, compared
                    ' case-insensitively. Other gongsang values on the row are not checked.
                    Select Case UCase(tempVa3)
                        Case "C", "E", "F"
                            If UCase(tempVa3) <> UCase(wjrR.Gongsang) Then
                                errMessage = Trim(wjrR.Suname) & "님은 차상위 (" & tempVa3 & ") 대상자입니다.!!"
                                errMessage += vbCrLf + " 공상구분(" & tempVa3 & ")이 선택되지 않았습니다.!!"
                                If Msg(errMessage & vbCrLf & vbCrLf & " 그래도 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") <> DialogResult.No Then
                                Else
                                    myDt = Nothing
                                    nMsgDisCheck = True
                                    Exit Function
                                End If
                            End If
                    End Select
                Case "2", "4", "5", "9", "E", "F", "O", "H"
                    ' vCodeCheck judges the claim's codes against this index and fills errMessage,
                    ' which the prompt shows.
                    If Not vCodeCheck(vCodes, tempVa, wjrR.Suname, errMessage) Then
                        If Msg(errMessage & vbCrLf & vbCrLf & " 그래도 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                            myDt = Nothing
                            nMsgDisCheck = True
                            Exit Function
                        End If
                    End If
            End Select
        Next
        myDt = Nothing
    End Function
    Private Function SqlEsc(ByVal value As Object) As String
        ' Concatenating with "" turns Nothing into an empty string before escaping. The escaped
        ' text is meant to sit inside single quotes, which every caller here adds.
        Return MySqlHelper.EscapeString(value & "")
    End Function
    ''' <summary>
    ''' Collects every SpecialCode starting with V or F (either case) from index 1 onward into slots
    ''' 1..k, so the array length is k+1 and slot 0 stays Nothing. Example: codes "V193", "", "F016"
    ''' at 1 to 3 give {Nothing, "V193", "F016"}, and with no matches the result is a one-element
    ''' array.
    ''' </summary>
    Private Function jsToVcodes(ByVal wjsR() As pelnodexCalculateStructure.clsCalculateStructure.jsRecord) As String()
        Dim sArray(0) As String
        Dim k As Integer
        k = 0
        For i = 1 To UBound(wjsR)
            With wjsR(i)
                If Trim(.SpecialCode) <> "" And (UCase(Left(.SpecialCode, 1)) = "V" Or UCase(Left(.SpecialCode, 1)) = "F") Then
                    k = k + 1
                    ReDim Preserve sArray(k)
                    sArray(k) = .SpecialCode
                End If
            End With
        Next
        jsToVcodes = sArray
    End Function

End Module
