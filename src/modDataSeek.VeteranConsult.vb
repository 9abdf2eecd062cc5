' Lookup helpers for veteran classification, consult requests and code tables used while entering
' visits. bohunIndexCheck, bohunGubunSeek and consultGubunSeek compute their result from the
' arguments alone, while the rest query the database. Most of these build SQL text with each value
' passed through EscapeSqlText, run it on myCon against WSREC.DBDir through My_SELECT or MyReader,
' read the first row, and return a trimmed field or a fallback such as "", "0" or False.
' jrDeferSeek instead targets a database named from DBNAME and Saup, and GetDic_PState uses a
' parameterized CmdScalar query. The functions keep no state of their own, and every reader is
' closed before its function returns.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports GrapeCity.Spreadsheet.Win
Imports GrapeCity.Spreadsheet.Data

Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels.modelEMR

Partial Module modDataSeek

    ''' <summary>
    ''' Returns "5" or "6" when the visit meets one of the veteran rules keyed on Gongsang, else
    ''' "0"; the result is simply Etc8 passed through once its rule holds. Example: Gongsang "7",
    ''' Yuhyung "04", Etc8 "5" gives "5", while the same call with Yuhyung "05" gives "0".
    ''' </summary>
    Public Function bohunIndexCheck(ByVal Yuhyung As String, ByVal Ymd As String, ByVal Gongsang As String, ByVal Etc8 As String, ByVal Wj12 As String, ByVal Age As Integer) As String
        '보훈입력을 위한 index 체크 조건
        Dim retIndex As String = "0"

        Select Case UCase(Gongsang)
            Case "4"
                If (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") And Trim(Etc8) = "5" Then
                    retIndex = Etc8
                End If
            Case "7"
                If Trim(Yuhyung) = "04" And Trim(Etc8) = "5" Then
                    retIndex = Etc8
                End If
            Case Else
                ' For any other Gongsang all four tests must pass: Ymd on or after 20090701,
                ' compared as yyyymmdd text, Age at least 75, and Wj12 between "1" and "9" as
                ' text. Only then can an Etc8 of "6" be returned.
                If (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") And
                   (Trim(Ymd) >= "20090701") And
                   (Age >= 75) And
                   (Trim(Wj12) >= "1" And Trim(Wj12) <= "9") Then
                    If Trim(Etc8) = "6" Then
                        retIndex = Etc8
                    End If
                End If
        End Select

        ' Guard that keeps the result to "5", "6" or "0", whatever Etc8 held.
        Select Case Trim(retIndex)
            Case "5", "6"
            Case Else
                retIndex = "0"
        End Select

        bohunIndexCheck = retIndex

    End Function

    ''' <summary>
    ''' Derives a two-digit veteran class from the same Gongsang and Yuhyung rules as
    ''' bohunIndexCheck, or "" when none applies. Weibgu "2" decides on Etc8, and any other Weibgu
    ''' decides on It18 or Jaboyn. Example: Gongsang "4", Yuhyung "05", Weibgu "1", Jaboyn "5" gives
    ''' "11"; with Jaboyn "" it stays "10".
    ''' </summary>
    Public Function bohunGubunSeek(ByVal Weibgu As String, ByVal Yuhyung As String, ByVal Ymd As String,
                                   ByVal Gongsang As String, ByVal Etc8 As String, ByVal Wj12 As String,
                                   ByVal Age As Integer, ByVal It18 As String, ByVal Jaboyn As String) As String
        '보훈 구분 도출
        Dim ReturnValue As String = ""

        Select Case UCase(Gongsang)
            Case "4"
                If (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") Then
                    ReturnValue = "10"
                    If Trim(Weibgu) = "2" Then
                        If Trim(Etc8) = "5" Then
                            ReturnValue = "11"
                        End If
                    Else
                        If Trim(It18) = "5" Or Trim(Jaboyn) = "5" Then
                            ReturnValue = "11"
                        End If
                    End If
                End If
            ' Same pattern as case "4" with "20" raised to "21", but only Yuhyung "04" qualifies
            ' here.
            Case "7"
                If Trim(Yuhyung) = "04" Then
                    ReturnValue = "20"
                    If Trim(Weibgu) = "2" Then
                        If Trim(Etc8) = "5" Then
                            ReturnValue = "21"
                        End If
                    Else
                        If Trim(It18) = "5" Or Trim(Jaboyn) = "5" Then
                            ReturnValue = "21"
                        End If
                    End If
                End If
            ' Here the flag works the other way: "30" is given unless the flag is "6". So when
            ' Weibgu is "2", a visit that bohunIndexCheck marks "6" gets "" from this function.
            Case Else
                If (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") And
                   (Trim(Ymd) >= "20090701") And
                   (Age >= 75) And
                   (Trim(Wj12) >= "1" And Trim(Wj12) <= "9") Then
                    If Trim(Weibgu) = "2" Then
                        If Trim(Etc8) <> "6" Then
                            ReturnValue = "30"
                        End If
                    Else
                        If Trim(It18) <> "6" Then
                            ReturnValue = "30"
                        End If
                    End If
                End If
        End Select

        bohunGubunSeek = ReturnValue

    End Function


    ''' <summary>
    ''' Looks for an open consult request sent from this visit's type and doctor (con_fromyuhyung,
    ''' con_fromjinchal) and reports through the ByRef arguments; ConsultCheck runs the same filter
    ''' from the receiving side. A request counts when it starts on or before Ymd, has no end date
    ''' or ends on or after Ymd, and con_dc is not "1".
    ''' </summary>
    Public Function ConsultExist(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                                 ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal Ibymd As String,
                                 Optional ByRef conGubun As String = "", Optional ByRef conReturn As String = "") As Boolean
        '전원협진/통보 도출(selfGubunSeek)에서만 사용됨.
        '조건 : 협진의뢰한 보험구분, 차트번호, 과, 혹은 의사 일치여백

        Dim consultDT As New DataTable
        Dim Query As String

        Query = ""
        Query += vbLf + "SELECT con_gubun, con_consult"
        Query += vbLf + "FROM consult "
        Query += vbLf + "WHERE con_saup = '" & EscapeSqlText(Saup) & "' "
        Query += vbLf + "  AND con_weibgu = '" & EscapeSqlText(Weibgu) & "' "
        Query += vbLf + "  AND con_chart = '" & EscapeSqlText(Chart) & "' "
        Query += vbLf + "  AND con_fromyuhyung = '" & EscapeSqlText(Yuhyung) & "' "
        Query += vbLf + "  AND con_ibymd = '" & EscapeSqlText(Ibymd) & "' "
        Query += vbLf + "  AND con_ymd <= '" & EscapeSqlText(Ymd) & "' "
        Query += vbLf + "  AND ( con_endymd = '' OR ( con_endymd >= '" & EscapeSqlText(Ymd) & "' )) "
        Query += vbLf + "  AND con_fromjinchal = '" & EscapeSqlText(Jinchal) & "' "
        Query += vbLf + "  AND con_dc <> '1' "

        consultDT = My_SELECT(myCon, Query, WSREC.DBDir)
        If consultDT.Rows.Count = 0 Then
            conGubun = ""
            conReturn = "0"
            ConsultExist = False
            consultDT = Nothing
            Exit Function
        End If

        ' Only the first returned row is read, and the query has no ORDER BY, so with several open
        ' requests the database decides which one is used. conReturn becomes "1" when that row has
        ' a non-empty con_consult.
        conGubun = Trim(consultDT.Rows(0)("con_gubun") & "")
        If Trim(consultDT.Rows(0)("con_consult") & "") <> "" Then
            conReturn = "1"
        End If
        ConsultExist = True

        consultDT = Nothing
    End Function

    ''' <summary>
    ''' Same open-request filter as ConsultExist, but matched on the receiving type and doctor
    ''' (con_toyuhyung, con_tojinchal). Returns "0" when no request exists, "9" when one exists with
    ''' a blank con_gubun, and otherwise the trimmed con_gubun, so callers can tell "none" from
    ''' "present but unclassified".
    ''' </summary>
    Public Function ConsultCheck(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                                 ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal Ibymd As String) As String
        '전원협진/통보 도출(selfGubunSeek)에서만 사용됨.
        '조건 : 협진의뢰한 보험구분, 차트번호, 과, 혹은 의사 일치여백
        ConsultCheck = ""
        Dim ReturnValue As String = ""
        Dim consultDT As New DataTable
        Dim Query As String

        Query = ""
        Query += vbLf + "SELECT con_gubun"
        Query += vbLf + "FROM consult "
        Query += vbLf + "WHERE con_saup = '" & EscapeSqlText(Saup) & "' "
        Query += vbLf + "  AND con_weibgu = '" & EscapeSqlText(Weibgu) & "' "
        Query += vbLf + "  AND con_chart = '" & EscapeSqlText(Chart) & "' "
        Query += vbLf + "  AND con_toyuhyung = '" & EscapeSqlText(Yuhyung) & "' "
        Query += vbLf + "  AND con_ibymd = '" & EscapeSqlText(Ibymd) & "' "
        Query += vbLf + "  AND con_ymd <= '" & EscapeSqlText(Ymd) & "' "
        Query += vbLf + "  AND ( con_endymd = '' OR ( con_endymd >= '" & EscapeSqlText(Ymd) & "' )) "
        Query += vbLf + "  AND con_tojinchal = '" & EscapeSqlText(Jinchal) & "' "
        Query += vbLf + "  AND con_dc <> '1' "

        consultDT = My_SELECT(myCon, Query, WSREC.DBDir)
        If consultDT.Rows.Count = 0 Then
            ReturnValue = "0"
        Else
            ReturnValue = Trim(consultDT.Rows(0)("con_gubun") & "")
            If Trim(ReturnValue) = "" Then ReturnValue = "9"
        End If

        consultDT = Nothing
        ConsultCheck = ReturnValue
    End Function

    ''' <summary>
    ''' Maps a consult code "1" to "5" to its label for display; any other value, blank included,
    ''' gives "".
    ''' </summary>
    Public Function consultGubunSeek(ByVal Jabo As String) As String
        '협진 구분 확인
        consultGubunSeek = ""

        Select Case Trim(Jabo)
            Case "1"
                consultGubunSeek = "타유형협진"
            Case "2"
                consultGubunSeek = "정신과협진"
            Case "3"
                consultGubunSeek = "타상병진료"
            Case "4"
                consultGubunSeek = "양한방협진"
            Case "5"
                consultGubunSeek = "보훈일반질환"
        End Select

    End Function

    ''' <summary>
    ''' Returns "1" when medilist holds a row for this index and code dated on or before Ymd,
    ''' otherwise "0"; only whether any row exists matters.
    ''' </summary>
    Public Function mediListSeek(ByVal mlIndex As String, ByVal yCode As String, ByVal Ymd As String) As String
        Dim Query As String
        Dim mediDT As New DataTable

        Dim retValue As String = "0"
        Query = ""
        Query = Query + vbLf + "SELECT ml_ycode, ml_ymd"
        Query = Query + vbLf + "FROM medilist "
        Query = Query + vbLf + "WHERE ml_index = '" & EscapeSqlText(mlIndex) & "' "
        Query = Query + vbLf + "  AND ml_ycode = '" & EscapeSqlText(yCode) & "' "
        Query = Query + vbLf + "  AND ml_ymd <= '" & EscapeSqlText(Ymd) & "' "
        Query = Query + vbLf + "ORDER BY ml_ymd DESC "
        mediDT = My_SELECT(myCon, Query, WSREC.DBDir)
        If mediDT.Rows.Count = 0 Then
            retValue = "0"
        Else
            retValue = "1"
        End If

        mediListSeek = retValue
    End Function

    ''' <summary>
    ''' Looks up the diagnosis name after normalizing the code with NumFormat. When no row matches,
    ''' nullTrue chooses between "" and the caller's original CCCode, so by default a display field
    ''' shows the raw code rather than going blank.
    ''' </summary>
    Public Function ccSeek(ByVal ccGubun As String, ByVal CCCode As String, Optional ByVal nullTrue As Boolean = False) As String
        '상병명 도출--------------------------------------------
        Dim ccDT As New DataTable
        Dim Query As String
        Dim ccNum As String = ""
        Dim retValue As String = ""

        ccNum = NumFormat(CCCode)

        Query = ""
        Query += vbLf + "SELECT cc_myung"
        Query += vbLf + "FROM cc "
        Query += vbLf + "WHERE cc_gubun = '" + EscapeSqlText(ccGubun) + "' "
        Query += vbLf + "  AND cc_code = '" & SqlStr(ccNum, 0) & "' "

        ccDT = My_SELECT(myCon, Query, WSREC.DBDir)
        If ccDT.Rows.Count = 0 Then
            If nullTrue Then
                retValue = ""
            Else
                retValue = CCCode
            End If
        Else
            retValue = Trim(ccDT.Rows(0)("cc_myung") & "")
        End If

        ccDT = Nothing
        Return retValue

    End Function

    ''' <summary>
    ''' Name for an hhy code taken from the first row read, or "" when there is none.
    ''' </summary>
    Public Function hyulNameSeek(ByVal hyCode As String) As String
        Dim Query As String
        Dim resultReturn As String = ""

        Query = $"SELECT hy_myung FROM hhy 
                WHERE hy_code = '{EscapeSqlText(hyCode)}' "

        Dim hyRead As MySqlDataReader = MyReader(myCon, Query, WSREC.DBDir)
        If hyRead.HasRows Then
            hyRead.Read()
            resultReturn = Trim(hyRead("hy_myung") & "")
        End If
        hyRead.Close()
        hyRead.Dispose()

        Return resultReturn

    End Function

    ''' <summary>
    ''' Reads the newest bsh row for the stay (Chart, Ibymd) dated on or before Ymd; the DESC
    ''' ordering puts that row first. The result joins bsh_jinchal, bsh_sayu and bsh_bscode with
    ''' commas, so "A", "" and "X" give "A,,X". With no row the result is ",," and bsCode is
    ''' cleared, while Jinchal keeps the caller's value.
    ''' </summary>
    Public Function IbwonJinchal(ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String, ByRef bsCode As String, Optional ByRef Jinchal As String = "") As String

        Dim Query As String
        Dim bsHung As String, bsSayu As String

        Query = $"SELECT bsh_jinchal, bsh_sayu, bsh_bscode
                FROM bsh 
                WHERE bsh_chart = '{EscapeSqlText(Chart)}' 
                AND bsh_ibymd = '{EscapeSqlText(Ibymd)}' 
                AND bsh_ymd <= '{EscapeSqlText(Ymd)}' 
                ORDER BY bsh_ymd DESC "

        Dim bsRead As MySqlDataReader = MyReader(myCon, Query, WSREC.DBDir)
        If Not bsRead.HasRows Then
            bsHung = ""
            bsSayu = ""
            bsCode = ""
        Else
            bsRead.Read()
            bsHung = Trim(bsRead("bsh_jinchal") & "")
            bsSayu = Trim(bsRead("bsh_sayu") & "")
            bsCode = Trim(bsRead("bsh_bscode") & "")
            Jinchal = bsHung
        End If
        bsRead.Close()
        bsRead.Dispose()

        IbwonJinchal = bsHung & "," & bsSayu & "," & bsCode

    End Function

    ''' <summary>
    ''' Returns True when the first matching row in jrTbl has jr_etc1 "1", the prepayment case named
    ''' in the comment. The query runs against the database named DBNAME followed by Saup, so Saup
    ''' must be that database suffix and also a number usable as an index.
    ''' </summary>
    Public Function jrDeferSeek(ByVal DBNAME As String, ByVal jrTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                                ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String) As Boolean
        '해당일 선결제 유무 도출 및 관련 사항 입력
        Dim Query As String
        Dim tdt As New DataTable

        Query = ""
        Query += vbLf + "SELECT jr_etc1 FROM " + jrTbl + " "
        Query += vbLf + "WHERE jr_saup = '" & EscapeSqlText(Saup) & "' "
        Query += vbLf + "  AND jr_weibgu = '" & EscapeSqlText(Weibgu) & "' "
        Query += vbLf + "  AND jr_chart = '" & EscapeSqlText(Chart) & "' "
        Query += vbLf + "  AND jr_yuhyung = '" & EscapeSqlText(Yuhyung) & "' "
        ' The doctor filter is added only when that site's kSetup10 is "M" or kSetup28 is "Y";
        ' otherwise rows of every doctor for the day match. CInt(Saup) throws if Saup is not
        ' numeric.
        If UCase(Trim(WKSREC(CInt(Saup)).kSetup10)) = "M" Or UCase(Trim(WKSREC(CInt(Saup)).kSetup28)) = "Y" Then
            Query += vbLf + "  AND jr_jinchal = '" & EscapeSqlText(Jinchal) & "' "
        End If
        Query += vbLf + "  AND jr_ymd = '" & EscapeSqlText(Ymd) & "' "
        Query += vbLf + "  AND jr_dc <> '1' "

        tdt = My_SELECT(myCon, Query, DBNAME & Saup)
        If tdt.Rows.Count = 0 Then
            jrDeferSeek = False
        Else
            If Trim(tdt.Rows(0)("jr_etc1") & "") = "1" Then
                '선결제 액
                jrDeferSeek = True
            Else
                jrDeferSeek = False
            End If
        End If
        tdt = Nothing
    End Function

    ''' <summary>
    ''' Takes the newest yakga row for the drug dated on or before Ymd that has a non-empty ya_etc5.
    ''' Returns True after showing a message when that scheduled sale date is later than Ymd,
    ''' meaning the drug may not be used yet. No row, or a value that is not a date once passed
    ''' through sFormat with the 0000-00-00 mask, gives False.
    ''' </summary>
    Public Function SellerDateSeek(ByVal yCode As String, ByVal Ymd As String) As Boolean
        Dim Query As String
        Dim yStmp As String

        'yv[11]   판매예정일자
        Query = $"
