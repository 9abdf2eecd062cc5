' Creates the specimen rows for one visit from its order rows and shows them in the blood-specimen
' grid. InspDisp reads the order table, and for each order line with no matching specimen row it
' calls LaCodeSave. LaCodeSave turns the test code into one specimen row per kgs sub-item, or one
' placeholder row when kgs has none, and uses EqValueSeek for the equipment link. After
' BarCodeSave, InspDisp reads the specimen table back and fills sgc_BloodList, grouping rows by
' barcode. Both table names come from the first six characters of EKey.Ymd, and text values pass
' through SqlLiteral before they are joined into SQL.
Imports FarPoint.CalcEngine
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports pelnodexControls
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Function InspDisp() 검사 항목 display"
    ''' <summary>
    ''' Works in two passes: first it creates any missing specimen rows, then it rebuilds the grid
    ''' from the specimen table. InProcess hides rows whose la_etc4 is '1', and midCode is only
    ''' passed to GsSeek for the name lookup.
    ''' </summary>
    Private Sub InspDisp(EKey As GdKey, Optional midCode As String = "", Optional InProcess As Boolean = False)
        Dim mGp As DevComponents.DotNetBar.SuperGrid.GridPanel = sgc_BloodList.PrimaryGrid()
        Dim mRecord As New DataTable
        Dim mQuery As String
        Dim hTblCH As String = ""
        Dim hTblLA As String = ""
        Dim fTblCH As String = ""

        Dim mJyAuto As String = ""
        Dim hSub As String = ""
        Dim fYsCode As String = ""
        Dim fYsMyung As String = ""

        Dim fDup1 As String = ""
        Dim fSutak As String = ""
        Dim fChamgo As String = ""

        Dim fUser As String = ""

        Dim wBarNo As String = ""
        Dim wLaBarNo As String = ""
        Dim wGrpID As String = ""


        ' The ch and la prefixes are joined to the first six characters of Ymd, so the order and
        ' specimen tables are split by that prefix and must both exist for it.
        hTblCH = "ch" & Mid(EKey.Ymd, 1, 6)
        hTblLA = "la" & Mid(EKey.Ymd, 1, 6)

        '일단 검체는 있는지 확인하고 각각의 검사 코드에 검체가 있는지 확인한다.

        mQuery = ""
        mQuery += vbLf & "SELECT * "
        mQuery += vbLf & "FROM " & hTblCH & " "
        mQuery += vbLf & "WHERE ch_gdauto = " & EKey.gdAuto & " "
        mQuery += vbLf & "  AND ch_ymd = '" & SqlLiteral(EKey.Ymd) & "' "
        mQuery += vbLf & "  AND ch_gubun = '" & SqlLiteral(EKey.Gubun) & "' "
        mQuery += vbLf & "  AND ch_mcodegubun = 'J' "
        ' The ch_etc3 <> '2' filter applies only when all three hold: Weibgu "1", Setup206 "Y"
        ' (any case) and Setup177 "P"; otherwise every undiscontinued J row is taken.
        If Trim(EKey.Weibgu) = "1" And UCase(WSREC.Setup206) = "Y" And Trim(WSREC.Setup177) = "P" Then
            mQuery += vbLf & " AND ch_etc3 <> '2' "
        End If
        mQuery += vbLf & " AND ch_dc <> '1' "
        ' Ordering by ch_dup1 makes any missing specimen rows get created in order-line sequence.
        mQuery += vbLf & "ORDER BY ch_dup1 ASC "
        mRecord = My_SELECT(myCon, mQuery, WSREC.DBDir)


        If mRecord.Rows.Count > 0 Then
            For i As Integer = 0 To mRecord.Rows.Count - 1

                fTblCH = mRecord.Rows(i).Item("ch_auto")
                mJyAuto = mRecord.Rows(i).Item("ch_jyauto")

                '2021.02.14 TRIM 추가함

                fYsCode = Trim(mRecord.Rows(i).Item("ch_yscode") & "")
                fYsMyung = Trim(mRecord.Rows(i).Item("ch_myung") & "")
                fDup1 = mRecord.Rows(i).Item("ch_dup1")
                fSutak = Trim(mRecord.Rows(i).Item("ch_sutakchk") & "")
                fChamgo = GetStr(Trim(mRecord.Rows(i).Item("ch_chamgo") & ""), 0)
                fUser = Trim(mRecord.Rows(i).Item("ch_username") & "")


                ' The existence check matches on gdAuto and jyAuto only, so an order line that
                ' already has any live specimen row is skipped; running InspDisp again does not
                ' duplicate rows.
                If LaDataSeek(EKey, mJyAuto, fDup1, fYsCode, hTblLA) = False Then
                    LaCodeSave(EKey, fTblCH, mJyAuto, fDup1, fYsCode, fYsMyung, hTblLA, fSutak, fChamgo, fUser)
                End If
            Next
        End If

        mRecord = Nothing

        ' Called only after every missing specimen row has been written, and before the specimen
        ' table is read back for the grid.
        BarCodeSave(EKey)

        Dim wStr As String = ""

        wStr = Trim(EKey.Saup) & "," & Trim(EKey.Weibgu) & "," & Trim(EKey.Chart) & "," & Trim(EKey.Yuhyung) & "," &
               Trim(EKey.Jinchal) & "," & Trim(EKey.Ymd) & "," & Trim(EKey.Gubun) & "," & Trim(EKey.SebuGubun)


        ' The grid is cleared before refilling, so each call shows only the current specimen rows.
        mGp.Rows.Clear()

        mQuery = ""
        ' DISTINCT over these six columns folds the sub-item rows of one test into one grid line
        ' when they share barcode, code and the other values; a test saved as three kgs sub-items
        ' therefore shows once.
        mQuery += vbLf & "SELECT DISTINCT la_barno, la_yscode, la_etc2, la_etc4, la_chamgo, la_username"
        mQuery += vbLf & "FROM " & hTblLA & " "
        mQuery += vbLf & "WHERE la_gdauto = " & EKey.gdAuto & " "
        If InProcess Then
            mQuery += vbLf & "  AND la_etc4 <> '1' "
        End If
        mQuery += vbLf & "  AND la_dc <> '1' "
        mQuery += vbLf & "ORDER BY la_barno ASC, la_bartype ASC, la_yscode ASC "
        mRecord = My_SELECT(myCon, mQuery, WSREC.DBDir)

        If mRecord.Rows.Count > 0 Then

            For i As Integer = 0 To mRecord.Rows.Count - 1

                Dim dgRow As New DevComponents.DotNetBar.SuperGrid.GridRow()

                ' Reset for each row so that a failed lookup cannot carry over the previous row's
                ' name.
                fYsMyung = ""

                wLaBarNo = Trim(mRecord.Rows(i).Item("la_barno") & "")
                fYsCode = Trim(mRecord.Rows(i).Item("la_yscode") & "")
                ' The name comes from GsSeek first, and ysNameSeek is used only when GsSeek leaves
                ' it blank.
                Call GsSeek(fYsCode, fYsMyung, midCode)
                If Trim(fYsMyung) = "" Then
                    '2021.04.08
                    fYsMyung = ysNameSeek(fYsCode, Public_Main.HanBang)
                End If

                hSub = Trim(mRecord.Rows(i).Item("la_etc2") & "")


                wGrpID = Trim(mRecord.Rows(i).Item("la_etc4") & "")
                fChamgo = Trim(mRecord.Rows(i).Item("la_chamgo") & "")
                fUser = Trim(mRecord.Rows(i).Item("la_username") & "")


                ' Each filled row gets nine cells: sequence number, checked box, group flag,
                ' barcode, code, name, note, 위탁 label and user.
                dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(i + 1)) '1
                dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(True)) '2체크

                ' Rows are sorted by barcode, so equal barcodes are adjacent and only the first
                ' row of each run shows the barcode and group flag. For barcodes A, A, B, rows one
                ' and three show them and row two is blank. wBarNo starts empty, so a first row
                ' with an empty barcode also falls into the blank branch.
                If Trim(wBarNo) <> Trim(wLaBarNo) Then
                    If Trim(wGrpID) = "1" Then
                        dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(True)) '3
                    Else
                        dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(False)) '3
                    End If
                    dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Trim(wLaBarNo))) '3

                    wBarNo = Trim(wLaBarNo)

                Else

                    dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(False)) '3
                    dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell("")) '3
                End If

                dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(fYsCode)) '4
                dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(fYsMyung)) '5
                dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(fChamgo)) '6

                ' la_etc2 holds the ch_sutakchk value that LaCodeSave stored, so "1" marks the
                ' test as 위탁.
                If Trim(hSub) = "1" Then
                    dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell("위탁"))
                Else
                    dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(""))
                End If

                dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(fUser))

                mGp.Rows.Add(dgRow)

                '2017.04.18 검체체크 되어 있는 것은 색상 바꾸어 준다.

                If Trim(hSub) = "1" Then
                    ' The style is set on the row after it is added, and only 위탁 rows get the
                    ' E3FEC9 background.
                    dgRow.CellStyles.Default.Background = New Background(ConvertToRbg("E3FEC9"))
                End If

            Next i

        Else
            ' With no specimen rows the grid is padded with 30 blank rows (k runs 0 to 29,
            ' numbered 1 to 30). Here columns 1 and 2 are False and every other column is "", one
            ' cell per grid column.
            Dim k As Integer = 0
            Do While k <= 29
                Dim dgRow As New DevComponents.DotNetBar.SuperGrid.GridRow()
                For j As Integer = 0 To mGp.Columns.Count - 1
                    Select Case j
                        Case 0
                            dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(k + 1))
                        Case 1, 2
                            dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(False))
                        Case Else
                            dgRow.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(""))
                    End Select
                Next
                mGp.Rows.Add(dgRow)
                k += 1
            Loop

        End If

        mRecord = Nothing

        Exit Sub


    End Sub
#End Region

#Region "Function LaDataSeek() 검체가 있는지 확인"
    ''' <summary>
    ''' Returns True when at least one undiscontinued specimen row exists for this visit and order
    ''' line. Dup1 and ysCode do not narrow the query, so any sub-item counts.
    ''' </summary>
    Private Function LaDataSeek(EKey As GdKey, jyAuto As Double, Dup1 As Integer, ysCode As String, laTbl As String) As Boolean
        Dim mRecord As New DataTable
        Dim mQuery As String
        Dim mKey As String

        mKey = Trim(EKey.Saup) & "," & Trim(EKey.Weibgu) & "," & Trim(EKey.Chart) & "," & Trim(EKey.Yuhyung) & "," & Trim(EKey.Jinchal) & "," & Trim(EKey.Ymd) & "," & Trim(EKey.Gubun) & "," & Trim(EKey.SebuGubun) & "," & Dup1

        mQuery = ""
        mQuery += vbLf & "SELECT la_auto "
        mQuery += vbLf & "FROM " & laTbl & " "
        mQuery += vbLf & "WHERE la_gdauto = " & EKey.gdAuto & " "
        mQuery += vbLf & "  AND la_jyauto = " & jyAuto & " "
        mQuery += vbLf & "  AND la_dc <> '1' "
        mQuery += vbLf & "ORDER BY la_dup ASC "
        mRecord = My_SELECT(myCon, mQuery, WSREC.DBDir)

        If mRecord.Rows.Count = 0 Then
            LaDataSeek = False
        Else
            LaDataSeek = True
        End If

        mRecord = Nothing

        Exit Function


    End Function
#End Region

#Region "Sub LaCodeSave() 검체자동생성"
    ''' <summary>
    ''' Writes specimen rows for one order line. When kgs has definitions for the code there is one
    ''' row per kgs row; when it has none there is a single placeholder row. The barcode starts as 0
    ''' in both cases.
    ''' </summary>
    Private Sub LaCodeSave(EKey As GdKey, chAuto As Double, jyAuto As Double, Dup1 As Integer, ysCode As String, ysMyung As String, laTbl As String, Sutak As String, Chamgo As String, Optional User As String = "")
        Dim gsRecord As New DataTable
        Dim jsRecord As New DataTable
        Dim mQuery As String
        Dim mKey As String = ""
        Dim fSubCode As String = ""
        Dim fSubMyung As String = ""
        Dim fDanwi As String = ""
        Dim fJungSang As String = ""
        Dim equipNO As Integer = 0

        Dim fMaleHigh As String = ""
        Dim fMaleLow As String = ""
        Dim fFeMaleHigh As String = ""
        Dim fFeMaleLow As String = ""
        Dim fChildHigh As String = ""
        Dim fChildLow As String = ""
        Dim fSampleType As String = ""
        Dim fLabs As String = ""
        Dim fBarTyp As String = ""
        Dim wDeltaCkrange As String = ""
        Dim fSTATCODE As String = ""

        Dim wRes As Integer = 0

        Dim fComputer As String = ""
        Dim fMidCode As String = ""

        Dim orGb As Integer = 0
        Dim fDup1 As Integer = 0

        ' mKey is stored in la_key: the eight trimmed key fields and Dup1, joined by commas.
        mKey = Trim(EKey.Saup) & "," & Trim(EKey.Weibgu) & "," & Trim(EKey.Chart) & "," & Trim(EKey.Yuhyung) & "," &
               Trim(EKey.Jinchal) & "," & Trim(EKey.Ymd) & "," & Trim(EKey.Gubun) & "," & Trim(EKey.SebuGubun) & "," & Dup1

        ' An empty User falls back to the logged-in user's ID.
        If User = "" Then User = CurrentUser.ID

        '------------------------------------------------------------------------------------------------
        ' KGS 검사 항목 테이블에서 값 읽어 온다. -> 당일 검체에 대한 생성이므로 CH에서 읽을 필요 없다.
        '------------------------------------------------------------------------------------------------
        mQuery = ""
        ' Rows come ordered by gs_dup, and each one's gs_dup becomes that specimen row's la_dup.
        mQuery += vbLf & "SELECT * FROM kgs "
        mQuery += vbLf & "WHERE gs_code = '" & SqlLiteral(ysCode) & "' "
        mQuery += vbLf & "ORDER BY gs_dup ASC "
        gsRecord = My_SELECT(myCon, mQuery, WSREC.DBDir)

        ' Placeholder path: one row with la_dup 1, code and sub-code both ysCode, name ysMyung and
        ' la_labs '미등록'. la_chamgo is left empty here, unlike the kgs path, which stores Chamgo.
        If gsRecord.Rows.Count = 0 Then
            '2019.04.03 검체가 없어도 생성토록 함
            wDeltaCkrange = ""
            If Trim(Sutak) = "1" Then
                ' On this path "bar99" goes into la_bartype, and only when Sutak is "1"; otherwise
                ' la_bartype stays empty.
                wDeltaCkrange = "bar99"
            End If

            mQuery = ""
            mQuery += vbLf & "REPLACE INTO " & laTbl & " "
            mQuery += vbLf & "        ( la_auto, la_gdauto, la_chauto, la_jyauto, la_key, la_dup, la_barno, la_yscode, la_subcode, la_submyung, la_chk, la_beginymd, la_finishymd"
            mQuery += vbLf & "       , la_values, la_jungsang, la_chamgo, la_abnormal, la_danwi, la_equipno, la_equipcomputer, la_equiplink, la_midcode, la_sampletype, la_labs"
            mQuery += vbLf & "       , la_linkno, la_bartype, la_username, la_etc1, la_etc2, la_etc3, la_etc4, la_etc5, la_dc, la_indate, la_acdate, la_opdate, la_acuser, la_opuser"
            mQuery += vbLf & "       , la_acsign, la_opsign, la_accert, la_opcert, la_etc6, la_etc7, la_etc8, la_etc9, la_etc10 ) "
            mQuery += vbLf & " VALUES ( "
            mQuery += vbLf & "        NULL, " & EKey.gdAuto & ", " & chAuto & ", " & jyAuto & ", '" & SqlLiteral(mKey) & "', 1, 0, '" & SqlLiteral(ysCode) & "', '" & SqlLiteral(ysCode) & "', '" & SqlLiteral(ysMyung) & "', '0'"
            mQuery += vbLf & "       , '" & SqlLiteral(EKey.Ymd) & "', '', '', '', '', '0', '', 0, '', '', '', '', '미등록', '', '" & SqlLiteral(wDeltaCkrange) & "', '" & SqlLiteral(User) & "', '', '" & SqlLiteral(Sutak) & "', '', ''"
            mQuery += vbLf & "       , '', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', '', '', '', '', '', '' ) "
            wRes = My_EXECUTE(myCon, mQuery, WSREC.DBDir)
        Else

            For i As Integer = 0 To gsRecord.Rows.Count - 1
                fDup1 = gsRecord.Rows(i).Item("gs_dup")
                fSubCode = Trim(gsRecord.Rows(i).Item("gs_subcode") & "")
                fSubMyung = Trim(gsRecord.Rows(i).Item("gs_submyung") & "")
                fDanwi = Trim(gsRecord.Rows(i).Item("gs_danwi") & "")
                fJungSang = GetStr(Trim(gsRecord.Rows(i).Item("gs_jungsang") & ""), 0) '2020.05.14

                fMaleHigh = Trim(gsRecord.Rows(i).Item("gs_malehigh") & "")
                fMaleLow = Trim(gsRecord.Rows(i).Item("gs_malelow") & "")
                fFeMaleHigh = Trim(gsRecord.Rows(i).Item("gs_femalehigh") & "")
                fFeMaleLow = Trim(gsRecord.Rows(i).Item("gs_femalelow") & "")
                fChildHigh = Trim(gsRecord.Rows(i).Item("gs_childhigh") & "")
                fChildLow = Trim(gsRecord.Rows(i).Item("gs_childlow") & "")
                fSampleType = Trim(gsRecord.Rows(i).Item("gs_sampletype") & "")
                fLabs = Trim(gsRecord.Rows(i).Item("gs_labs") & "")
                fBarTyp = Trim(gsRecord.Rows(i).Item("gs_bartype") & "")
                fSTATCODE = Trim(gsRecord.Rows(i).Item("gs_statcode") & "")
                equipNO = gsRecord.Rows(i).Item("gs_equipno")
                ' The value found here is saved as la_equiplink, and it is 0 when eqvalue has no
                ' match.
                orGb = EqValueSeek(equipNO, ysCode, fSubCode)

                fComputer = ""

                ' The equipment computer name is looked up only for positive equipment numbers;
                ' with 0, or no equipment row, la_equipcomputer is saved empty.
                If equipNO > 0 Then

                    '2020.01.13 추가
                    mQuery = ""
                    mQuery += vbLf & "SELECT eq_computer"
                    mQuery += vbLf & "FROM equipment "
                    mQuery += vbLf & "WHERE eq_no = " & equipNO & " "
                    jsRecord = My_SELECT(myCon, mQuery, WSREC.DBDir)

                    If jsRecord.Rows.Count > 0 Then
                        fComputer = Trim(jsRecord.Rows(0).Item("eq_computer") & "")
                    End If

                    jsRecord = Nothing
                End If

                fMidCode = Trim(gsRecord.Rows(i).Item("gs_midcode") & "")

                '2018.01.17 SuperSet...  SS , 기준 참고치 형태로 데이터 생성
                wDeltaCkrange = fMaleLow & "|" & fMaleHigh & "|" & fFeMaleLow & "|" & fFeMaleHigh & "|" & fChildLow & "|" & fChildHigh

                mQuery = ""
                mQuery += vbLf & "REPLACE INTO " & laTbl & " "
                mQuery += vbLf & "        ( la_auto, la_gdauto, la_chauto, la_jyauto, la_key, la_dup, la_barno, la_yscode, la_subcode, la_submyung, la_chk, la_beginymd, la_finishymd"
                mQuery += vbLf & "        , la_values, la_jungsang, la_chamgo, la_abnormal, la_danwi, la_equipno, la_equipcomputer, la_equiplink, la_midcode, la_sampletype, la_labs"
                mQuery += vbLf & "        , la_linkno, la_bartype, la_username, la_etc1, la_etc2, la_etc3, la_etc4, la_etc5, la_dc, la_indate, la_acdate, la_opdate, la_acuser, la_opuser"
                mQuery += vbLf & "        , la_acsign, la_opsign, la_accert, la_opcert, la_etc6, la_etc7, la_etc8, la_etc9, la_etc10 ) "
                mQuery += vbLf & " VALUES ( "
                mQuery += vbLf & "          NULL, " & EKey.gdAuto & ", " & chAuto & ", " & jyAuto & ", '" & SqlLiteral(mKey) & "', " & fDup1 & ", '0', '" & SqlLiteral(ysCode) & "', '" & SqlLiteral(fSubCode) & "'"
                mQuery += vbLf & "        , '" & SqlLiteral(fSubMyung) & "', '0', '" & SqlLiteral(EKey.Ymd) & "', '', '', '" & SqlLiteral(fJungSang) & "', '" & SqlLiteral(Chamgo) & "', '0', '" & SqlLiteral(fDanwi) & "', " & equipNO & ""
                mQuery += vbLf & "        , '" & SqlLiteral(fComputer) & "', '" & orGb & "', '" & SqlLiteral(fMidCode) & "', '" & SqlLiteral(fSampleType) & "', '" & SqlLiteral(fLabs) & "', '0', '" & SqlLiteral(fBarTyp) & "', '" & SqlLiteral(User) & "'"
                ' fSTATCODE is saved in la_etc1 and Sutak in la_etc2, which is the column InspDisp
                ' reads to show 위탁.
                mQuery += vbLf & "        , '" & SqlLiteral(fSTATCODE) & "', '" & SqlLiteral(Sutak) & "', '', '', '" & SqlLiteral(wDeltaCkrange) & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', ''"
                mQuery += vbLf & "        , '', '', '', '', '' ) "
                wRes = My_EXECUTE(myCon, mQuery, WSREC.DBDir)

            Next
        End If

        gsRecord = Nothing

        Exit Sub


    End Sub
