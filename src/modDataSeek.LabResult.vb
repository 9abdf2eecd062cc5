' Lookup helpers for a MySQL-backed module. One function maps a single-character index code to a
' fixed label, and one sums grade scores. The rest each build SQL text, run it through My_SELECT
' or MyReader on the shared myCon connection, and read only the first row of the result. Most
' queries target the database named by WSREC.DBDir, while the three jy/mc maximum functions target
' DbName followed by Saup. Lab values pass through abNormalCheck, which takes reference bounds
' from normalRangeCheck and falls back to KgsRead when that returns False, then compares the value
' against the bounds.
Imports pelnodexModels
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Module modDataSeek

    ''' <summary>
    ''' Matching is done on UCase, so lowercase "a" to "p" give the same labels as uppercase. Any
    ''' code outside "1"-"9" and "A"-"P", including "0" or an empty string, returns an empty string.
    ''' </summary>
    Public Function disIndexSeek(ByVal disIndex As String) As String
        Dim s As String = ""
        Select Case UCase(disIndex)
            Case "1"
                s = "희귀난치대상자"
            Case "2"
                s = "산정특례(희귀)등록대상자"
            Case "3"
                s = "차상위대상자"
            Case "4"
                s = "산정특례(암)등록대상자"
            Case "5"
                s = "산정특례(화상)등록대상자"
            Case "6"
                s = "제1형 당뇨병환자 대상자"
            Case "7"
                s = "동일성분 의약품 제한자"
            Case "8"
                s = "자가도뇨 카테타 대상자"
            Case "9"
                s = "산정특례(결핵)등록대상자"
            Case "A"
                s = "노인틀니 대상자(상악)"
            Case "B"
                s = "노인틀니 대상자(하악)"
            Case "C"
                s = "임플라트 대상자정보1"
            Case "D"
                s = "임플라트 대상자정보2"
            Case "E"
                s = "산정특례(극희귀)등록 대상자"
            Case "F"
                s = "산정특례(상세불명희귀)등록 대상자"
            Case "G"
                s = "보훈대상자"
            Case "H"
                s = "조산아 및 저체중출생아 등록대상자"
            Case "I"
                s = "산정특례(암)등록 대상자2"
            Case "J"
                s = "산정특례(암)등록 대상자3"
            Case "K"
                s = "산정특례(암)등록 대상자4"
            Case "L"
                s = "산정특례(암)등록 대상자5"
            Case "M"
                s = "요양기관별 산정특례(결핵)등록 대상자"
            Case "N"
                s = "산정특례(중증치매)등록 대상자"
            Case "O"
                s = "산정특례(중증난치)등록 대상자"
            Case "P"
                s = "산정특례(기타염색체)등록 대상자"
        End Select

        Return s
    End Function

    ''' <summary>
    ''' Sums a score over any number of grades. Each value from 0 to 3 adds value+1, and anything
    ''' else, whether 4 and above or negative, adds 5. Example: (0, 2, 4, 1) gives 1+3+5+2 = 11, and
    ''' a call with no arguments returns 0.
    ''' </summary>
    Public Function newADLGaesan(ParamArray D5_6_8_10 As Integer()) As Integer
        Dim nDgs As Integer = 0
        For Each dg In D5_6_8_10
            Select Case dg
                Case 0 : nDgs = nDgs + 1
                Case 1 : nDgs = nDgs + 2
                Case 2 : nDgs = nDgs + 3
                Case 3 : nDgs = nDgs + 4
                Case Else : nDgs = nDgs + 5
            End Select
        Next
        Return nDgs
    End Function

    ''' <summary>
    ''' Returns a two-digit number read from dp_chamgo of the first dp row matching gubun and code,
    ''' and passes that row's dp_yoyangkiho back through DpYoyangKiho. When no row matches, it
    ''' returns 0 and clears DpYoyangKiho. For gubun values other than 01, 04, 05 and 06, the kiho
    ''' is still filled in but the result stays 0.
    ''' </summary>
    Public Function dpGasanyulSeek(ByVal dpGubun As String, ByVal dpCode As String, ByVal Yuhyung As String, Optional ByRef DpYoyangKiho As String = "") As Integer
        Dim dptRs As New DataTable
        Dim dtSql As String
        Dim d_gasan As String = ""
        Dim reVal As Integer

        dtSql = ""
        dtSql += vbLf + "SELECT dp_yoyangkiho, dp_chamgo"
        dtSql += vbLf + "FROM dp "
        dtSql += vbLf + "WHERE dp_gubun = '" & MySqlHelper.EscapeString("" & dpGubun) & "' "
        dtSql += vbLf + "  AND dp_code = '" & MySqlHelper.EscapeString("" & dpCode) & "' "
        dptRs = My_SELECT(myCon, dtSql, WSREC.DBDir)
        If dptRs.Rows.Count = 0 Then
            reVal = 0
            DpYoyangKiho = ""
        Else
            reVal = 0
            DpYoyangKiho = Trim(dptRs.Rows(0)("dp_yoyangkiho") & "")
            Select Case Trim(dpGubun)
                Case "01", "04", "05", "06"
                    d_gasan = Trim(dptRs.Rows(0)("dp_chamgo") & "")
                    Select Case Trim(dpGubun)
                        ' Gubun "01" always takes the first two characters and ignores Yuhyung.
                        Case "01" : reVal = Val(Left(d_gasan, 2))
                        Case "04", "05", "06"

                            ' dp_chamgo is read as consecutive two-character fields: 1-2 is the
                            ' default, 3-4 is for "05", 5-6 for "06", 7-8 for "07" and 9-10 for
                            ' "08". Example: chamgo "1020304050" with Yuhyung "06" gives Mid(…, 5,
                            ' 2) = "30", so the result is 30. Val yields 0 for text that is short
                            ' or non-numeric.
                            Select Case Trim(Yuhyung)
                                Case "05" : reVal = Val(Mid(d_gasan, 3, 2))
                                Case "06" : reVal = Val(Mid(d_gasan, 5, 2))
                                Case "07" : reVal = Val(Mid(d_gasan, 7, 2))
                                Case "08" : reVal = Val(Mid(d_gasan, 9, 2))
                                Case Else
                                    reVal = Val(Left(d_gasan, 2))
                            End Select

                    End Select
            End Select
        End If
        dptRs = Nothing
        Return reVal
    End Function

    ''' <summary>
    ''' Returns the highest jy_dup in table jyTbl for the given jrAuto, skipping rows whose jy_dc is
    ''' '1'. IFNULL turns an empty result into 0, so the reader always has one row.
    ''' </summary>
    Public Function jyMaxDupSeek(ByVal DbName As String, ByVal jyTbl As String, ByVal Saup As String, ByVal jrAuto As Double) As Long
        Dim dtSql As String
        Dim maxDup As Integer = 0
        Dim myRd As MySqlDataReader

        dtSql = String.Format("SELECT IFNULL(MAX(jy_dup), 0) AS maxdup FROM {0} 
                WHERE jy_jrauto = {1}
                AND jy_dc <> '1' ",
                jyTbl, jrAuto)

        myRd = MyReader(myCon, dtSql, DbName & Saup)
        If myRd.HasRows Then
            myRd.Read()
            maxDup = myRd("maxdup")
        End If
        ' With MySql.Data only one open reader is allowed per connection, so the reader is closed
        ' before returning to free myCon for the next command.
        myRd.Close()
        myRd.Dispose()
        Return maxDup
    End Function

    ''' <summary>
    ''' Follows the same pattern as jyMaxDupSeek, but reads jy_milto with no jy_dc filter. It
    ''' returns the current maximum unchanged, or 0 when nothing matches.
    ''' </summary>
    Public Function jyMaxSeqSeek(ByVal DbName As String, ByVal jyTbl As String, ByVal Saup As String, ByVal jrAuto As Double) As Integer
        Dim dtSql As String
        Dim maxSeq As Integer = 0
        Dim myRd As MySqlDataReader

        dtSql = String.Format("SELECT IFNULL(MAX(jy_milto), 0) AS maxseq FROM {0} 
                WHERE jy_jrauto = {1} ",
                jyTbl, jrAuto)

        myRd = MyReader(myCon, dtSql, DbName & Saup)
        If myRd.HasRows Then
            myRd.Read()
            maxSeq = myRd("maxseq")
        End If
        myRd.Close()
        myRd.Dispose()
        Return maxSeq
    End Function

    ''' <summary>
    ''' Unlike the two reader-based functions, this returns the maximum jy_mcauto plus one. Existing
    ''' values 3 and 7 give 8. When nothing matches, IFNULL yields 0 before the addition, so the
    ''' result is 1.
    ''' </summary>
    Public Function mcMaxSeqSeek(ByVal DbName As String, ByVal jyTbl As String, ByVal Saup As String, ByVal jrAuto As Double) As Long
        Dim myRs As New DataTable
        Dim dtSql As String = ""
        Dim maxSeq As Long

        dtSql = ""
        dtSql += vbLf + "SELECT IFNULL(MAX(jy_mcauto), 0) AS maxseq "
        dtSql += vbLf + "FROM " & jyTbl & " "
        dtSql += vbLf + "WHERE jy_jrauto = " & jrAuto & " "

        myRs = My_SELECT(myCon, dtSql, DbName & Saup)
        If myRs.Rows.Count = 0 Then
            maxSeq = 0
        Else
            If IsDBNull(myRs.Rows(0)("maxseq")) Then
                maxSeq = 0
            Else
                maxSeq = myRs.Rows(0)("maxseq") + 1
            End If
        End If

        myRs = Nothing
        Return maxSeq

    End Function

    ''' <summary>
    ''' Produces the next bre_num that shares the first six characters of Ymd. If Ymd starts
    ''' "123456" and no matching number exists, the result is "1234560001". If the largest match is
    ''' "1234560041", it returns 1234560042. MAX compares strings, which agrees with numeric order
    ''' only while the numbers have equal width.
    ''' </summary>
    Public Function MaxYeonNO(ByVal Ymd As String) As String
        Dim myRs As New DataTable
        Dim strSql As String = ""
        Dim maxNo As String

        strSql = ""
        strSql += vbLf + "SELECT IFNULL(MAX(bre_num), '') AS maxnum "
        strSql += vbLf + "FROM breport "
        strSql += vbLf + "WHERE LEFT(bre_num, 6) = '" & MySqlHelper.EscapeString("" & Mid(Ymd, 1, 6)) & "' "

        myRs = My_SELECT(myCon, strSql, WSREC.DBDir)
        If myRs.Rows.Count = 0 Then
            maxNo = Mid(Ymd, 1, 6) & "0001"
        Else
            ' An empty maxnum, which IFNULL produces when nothing matches, also starts the
            ' sequence at 0001.
            If IsDBNull(myRs.Rows(0).Item("maxnum")) Or Trim(myRs.Rows(0).Item("maxnum") & "") = "" Then
                maxNo = Mid(Ymd, 1, 6) & "0001"
            Else
                maxNo = myRs.Rows(0).Item("maxnum") + 1
            End If
        End If

        myRs = Nothing
        Return maxNo

    End Function

    ''' <summary>
    ''' Builds a WHERE fragment of the form " AND ( bre_yscode = 'X' OR bre_yscode = 'Y' ) ". It
    ''' lists every distinct mc_code whose mc_hmcode is 05 or 09 and whose mc_etc2 begins with
    ''' Parts. When no code matches, it returns "" so the caller can append the result
    ''' unconditionally.
    ''' </summary>
    Public Function PartsSeek(ByVal Parts) As String
        Dim myRs As New DataTable
        Dim dtSql As String = ""
        Dim selectQry As String = ""
        Dim i As Integer

        selectQry = ""
        dtSql = ""
        dtSql += vbLf + "SELECT DISTINCT mc_code"
        dtSql += vbLf + "FROM mc "
        dtSql += vbLf + "WHERE ( mc_hmcode = '05' OR mc_hmcode = '09' ) "
        dtSql += vbLf + "  AND LEFT(mc_etc2, 2) = '" & MySqlHelper.EscapeString("" & Parts) & "' "
        dtSql += vbLf + "ORDER BY mc_code ASC "

        myRs = My_SELECT(myCon, dtSql, WSREC.DBDir)
        If myRs.Rows.Count = 0 Then
            selectQry = ""
            myRs = Nothing
            Return selectQry
        Else
            For i = 0 To myRs.Rows.Count - 1
                ' The first code opens the group with AND and a parenthesis, and each later code
                ' is joined with OR.
                If Trim(selectQry) = "" Then
                    selectQry = " AND ( bre_yscode = '" & MySqlHelper.EscapeString(Trim(myRs.Rows(i)("mc_code") & "")) & "' "
                Else
                    selectQry = selectQry & " OR bre_yscode = '" & MySqlHelper.EscapeString(Trim(myRs.Rows(i)("mc_code") & "")) & "' "
                End If
            Next
            myRs = Nothing
            ' The closing parenthesis is added only when at least one code was written, keeping
            ' the parentheses balanced.
            If Trim(selectQry) <> "" Then
                selectQry = selectQry & " ) "
            End If

            Return selectQry
        End If
    End Function

    ''' <summary>
    ''' Decides whether a lab value is out of range. Bounds come from normalRange through
    ''' normalRangeCheck, or from the kgs row for ysCode/subCode when that check returns False. Nai
    ''' below 8 selects the child bounds. Otherwise Sex "M" selects the male bounds and any other
    ''' Sex selects the female bounds. A bound that is not numeric counts as 0.
    ''' </summary>
    Public Function abNormalCheck(ByVal Sex As String, ByVal Nai As String, ByVal ysCode As String, ByVal subCode As String, ByVal Values As String, Optional ByRef oSign As String = "", Optional ByVal tabNormal As String = "", Optional ByVal normalRange As String = "") As Boolean
        Dim gs_malehigh As String = ""
        Dim gs_malelow As String = ""
        Dim gs_femalehigh As String = ""
        Dim gs_femalelow As String = ""
        Dim gs_childhigh As String = ""
        Dim gs_childlow As String = ""
        Dim highVal As Single
        Dim lowVal As Single

        Dim normalCheckYn As Boolean = False
        normalCheckYn = normalRangeCheck(normalRange, gs_malehigh, gs_malelow, gs_femalehigh, gs_femalelow, gs_childhigh, gs_childlow)
        If normalCheckYn = False Then KgsRead(ysCode, subCode, gs_malehigh, gs_malelow, gs_femalehigh, gs_femalelow, gs_childhigh, gs_childlow)

        ' CInt raises an exception if Nai is not numeric text, and Values must likewise convert
        ' with CDec below.
        If CInt(Nai) < 8 Then
            highVal = 0
            If IsNumeric(gs_childhigh) = True Then
                highVal = gs_childhigh
            End If
            lowVal = 0
            If IsNumeric(gs_childlow) = True Then
                lowVal = gs_childlow
            End If
        Else
            If Trim(Sex) = "M" Then
                highVal = 0
                If IsNumeric(gs_malehigh) = True Then
                    highVal = gs_malehigh
                End If
                lowVal = 0
                If IsNumeric(gs_malelow) = True Then
                    lowVal = gs_malelow
                End If
            Else
                highVal = 0
                If IsNumeric(gs_femalehigh) = True Then
                    highVal = gs_femalehigh
                End If
                lowVal = 0
                If IsNumeric(gs_femalelow) = True Then
                    lowVal = gs_femalelow
                End If
            End If
        End If

        ' When both bounds are 0, the range is treated as unset and never flags. Otherwise a value
        ' above high sets oSign "↑" and a value below low sets "↓". Example: low 3.5, high 5.1 and
        ' value 5.6 give True with "↑". oSign is left untouched when nothing is out of range.
        If Not (CDec(highVal) = 0 And CDec(lowVal) = 0) And (CDec(Values) > CDec(highVal) Or CDec(Values) < CDec(lowVal)) Then
            If CDec(Values) > CDec(highVal) Then
                oSign = "↑"
            End If
            If CDec(Values) < CDec(lowVal) Then
                oSign = "↓"
            End If
            abNormalCheck = True
        Else
            ' A value that passes the range test is still reported abnormal when tabNormal is "1".
            If Trim(tabNormal) = "1" Then
                abNormalCheck = True
            Else
                abNormalCheck = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Fills the ByRef strings with the trimmed reference bounds and other attributes of the kgs
    ''' row matching code and subcode, or clears every one of them when no row exists. abNormalCheck
    ''' passes only the six bound arguments, so the rest keep their optional defaults there.
    ''' </summary>
    Private Sub KgsRead(ByVal ysCode As String, ByVal subCode As String, Optional ByRef maleHigh As String = "", Optional ByRef maleLow As String = "", Optional ByRef femaleHigh As String = "", Optional ByRef femaleLow As String = "", Optional ByRef childHigh As String = "", Optional ByRef childLow As String = "", Optional ByRef Danwi As String = "", Optional ByRef SampleType As String = "", Optional ByRef Labs As String = "", Optional ByRef BarType As String = "", Optional ByRef StatCode As String = "")
        Dim myRs As New DataTable
        Dim dtSql As String = ""

        dtSql = ""
        dtSql += vbLf + "SELECT gs_malehigh, gs_malelow, gs_femalehigh, gs_femalelow, gs_childhigh, gs_childlow, gs_danwi, gs_sampletype, gs_labs, gs_bartype, gs_statcode"
        dtSql += vbLf + "FROM kgs "
        dtSql += vbLf + "WHERE gs_code = '" & MySqlHelper.EscapeString("" & ysCode) & "' "
        dtSql += vbLf + "  AND gs_subcode = '" & MySqlHelper.EscapeString("" & subCode) & "' "
        myRs = My_SELECT(myCon, dtSql, WSREC.DBDir)
        If myRs.Rows.Count = 0 Then
            maleHigh = ""
            maleLow = ""
            femaleHigh = ""
            femaleLow = ""
            childHigh = ""
            childLow = ""
            Danwi = ""
            SampleType = ""
            Labs = ""
            BarType = ""
            StatCode = ""
        Else
            maleHigh = Trim(myRs.Rows(0).Item("gs_malehigh") & "")
            maleLow = Trim(myRs.Rows(0).Item("gs_malelow") & "")
            femaleHigh = Trim(myRs.Rows(0).Item("gs_femalehigh") & "")
            femaleLow = Trim(myRs.Rows(0).Item("gs_femalelow") & "")
            childHigh = Trim(myRs.Rows(0).Item("gs_childhigh") & "")
            childLow = Trim(myRs.Rows(0).Item("gs_childlow") & "")
            Danwi = Trim(myRs.Rows(0).Item("gs_danwi") & "")
            SampleType = Trim(myRs.Rows(0).Item("gs_sampletype") & "")
            Labs = Trim(myRs.Rows(0).Item("gs_labs") & "")
            BarType = Trim(myRs.Rows(0).Item("gs_bartype") & "")
            StatCode = Trim(myRs.Rows(0).Item("gs_statcode") & "")
        End If

        myRs = Nothing

    End Sub

    ''' <summary>
    ''' Returns the trimmed lb_myung of the first labbase row matching the index and code, or ""
    ''' when none matches.
    ''' </summary>
    Public Function LabBaseNameSeek(ByVal Inx As String, ByVal Code As String) As String
        Dim dtRs As New DataTable
        Dim dtSql As String = ""
        Dim reVal As String

        dtSql = ""
        dtSql += vbLf + "SELECT lb_myung"
        dtSql += vbLf + "FROM labbase "
        dtSql += vbLf + "WHERE lb_index = '" & MySqlHelper.EscapeString("" & Inx) & "' "
        dtSql += vbLf + "  AND lb_code = '" & MySqlHelper.EscapeString("" & Code) & "' "
        dtRs = My_SELECT(myCon, dtSql, WSREC.DBDir)
        If dtRs.Rows.Count = 0 Then
            reVal = ""
        Else
            reVal = Trim(dtRs.Rows(0)("lb_myung") & "")
        End If
        dtRs = Nothing
        Return reVal

    End Function

    ''' <summary>
    ''' Returns True when fd has a row for this saup, date, chart, code and jyAuto with at least one
    ''' of fd_bchk, fd_lchk or fd_dchk set to '1'. jyAuto is written into the SQL as a bare number,
    ''' without quotes.
    ''' </summary>
    Public Function FdCheck(ByVal Saup As String, ByVal Chart As String, ByVal Ymd As String, ByVal ysCode As String, ByVal jyAuto As Double) As Boolean
        Dim dtRs As New DataTable
        Dim dtSql As String = ""

        dtSql = ""
        dtSql += vbLf + "SELECT fd_chart"
        dtSql += vbLf + "FROM fd "
        dtSql += vbLf + "WHERE fd_saup = '" & MySqlHelper.EscapeString("" & Saup) & "' "
        dtSql += vbLf + "  AND fd_ymd = '" & MySqlHelper.EscapeString("" & Ymd) & "' "
        dtSql += vbLf + "  AND fd_chart = '" & MySqlHelper.EscapeString("" & Chart) & "' "
        dtSql += vbLf + "  AND fd_yscode = '" & MySqlHelper.EscapeString("" & ysCode) & "' "
        dtSql += vbLf + "  AND fd_jyauto = " & jyAuto & " "
        dtSql += vbLf + "  AND ( fd_bchk = '1' OR fd_lchk = '1' or fd_dchk = '1' )"
        dtRs = My_SELECT(myCon, dtSql, WSREC.DBDir)
        If dtRs.Rows.Count = 0 Then
            FdCheck = False
        Else
            FdCheck = True
        End If
        dtRs = Nothing
    End Function

    ''' <summary>
    ''' Returns True when sogoen has a row whose so_num and so_chartnum both match. Only the
    ''' existence of the row is checked.
    ''' </summary>
    Public Function PandokCheck(ByVal PandokNum As String, ByVal Chart As String) As Boolean
        Dim dtRs As New DataTable
        Dim dtSql As String = ""

        dtSql = ""
        dtSql += vbLf + "SELECT so_num"
        dtSql += vbLf + "FROM sogoen "
        dtSql += vbLf + "WHERE so_num = '" & MySqlHelper.EscapeString("" & PandokNum) & "' "
        dtSql += vbLf + "  AND so_chartnum = '" & MySqlHelper.EscapeString("" & Chart) & "' "
        dtRs = My_SELECT(myCon, dtSql, WSREC.DBDir)
        If dtRs.Rows.Count = 0 Then
            PandokCheck = False
        Else
            PandokCheck = True
        End If
        dtRs = Nothing
    End Function
End Module