SELECT ya_myung, ya_etc5 FROM yakga 
WHERE ya_code = '{EscapeSqlText(yCode)}' 
AND ya_ymd <= '{EscapeSqlText(Ymd)}' 
AND ya_etc5 <> '' 
ORDER BY ya_ymd DESC "

        Dim t1DT As DataTable = My_SELECT(myCon, Query, WSREC.DBDir)
        If t1DT.Rows.Count = 0 Then
            SellerDateSeek = False
        Else
            yStmp = Trim(t1DT.Rows(0)("ya_etc5") & "")
            If IsDate(sFormat(yStmp, "0000-00-00")) = True Then
                ' Both values are yyyymmdd text, so the text comparison orders them as dates.
                ' Format over CInt splits the eight digits 4-2-2 into year, month and day for the
                ' message.
                If yStmp > Ymd Then
                    MsgBox(Trim(t1DT.Rows(0)("ya_myung") & "") & "[" & yCode & "] 은(는) " & Format(CInt(yStmp), "0000년 00월 00일") &
                           "이 판매예정일자입니다.!!" & vbCrLf & vbCrLf &
                           " 현재 (" & Format(CInt(Ymd), "0000년 00월 00일") & ")는 사용 할 수 없습니다.!!")
                    SellerDateSeek = True
                Else
                    SellerDateSeek = False
                End If
            Else
                SellerDateSeek = False
            End If
        End If

    End Function

    ''' <summary>
    ''' First dp_yoyangkiho for the group and code, or "" when none matches.
    ''' </summary>
    Public Function dpCodeSeek(ByVal dpGubun As String, ByVal dpCode As String) As String
        '근거기호
        Dim Query As String
        Dim dpDT As New DataTable

        dpCodeSeek = ""
        Query = ""
        Query += vbLf + "SELECT dp_yoyangkiho "
        Query += vbLf + "FROM dp "
        Query += vbLf + "WHERE dp_gubun = '" & EscapeSqlText(dpGubun) & "' "
        Query += vbLf + " AND dp_code = '" & EscapeSqlText(dpCode) & "' "

        dpDT = My_SELECT(myCon, Query, WSREC.DBDir)
        If dpDT.Rows.Count = 0 Then
            dpCodeSeek = ""
        Else
            dpCodeSeek = Trim(dpDT.Rows(0)("dp_yoyangkiho") & "")
        End If
        dpDT = Nothing

    End Function

    ''' <summary>
    ''' Subject of the doctor entry valid on Ymd. An entry qualifies when it has no stop date
    ''' (doctor_jungji) and starts on or before Ymd, or when it starts on or before Ymd and stops on
    ''' or after it. The DESC order makes the newest such entry win, and the result is "" when there
    ''' is none.
    ''' </summary>
    Public Function JinchalKwamokSeek(ByVal Jinchal As String, ByVal Ymd As String) As String
        JinchalKwamokSeek = ""
        Dim Query As String
        Query = $"SELECT doctor_kwamok FROM doctor
                WHERE doctor_code = '{EscapeSqlText(Jinchal)}' 
                  AND (( doctor_jungji = '' AND doctor_ymd <= '{EscapeSqlText(Ymd)}' ) 
                  OR ( doctor_jungji <> '' AND doctor_ymd <= '{EscapeSqlText(Ymd)}' AND doctor_jungji >= '{EscapeSqlText(Ymd)}' )) 
                ORDER BY doctor_ymd DESC "
        Dim dtRead As MySqlDataReader = MyReader(myCon, Query, WSREC.DBDir)
        If dtRead.HasRows Then
            dtRead.Read()
            JinchalKwamokSeek = Trim(dtRead("doctor_kwamok") & "")
        End If
        dtRead.Close()
        dtRead.Dispose()

    End Function

    ''' <summary>
    ''' tHanbang switches the lookup from kt to hkt. kt_code is matched by position with MySQL's
    ''' 1-based MID: characters 1-2 against Gubun and 3-4 against Code. So Gubun "AB" and Code "12"
    ''' match a code starting "AB12".
    ''' </summary>
    Public Function ktKitaSeek(ByVal Gubun As String, ByVal Code As String, ByVal tHanbang As Boolean) As String
        '기이
        Dim Query As String
        Dim ktDT As New DataTable

        ktKitaSeek = ""
        Dim tbl As String = "kt"
        If tHanbang Then tbl = "hkt"

        Query = ""
        Query += vbLf + "SELECT kt_kita"
        Query += vbLf + "FROM " + tbl + " "
        Query += vbLf + "WHERE mid(kt_code,1, 2) = '" & EscapeSqlText(Gubun) & "' "
        Query += vbLf + "  AND MID(kt_code, 3, 2) = '" & EscapeSqlText(Code) & "' "

        ktDT = My_SELECT(myCon, Query, WSREC.DBDir)
        If ktDT.Rows.Count = 0 Then
            ktKitaSeek = ""
        Else
            ktKitaSeek = Trim(ktDT.Rows(0)("kt_kita") & "")
        End If
        ktDT = Nothing
    End Function


    ''' <summary>
    ''' "Y" followed by doctor_saup (2) and doctor_kwamok of the doctor row active on Ymd (SaupRead, JinchalKwamokSeek),
    ''' or "N" when there is none.
    ''' </summary>
    Public Function JinchalCheck2(ByVal Jinchal As String, ByVal Ymd As String, ByVal Jr5 As String, ByVal Jr6 As String, Optional ByVal Gubun As String = "", Optional ByVal Etc As String = "") As String
        Dim Saup As String = SaupRead(Jinchal, Ymd)
        If Left(Saup, 1) <> "Y" Then Return "N"
        ' Padding Mid(Saup, 2) with two spaces and cutting it to two characters keeps the site
        ' part exactly two wide. For example, SaupRead "Y1" gives "Y1 " followed by the subject,
        ' and "Y" alone gives "Y  ".
        Return "Y" & Left(Mid(Saup, 2) & "  ", 2) & JinchalKwamokSeek(Jinchal, Ymd)
    End Function

    ''' <summary>
    ''' Patient-state flags of the stay, as saved on or before Ymd: key 1 is the first character of ps_value.
    ''' </summary>
    Public Function GetDic_PState(ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String) As Dictionary(Of Integer, String)
        ' Unlike the other lookups this one binds values as parameters, and LIMIT 1 keeps only the
        ' newest row. An empty value gives an empty dictionary; "10Y" gives keys 1, 2 and 3
        ' holding "1", "0" and "Y".
        Dim rtn As New Dictionary(Of Integer, String)
        Dim value As String = CmdScalar("SELECT ps_value FROM " & WSREC.DBDir & ".patientstate
                WHERE ps_chart = @chart AND ps_ibymd = @ibymd AND ps_ymd <= @ymd
                ORDER BY ps_ymd DESC LIMIT 1", "@chart", Chart, "@ibymd", Ibymd, "@ymd", Ymd)
        For i As Integer = 1 To Len(value)
            rtn.Add(i, Mid(value, i, 1))
        Next
        Return rtn
    End Function

    Public Function Get_PStateArr() As String()
        Return BaseListR.PStateArr.ToArray()
    End Function

End Module