#End Region

#Region "Function EqValueSeek() 자동으로 변환되는 속성이 있는지 확인"
    ''' <summary>
    ''' Returns ev_link from an eqvalue row that matches equipment, code and sub-code, or 0 when
    ''' none matches. With several matches, row 0 is used and the query sets no order.
    ''' </summary>
    Public Function EqValueSeek(equipNO As Integer, Code As String, subCode As String) As Integer
        Dim mRecord As New DataTable
        Dim mQuery As String = ""
        mQuery += vbLf & "SELECT ev_link "
        mQuery += vbLf & "FROM eqvalue "
        mQuery += vbLf & "WHERE ev_equipno = " & equipNO & " "
        mQuery += vbLf & "  AND ev_code= '" & SqlLiteral(Code) & "' "
        mQuery += vbLf & "  AND ev_subcode = '" & SqlLiteral(subCode) & "' "
        mRecord = My_SELECT(myCon, mQuery, WSREC.DBDir)

        If mRecord.Rows.Count = 0 Then
            EqValueSeek = 0
        Else
            EqValueSeek = mRecord.Rows(0).Item("ev_link")
        End If

        mRecord = Nothing

        Exit Function

    End Function
#End Region

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for use inside single-quoted SQL literals, and
    ''' turns Nothing into "". Numeric values such as gdAuto, jyAuto and equipNO are joined into the
    ''' SQL without it.
    ''' </summary>
    Private Function SqlLiteral(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

End Class
