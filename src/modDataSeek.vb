' Lookup helpers for a MySQL-backed records program: each function builds a SELECT from its
' arguments, runs it through the shared connection myCon with My_SELECT or MyReader, and turns the
' first matching row into trimmed strings, flags or ByRef outputs. Text arguments go through
' SqlEscapeValue before being placed inside single-quoted SQL literals. A few functions work
' without the database, such as the ICD code range check, the birth-date expansion and the "1"/"0"
' boolean conversions. historyReadFromDr maps one history DataRow into a ddHistoryRecord. jySeqSet
' hands out sequence numbers by advancing a counter that the caller owns.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices.Marshal
Imports pelnodexControls.EGDCodeControl
Imports pelnodexControls.DCodeControl

Partial Module modDataSeek

    Private Declare Function timeGetTime Lib "winmm.dll" () As UInteger
    ' 바로가기 실행
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Long) As Long
    Public Const SW_SHOWNORMAL As Long = 1
    Declare Function GetDesktopWindow Lib "user32" () As Long

    Public guComboChange As Boolean = False
    Public guComboCode As String = ""
    Public chimComboChange As Boolean = False
    Public chimComboCode As String = ""

    ''' <summary>
    ''' A Nothing value becomes an empty string before escaping, so callers always get a string they
    ''' can wrap in quotes.
    ''' </summary>
    Private Function SqlEscapeValue(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Returns False when the array has no element past index 0, when checkIndex names no known
    ''' case, or when no code matches, because the function result is never set in those paths.
    ''' </summary>
    Public Function 특정상병체크(jsR As jsRecord(), checkIndex As String) As Boolean
        Dim tUBound As Long = UBound(jsR)

        If tUBound < 1 Then Exit Function

        Select Case Trim(checkIndex)
            Case "고혈압"
                ' Element 0 is skipped, so the records start at index 1.
                For i As Long = 1 To tUBound
                    ' The first three characters are compared as text, so "I119" gives "I11",
                    ' which falls inside I10–I13. A lowercase "i12" matches too because of UCase.
                    If UCase(Microsoft.VisualBasic.Left(jsR(i).skCode, 3)) >= "I10" And UCase(Microsoft.VisualBasic.Left(jsR(i).skCode, 3)) <= "I13" Then
                        특정상병체크 = True
                        Exit For
                    End If
                Next
            Case "당뇨병"
                For i As Long = 1 To tUBound
                    ' The same text-range test as the "고혈압" case, here for E10 to E14. The first
                    ' hit ends the loop with True.
                    If UCase(Microsoft.VisualBasic.Left(jsR(i).skCode, 3)) >= "E10" And UCase(Microsoft.VisualBasic.Left(jsR(i).skCode, 3)) <= "E14" Then
                        특정상병체크 = True
                        Exit For
                    End If
                Next
        End Select


    End Function

    Public Function historyReadFromDr(dR As DataRow, Optional tHanbang As Boolean = False) As ddHistoryRecord
        Dim r As New ddHistoryRecord
        r.Initialize()
        ' Appending "" turns DBNull into an empty string before Trim.
        r.Saup = Trim(dR("dd_saup") & "")
        r.Weibgu = Trim(dR("dd_weibgu") & "")
        r.Chart = Trim(dR("dd_chart") & "")
        r.Yuhyung = Trim(dR("dd_yuhyung") & "")
        r.Jinchal = Trim(dR("dd_jinchal") & "")
        r.Ymd = Trim(dR("dd_ymd") & "")
        ' dd_dup, dd_sqe and dd_mcseq are assigned without the "" guard, so these columns must
        ' hold non-null values for the row to convert.
        r.Dup = dR("dd_dup")
        r.Chojae = Trim(dR("dd_chojae") & "")
        r.Gubun = Trim(dR("dd_gubun") & "")
        r.Code = Trim(dR("dd_code") & "")
        r.Myung = Trim(dR("dd_myung") & "")
        r.Ilto = Trim(dR("dd_ilto") & "")
        r.Haesu = Trim(dR("dd_haesu") & "")
        r.Chongto = Trim(dR("dd_chongto") & "")
        r.Yongbup = Trim(dR("dd_yongbup") & "")
        r.Gupyeo = Trim(dR("dd_gupyeo") & "")
        r.Yewe = Trim(dR("dd_yewe") & "")
        r.Gyobu = Trim(dR("dd_gyobu") & "")
        r.Username = Trim(dR("dd_username") & "")
        r.Chamgo = Trim(dR("dd_chamgo") & "")
        r.hCode = Trim(dR("dd_hcode") & "")
        r.mCode = Trim(dR("dd_mcode") & "")
        r.Seq = dR("dd_sqe")
        r.mcSeq = dR("dd_mcseq")
        r.Etc1 = Trim(dR("dd_etc1") & "")
        r.Etc2 = Trim(dR("dd_etc2") & "")
        r.Etc3 = Trim(dR("dd_etc3") & "")
        r.Etc4 = Trim(dR("dd_etc4") & "")
        r.Etc5 = Trim(dR("dd_etc5") & "")

        ' These columns are read only when tHanbang is set, so rows without them load fine when it
        ' is False.
        If tHanbang Then
            r.Basis = Trim(dR("dd_basis") & "")
            r.seCode = Trim(dR("dd_secode") & "")
            r.Chim = Trim(dR("dd_chim") & "")
            r.Hyul1 = Trim(dR("dd_hyul1") & "")
            r.Hyul2 = Trim(dR("dd_hyul2") & "")
            r.Hyul3 = Trim(dR("dd_hyul3") & "")
        End If

        historyReadFromDr = r

    End Function

    ''' <summary>
    ''' Byungsil is split by fixed positions: characters 1–3 are the dong, 4–7 are the sil and 8–9
    ''' are swGubun. The answer comes back through the ByRef parameters, and the return value is
    ''' always "".
    ''' </summary>
    Public Function ByungsilSeek(Ymd As String, Byungsil As String, ByRef ByGubun As String, ByRef IbGubun As String, ByRef Chaek As String, ByRef bsType As String) As String
        Dim Dong As String = Mid(Byungsil, 1, 3)
        Dim Sil As String = Mid(Byungsil, 4, 4)
        Dim swGubun As String = Mid(Byungsil, 8, 2)

        ' bsType is not cleared here, so when no row matches it keeps the value the caller passed
        ' in.
        ByGubun = "" : IbGubun = "" : Chaek = ""
        Dim SQL As String
        ' A bs row applies when Ymd falls between bs_symd and bs_eymd. These are string
        ' comparisons, so both dates must use the same fixed-width format.
        SQL = String.Format("SELECT bs_gubun, bs_yewe, bs_yscode, bs_type FROM bs 
                WHERE bs_dong = '{0}' 
                  AND bs_sil = '{1}' 
                  AND bs_symd <= '{2}' 
                  AND bs_eymd >= '{3}' ", SqlEscapeValue(Dong), SqlEscapeValue(Sil), SqlEscapeValue(Ymd), SqlEscapeValue(Ymd))

        Dim myRd As MySqlDataReader = MyReader(myCon, SQL, WSREC.DBDir)
        If myRd.HasRows Then
            ' Only the first matching row is read.
            myRd.Read()
            ByGubun = Trim(myRd.Item("bs_gubun") & "")
            IbGubun = Trim(myRd.Item("bs_yewe") & "")
            Chaek = Trim(myRd.Item("bs_yscode") & "")
            bsType = Trim(myRd.Item("bs_type") & "")
        End If
        myRd.Close() : myRd.Dispose()

        ByungsilSeek = ""

    End Function

    Public Function bsStationSeek(Ward As String) As String

        Dim dTable As New DataTable
        Dim SQL As String = ""
        SQL = ""
        SQL += vbLf + "SELECT bsb_station"
        SQL += vbLf + "FROM bsbase "
        SQL += vbLf + "WHERE bsb_index = '2' "
        SQL += vbLf + "  AND bsb_ward = '" & SqlEscapeValue(Ward) & "' "
        SQL += vbLf + "ORDER BY bsb_ward ASC "
        dTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' Returns "" when no index-2 bsbase row exists for the ward. Otherwise it returns the
        ' station of the first row in ward order.
        If dTable.Rows.Count = 0 Then
            bsStationSeek = ""
        Else
            bsStationSeek = Trim(dTable.Rows(0).Item("bsb_station") & "")
        End If
        dTable = Nothing
    End Function

    ''' <summary>
    ''' Collects every ward of the station as a quoted, comma-separated list. For example, wards 301
    ''' and 302 give "'301', '302'". It returns "" when there are none.
    ''' </summary>
    Public Function stationSeek(Station As String) As String

        Dim dTable As New DataTable
        Dim rtnStation As String = ""
        Dim SQL As String = ""
        SQL = ""
        SQL += vbLf + "SELECT bsb_ward FROM bsbase "
        SQL += vbLf + "WHERE bsb_index = '2' "
        SQL += vbLf + "  AND bsb_station = '" & SqlEscapeValue(Station) & "' "
        SQL += vbLf + "ORDER BY bsb_ward ASC "
        dTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dTable.Rows.Count > 0 Then
            rtnStation = ""
            For i As Integer = 0 To dTable.Rows.Count - 1
                If Trim(rtnStation) = "" Then
                    rtnStation = "'" & Trim(dTable.Rows(i).Item("bsb_ward") & "") & "'"
                Else
                    rtnStation &= ", '" & Trim(dTable.Rows(i).Item("bsb_ward") & "") & "'"
                End If
            Next
        Else
            dTable = Nothing
            stationSeek = ""
            Exit Function
        End If
        dTable = Nothing
        stationSeek = rtnStation
    End Function

    ''' <summary>
    ''' Expands the first six digits of the number into an eight-digit birth date, using the seventh
    ''' character to choose the century.
    ''' </summary>
    Public Function birthDaySeek(Jumin As String) As String
        birthDaySeek = ""
        Dim rtnBirthDay As String = ""
        ' 생년월일
        rtnBirthDay = Mid(Jumin, 1, 6)
        ' 성별
        Select Case Mid(Jumin, 7, 1)
            ' "0"/"9" gives 18, "3"/"4" and "7"/"8" give 20, and everything else gives 19. For
            ' example, "8503121…" gives "19850312" and "0501033…" gives "20050103". A hyphen in
            ' position 7 falls to Case Else.
            Case "0", "9"
                rtnBirthDay = "18" & rtnBirthDay
            Case "3", "4"
                rtnBirthDay = "20" & rtnBirthDay
            Case "5", "6"
                rtnBirthDay = "19" & rtnBirthDay
            Case "7", "8"
                rtnBirthDay = "20" & rtnBirthDay
            Case Else
                rtnBirthDay = "19" & rtnBirthDay
        End Select
        birthDaySeek = rtnBirthDay
    End Function

    ''' <summary>
    ''' Returns True when a non-cancelled reception row exists for the key, and fills the ByRef
    ''' outputs from it. The query runs against the database DBNAME &amp; Saup.
    ''' </summary>
    Public Function InCheck(DBNAME As String, jrTbl As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Ymd As String,
                    Optional ByRef Boryu As String = "",
                    Optional ByRef pickUped As String = "",
                    Optional ByRef jrAuto As Double = 0,
                    Optional ByRef puUser As String = "",
                    Optional ByRef puDate As String = "",
                    Optional ByRef oActing As String = "") As Boolean
        InCheck = False
        Dim dTable As New DataTable
        Dim SQL As String = ""
        Dim etc5 As String = ""
        SQL = ""
        SQL += vbLf + "SELECT jr_auto, jr_etc1, jr_etc3, jr_etc4, jr_etc5"
        SQL += vbLf + "FROM " & jrTbl & " "
        SQL += vbLf + "WHERE jr_saup = '" & SqlEscapeValue(Saup) & "' "
        SQL += vbLf + "  AND jr_weibgu = '" & SqlEscapeValue(Weibgu) & "' "
        SQL += vbLf + "  AND jr_chart = '" & SqlEscapeValue(Chart) & "' "
        SQL += vbLf + "  AND jr_yuhyung = '" & SqlEscapeValue(Yuhyung) & "' "
        SQL += vbLf + "  AND jr_ymd = '" & SqlEscapeValue(Ymd) & "' "
        ' Rows with jr_dc = '1' are ignored.
        SQL += vbLf + "  AND jr_dc <> '1' "
        dTable = My_SELECT(myCon, SQL, DBNAME & Saup)
        ' With no row, every output is reset to its "not found" default, so stale caller values
        ' never survive.
        If dTable.Rows.Count = 0 Then
            jrAuto = 0
            Boryu = "0"
            pickUped = "0"
            puUser = ""
            puDate = ""
            oActing = "0"
            InCheck = False
            Exit Function
        End If
        jrAuto = dTable.Rows(0).Item("jr_auto")
        Boryu = Trim(dTable.Rows(0).Item("jr_etc1") & "")
        ' Boryu is normalised to "1" or "0". pickUped keeps "1" or "2" and is otherwise "0".
        ' oActing is passed through as stored.
        If Trim(Boryu) <> "1" Then Boryu = "0"
        pickUped = Trim(dTable.Rows(0).Item("jr_etc3") & "")
        If Trim(pickUped) <> "1" And Trim(pickUped) <> "2" Then pickUped = "0"
        oActing = Trim(dTable.Rows(0).Item("jr_etc4") & "")
        puUser = ""
        puDate = ""
        etc5 = Trim(dTable.Rows(0).Item("jr_etc5") & "")
        If Trim(etc5) <> "" Then
            ' jr_etc5 holds the user and date separated by a tab. Both are set only when there are
            ' at least two fields, so "kim" with no tab leaves them empty.
            Dim fStr As String() = Split(etc5, vbTab, -1, CompareMethod.Binary)
            If UBound(fStr) > 0 Then
                puUser = fStr(0)
                puDate = fStr(1)
            End If
        End If

        dTable = Nothing
        InCheck = True
    End Function
    ''' <summary>
    ''' Returns the first it_teymd for the chart and admission date, or "" when none is found.
    ''' </summary>
    Public Function tewonDateSeek(Chart As String, Ibymd As String) As String
        tewonDateSeek = ""
        Dim rtnTewonDate As String = ""
        Dim mySql As String
        mySql = String.Format("SELECT it_teymd FROM it 
                WHERE it_chart = '{0}' 
                AND it_ibymd = '{1}' ", SqlEscapeValue(Chart), SqlEscapeValue(Ibymd))
        Dim myRd As MySqlDataReader = MyReader(myCon, mySql, WSREC.DBDir)
        If myRd.HasRows Then
            myRd.Read()
            rtnTewonDate = Trim(myRd.Item("it_teymd") & "")
        End If
        myRd.Close() : myRd.Dispose()
        Return rtnTewonDate
    End Function

    ''' <summary>
    ''' Encodes True as "1" and False as "0"; StrAsBol reverses this.
    ''' </summary>
    Public Function BolAsStr(CH As Boolean) As String
        If CH = True Then
            BolAsStr = "1"
        Else
            BolAsStr = "0"
        End If
    End Function
    Public Function StrAsBol(CH As String) As Boolean
        ' Only the exact string "1" counts as True, so " 1" or "Y" gives False.
        If CH = "1" Then
            StrAsBol = True
        Else
            StrAsBol = False
        End If
    End Function
    Public Function ysNameSeek(ysCode As String, tHanbang As Boolean) As String
        ysNameSeek = ""
        Dim dTable As New DataTable
        Dim SQL As String = ""
        Dim sSql As String = ""
        ' tHanbang switches the lookup from table yj to hyj, which have the same column layout.
        sSql = "yj"
        If tHanbang Then sSql = "hyj"
        SQL = ""
        SQL += vbLf + "SELECT jk_kormyung"
        SQL += vbLf + "FROM " & sSql & " "
        SQL += vbLf + "WHERE ys_code = '" & SqlEscapeValue(ysCode) & "' "
        dTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dTable.Rows.Count = 0 Then
            ysNameSeek = ""
        Else
            ysNameSeek = Trim(dTable.Rows(0).Item("jk_kormyung") & "")
        End If
        dTable = Nothing
    End Function

    ''' <summary>
    ''' Returns the name for mcCode and sets jCode to mc_hmcode and bCode to its ktKitaSeek("19")
    ''' result. With no row, all three are "".
    ''' </summary>
    Public Function mcNameSeek(mcCode As String, ByRef bCode As String, ByRef jCode As String, tHanbang As Boolean) As String
        mcNameSeek = ""
        Dim dTable As New DataTable
        Dim SQL As String = ""
        Dim sSql As String = ""
        sSql = "mc"
        If tHanbang = True Then sSql = "hmc"
        SQL = ""
        SQL += vbLf + "SELECT mc_myung, mc_hmcode"
        SQL += vbLf + "FROM " & sSql & " "
        SQL += vbLf + "WHERE mc_code = '" & SqlEscapeValue(mcCode) & "' "
        dTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dTable.Rows.Count = 0 Then
            mcNameSeek = ""
            bCode = ""
            jCode = ""
        Else
            jCode = Trim(dTable.Rows(0).Item("mc_hmcode") & "")
            bCode = ktKitaSeek("19", jCode, tHanbang)
            ' jCode is kept only when ktKitaSeek returns a non-blank bCode.
            If Trim(bCode) = "" Then jCode = ""
            mcNameSeek = Trim(dTable.Rows(0).Item("mc_myung") & "")
        End If
        dTable = Nothing
    End Function
    ''' <summary>
    ''' MAXJYSEQ belongs to the caller and carries the current highest sequence between calls. mcSeq
    ''' is not touched here.
    ''' </summary>
    Public Function jySeqSet(DbName As String, jrTbl As String, jyTbl As String, JR As jrRecord, Ymd As String, ByRef MAXJYSEQ As Integer, Optional ByRef mcSeq As Long = 0) As Long
        '          여기는 가인 (dd_jysq)을 결정한다. 이때 Yujin 항목에 따라 다를수도 있다
        '           941026 MAXJYSEQ 는 별도 루틴에서 찾아낸 현재의 MAXJYSEQ
        Dim jrYmd As String = ""
        Dim jrAuto As Double = 0.0#
        jySeqSet = 0
        jrYmd = Ymd

        If jySeqSet = 0 Then
            If Trim(jrYmd) = Trim(Ymd) Then
                ' The caller's counter is advanced by reference before it is returned. For
                ' example, a MAXJYSEQ of 4 becomes 5 and 5 is returned, so the next call yields 6.
                MAXJYSEQ = MAXJYSEQ + 1
                jySeqSet = MAXJYSEQ
            Else
                jrAuto = jrAutoSeek(DbName, jrTbl, JR.Saup, JR.Weibgu, JR.Chart, JR.Yuhyung, JR.Jinchal, Ymd, "", "", "", "", "", "", "", "", "", Nothing, Nothing)
                jySeqSet = jyMaxSeqSeek(DbName, jyTbl, JR.Saup, jrAuto) + 1
            End If
        End If
    End Function
End Module
