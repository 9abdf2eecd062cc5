' Builds the column layouts and blank placeholder rows of three SuperGrid panels on the form, and
' picks which loader to call for the selected tab. Two routines lay out identical 27-column grids
' and a third lays out a 9-column grid. Each follows the same sequence: clear the panel, add
' letter-named columns, set shared sizing and row-selection options, pass each column index to
' SetGrid, tint the numbering column, hide some columns and append 30 numbered blank rows. SetGrid
' and the row loops address columns by position, so the columns have to exist before either runs.
' ListRead turns the date picker value into a yyyyMMdd string and hands it as both range bounds to
' listLoad or BlWaitLoad, depending on the tab.
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports pelnodexModCommon

Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " Naming Rule "

    ' 1. 정의된 변수는 Prefix를 사용한다.
    '
    ' 2. 사용되는 Prefix는 다음과 같다.
    '
    ' Type     |        Data Type        | Prefix  | Example
    ' =========|=========================|=========|======================
    ' boolean  | BOOLEAN                 | b(b+?)  | bFlag
    ' ---------|-------------------------|---------|----------------------
    ' integer  | BYTE, INTEGER, LONG     | n(n+?)  | nCount, nVal
    ' ---------|-------------------------|---------|----------------------
    ' number   | SINGLE, DOUBLE, CURRENCY| n(n+?)  | nPrice, nAmount
    ' ---------|-------------------------|---------|----------------------
    ' string   | STRING                  | s(s+?)  | sName, ssErrMsg
    ' ---------|-------------------------|---------|----------------------
    ' date     | DATE                    | dt(t+?) | dtDate
    ' ---------|-------------------------|---------|----------------------
    ' variant  | OBJECT, VARIANT         | v(v+?)  | vData
    ' ---------|-------------------------|---------|----------------------
    ' constant | public const            | c(c+?)  | cDEBUG
    '          | private const           | m(m+?)  |
    ' ---------|-------------------------|---------|----------------------
    '            arry                    | a(a+?)  | avData(10)
    ' =========|=========================|=========|======================
    '
    ' Form      - frmName
    ' Class     - clsName
    ' Module    - modName
    ' UserTypes - typName
    ' Const     - cName

#End Region

    ''' <summary>
    ''' Rebuilds sgc_BloodDaegi from scratch, so calling it again discards any rows already shown
    ''' and leaves 30 empty numbered rows.
    ''' </summary>
    Private Sub BloodDaegi_ListD()
        Dim oPanel As GridPanel = Me.sgc_BloodDaegi.PrimaryGrid

        ' Clearing both collections lets the method be rerun without piling new columns and rows
        ' onto old ones.
        oPanel.Rows.Clear()
        oPanel.Columns.Clear()

        ' Creates 27 columns, indexes 0 to 26, named by single characters counted up from "A":
        ' intI = 2 gives "C", and intI = 26 gives "[", the character after "Z". Each column starts
        ' 60 wide, and SetGrid below then works on them by index.
        For intI As Integer = 0 To 26
            Dim intChar As Char = ChrW(AscW("A") + intI)
            Dim oColumn As New GridColumn(intChar.ToString)

            oColumn.Width = 60
            oPanel.Columns.Add(oColumn)
        Next

        ' The header row and the data rows share a height of 20.
        oPanel.ColumnHeader.RowHeight = 20
        oPanel.RowHeaderWidth = 30
        oPanel.DefaultRowHeight = 20

        '-- select row option
        oPanel.SelectionGranularity = SelectionGranularity.Row
        ' Clicking selects a whole row, a single click enters edit mode, and nothing is selected
        ' when the grid first appears.
        oPanel.MouseEditMode = MouseEditMode.SingleClick
        oPanel.InitialSelection = RelativeSelection.None
        oPanel.ShowRowHeaders = False

        ' There is one call per column index, 0 to 26, in order, and the trailing comments echo
        ' the index. Only columns 1 and 13 pass non-empty string arguments ("2" with "B" or "R"),
        ' and they are the same two columns the row loop fills with Boolean cells.
        SetGrid(oPanel, 0, 30, "No", Style.Alignment.MiddleCenter, "", "", True)       '--0'
        SetGrid(oPanel, 1, 30, "YN", Style.Alignment.MiddleCenter, "2", "B", True)     '--1'
        SetGrid(oPanel, 2, 80, "처방일자", Style.Alignment.MiddleCenter, "", "", True) '--2'
        SetGrid(oPanel, 3, 60, "상태", Style.Alignment.MiddleCenter, "", "", True)     '--3'
        SetGrid(oPanel, 4, 50, "병실", Style.Alignment.MiddleCenter, "", "", True)     '--4'
        SetGrid(oPanel, 5, 60, "수진자명", Style.Alignment.MiddleCenter, "", "", True) '--5'
        SetGrid(oPanel, 6, 30, "유형", Style.Alignment.MiddleCenter, "", "", True)     '--6'
        SetGrid(oPanel, 7, 30, "성별", Style.Alignment.MiddleCenter, "", "", True)     '--7'
        SetGrid(oPanel, 8, 50, "나이", Style.Alignment.MiddleCenter, "", "", True)     '--8'
        SetGrid(oPanel, 9, 80, "생년월일", Style.Alignment.MiddleCenter, "", "", True) '--9'
        SetGrid(oPanel, 10, 40, "외입", Style.Alignment.MiddleCenter, "", "", True)    '--10'
        SetGrid(oPanel, 11, 60, "진료실", Style.Alignment.MiddleCenter, "", "", True)  '--11'
        SetGrid(oPanel, 12, 80, "일자", Style.Alignment.MiddleCenter, "", "", True)    '--12'
        SetGrid(oPanel, 13, 40, "ER", Style.Alignment.MiddleCenter, "2", "R", True)    '--13'
        SetGrid(oPanel, 14, 40, "시간", Style.Alignment.MiddleCenter, "", "", True)    '--14'
        SetGrid(oPanel, 15, 200, "참고사항", Style.Alignment.MiddleCenter, "", "", True) '--15'
        SetGrid(oPanel, 16, 40, "구분", Style.Alignment.MiddleCenter, "", "", True)    '--16'
        SetGrid(oPanel, 17, 40, "세부", Style.Alignment.MiddleCenter, "", "", True)    '--17'
        SetGrid(oPanel, 18, 40, "USER", Style.Alignment.MiddleCenter, "", "", True)    '--18'
        SetGrid(oPanel, 19, 40, "사", Style.Alignment.MiddleCenter, "", "", True)      '--19'
        SetGrid(oPanel, 20, 80, "CHART", Style.Alignment.MiddleCenter, "", "", True)      '--20'
        SetGrid(oPanel, 21, 30, "WEIBGU", Style.Alignment.MiddleCenter, "", "", True)      '--21'
        SetGrid(oPanel, 22, 30, "YUHYUNG", Style.Alignment.MiddleCenter, "", "", True)      '--22'
        SetGrid(oPanel, 23, 20, "JINCHAL", Style.Alignment.MiddleCenter, "", "", True)      '--23'
        SetGrid(oPanel, 24, 20, "BSCODE", Style.Alignment.MiddleCenter, "", "", True)      '--24'
        SetGrid(oPanel, 25, 20, "GDAUTO", Style.Alignment.MiddleCenter, "", "", True)      '--25'
        SetGrid(oPanel, 26, 20, "JRAUTO", Style.Alignment.MiddleCenter, "", "", True)      '--26'

        ' The numbering column 0 gets a default background built from a hex color string through
        ' ConvertToRbg, setting it apart from the data columns.
        oPanel.Columns(0).CellStyles.Default.Background = New Style.Background(ConvertToRbg("ECF2FB"))

        ' Column 1 and columns 18 to 26 are hidden rather than removed, so they still hold a cell
        ' in every row and each visible column keeps its index; 17 of the 27 columns remain
        ' visible.
        oPanel.Columns(1).Visible = False
        oPanel.Columns(18).Visible = False
        oPanel.Columns(19).Visible = False
        oPanel.Columns(20).Visible = False
        oPanel.Columns(21).Visible = False
        oPanel.Columns(22).Visible = False
        oPanel.Columns(23).Visible = False
        oPanel.Columns(24).Visible = False
        oPanel.Columns(25).Visible = False
        oPanel.Columns(26).Visible = False

        ' Appends 30 blank rows, so the grid shows 30 lines before any data is put into it.
        For intI As Int32 = 0 To 29
            Dim oRow As GridRow = New GridRow

            ' Adds exactly one cell per column in column order, so a row's cell at position intJ
            ' lines up with column intJ. Column 0 gets the 1-based row number (intI = 0 shows 1,
            ' intI = 29 shows 30), columns 1 and 13 start as False, and all others start as an
            ' empty string.
            For intJ As Int32 = 0 To oPanel.Columns.Count - 1
                Select Case intJ
                    Case 0
                        oRow.Cells.Add(New GridCell(intI + 1))
                    Case 1, 13 : oRow.Cells.Add(New GridCell(False))
                    Case Else : oRow.Cells.Add(New GridCell(""))
                End Select
            Next

            oPanel.Rows.Add(oRow)
        Next
    End Sub

    ''' <summary>
    ''' Builds sgc_BloodEnd with the same 27 columns, header texts, hidden columns and 30 blank rows
    ''' as BloodDaegi_ListD. The two layouts are written out separately, so a change to one is not
    ''' carried to the other.
    ''' </summary>
    Private Sub BloodEnd_ListD()
        Dim oPanel As GridPanel = Me.sgc_BloodEnd.PrimaryGrid

        oPanel.Rows.Clear()
        oPanel.Columns.Clear()

        ' Uses the same 27 single-character column names from "A" as the other 27-column grid,
        ' each starting 60 wide.
        For intI As Integer = 0 To 26
            Dim intChar As Char = ChrW(AscW("A") + intI)
            Dim oColumn As New GridColumn(intChar.ToString)

            oColumn.Width = 60
            oPanel.Columns.Add(oColumn)
        Next

        oPanel.ColumnHeader.RowHeight = 20
        oPanel.RowHeaderWidth = 30
        oPanel.DefaultRowHeight = 20

        '-- select row option
        oPanel.SelectionGranularity = SelectionGranularity.Row
        oPanel.MouseEditMode = MouseEditMode.SingleClick
        oPanel.InitialSelection = RelativeSelection.None
        oPanel.ShowRowHeaders = False

        ' Column indexes, widths and arguments match the BloodDaegi_ListD calls one for one, with
        ' columns 1 and 13 again the only ones given "2" and a letter.
        SetGrid(oPanel, 0, 30, "No", Style.Alignment.MiddleCenter, "", "", True)       '--0'
        SetGrid(oPanel, 1, 30, "YN", Style.Alignment.MiddleCenter, "2", "B", True)     '--1'
        SetGrid(oPanel, 2, 80, "처방일자", Style.Alignment.MiddleCenter, "", "", True) '--2'
        SetGrid(oPanel, 3, 60, "상태", Style.Alignment.MiddleCenter, "", "", True)     '--3'
        SetGrid(oPanel, 4, 50, "병실", Style.Alignment.MiddleCenter, "", "", True)     '--4'
        SetGrid(oPanel, 5, 60, "수진자명", Style.Alignment.MiddleCenter, "", "", True) '--5'
        SetGrid(oPanel, 6, 30, "유형", Style.Alignment.MiddleCenter, "", "", True)     '--6'
        SetGrid(oPanel, 7, 30, "성별", Style.Alignment.MiddleCenter, "", "", True)     '--7'
        SetGrid(oPanel, 8, 50, "나이", Style.Alignment.MiddleCenter, "", "", True)     '--8'
        SetGrid(oPanel, 9, 80, "생년월일", Style.Alignment.MiddleCenter, "", "", True) '--9'
        SetGrid(oPanel, 10, 40, "외입", Style.Alignment.MiddleCenter, "", "", True)    '--10'
        SetGrid(oPanel, 11, 60, "진료실", Style.Alignment.MiddleCenter, "", "", True)  '--11'
        SetGrid(oPanel, 12, 80, "일자", Style.Alignment.MiddleCenter, "", "", True)    '--12'
        SetGrid(oPanel, 13, 40, "ER", Style.Alignment.MiddleCenter, "2", "R", True)    '--13'
        SetGrid(oPanel, 14, 40, "시간", Style.Alignment.MiddleCenter, "", "", True)    '--14'
        SetGrid(oPanel, 15, 200, "참고사항", Style.Alignment.MiddleCenter, "", "", True) '--15'
        SetGrid(oPanel, 16, 40, "구분", Style.Alignment.MiddleCenter, "", "", True)    '--16'
        SetGrid(oPanel, 17, 40, "세부", Style.Alignment.MiddleCenter, "", "", True)    '--17'
        SetGrid(oPanel, 18, 40, "USER", Style.Alignment.MiddleCenter, "", "", True)    '--18'
        SetGrid(oPanel, 19, 40, "사", Style.Alignment.MiddleCenter, "", "", True)      '--19'
        SetGrid(oPanel, 20, 80, "CHART", Style.Alignment.MiddleCenter, "", "", True)      '--20'
        SetGrid(oPanel, 21, 30, "WEIBGU", Style.Alignment.MiddleCenter, "", "", True)      '--21'
        SetGrid(oPanel, 22, 30, "YUHYUNG", Style.Alignment.MiddleCenter, "", "", True)      '--22'
        SetGrid(oPanel, 23, 20, "JINCHAL", Style.Alignment.MiddleCenter, "", "", True)      '--23'
        SetGrid(oPanel, 24, 20, "BSCODE", Style.Alignment.MiddleCenter, "", "", True)      '--24'
        SetGrid(oPanel, 25, 20, "GDAUTO", Style.Alignment.MiddleCenter, "", "", True)      '--25'
        SetGrid(oPanel, 26, 20, "JRAUTO", Style.Alignment.MiddleCenter, "", "", True)      '--26'

        oPanel.Columns(0).CellStyles.Default.Background = New Style.Background(ConvertToRbg("ECF2FB"))

        ' Hides column 1 and columns 18 to 26 while keeping their cells, as in the other 27-column
        ' grid.
        oPanel.Columns(1).Visible = False
        oPanel.Columns(18).Visible = False
        oPanel.Columns(19).Visible = False
        oPanel.Columns(20).Visible = False
        oPanel.Columns(21).Visible = False
        oPanel.Columns(22).Visible = False
        oPanel.Columns(23).Visible = False
        oPanel.Columns(24).Visible = False
        oPanel.Columns(25).Visible = False
        oPanel.Columns(26).Visible = False

        For intI As Int32 = 0 To 29
            Dim oRow As GridRow = New GridRow

            ' Adds one cell per column: the 1-based row number in column 0, False in columns 1 and
            ' 13, and an empty string elsewhere.
            For intJ As Int32 = 0 To oPanel.Columns.Count - 1
                Select Case intJ
                    Case 0
                        oRow.Cells.Add(New GridCell(intI + 1))
                    Case 1, 13 : oRow.Cells.Add(New GridCell(False))
                    Case Else : oRow.Cells.Add(New GridCell(""))
                End Select
            Next

            oPanel.Rows.Add(oRow)
        Next
    End Sub

    ''' <summary>
    ''' Builds the smaller sgc_BloodList grid with 9 columns named "A" to "I", plus 30 blank
    ''' numbered rows.
    ''' </summary>
    Private Sub Blood_ListD()
        Dim oPanel As GridPanel = Me.sgc_BloodList.PrimaryGrid

        oPanel.Rows.Clear()
        oPanel.Columns.Clear()

        For intI As Integer = 0 To 8
            Dim intChar As Char = ChrW(AscW("A") + intI)
            Dim oColumn As New GridColumn(intChar.ToString)

            oColumn.Width = 60
            oPanel.Columns.Add(oColumn)
        Next

        oPanel.ColumnHeader.RowHeight = 20
        oPanel.RowHeaderWidth = 30
        oPanel.DefaultRowHeight = 20

        '-- select row option
        oPanel.SelectionGranularity = SelectionGranularity.Row
        oPanel.MouseEditMode = MouseEditMode.SingleClick
        oPanel.InitialSelection = RelativeSelection.None
        oPanel.ShowRowHeaders = False

        ' Columns 1 and 2 are the ones given "2" and "B". Column 2 is the only call in this file
        ' that passes False as the last argument, and both columns also receive Boolean cells in
        ' the row loop.
        SetGrid(oPanel, 0, 30, "No", Style.Alignment.MiddleCenter, "", "", True)      '--0'
        SetGrid(oPanel, 1, 30, "YN", Style.Alignment.MiddleCenter, "2", "B", True)     '--1'
        SetGrid(oPanel, 2, 30, "C", Style.Alignment.MiddleCenter, "2", "B", False)      '--2'
        SetGrid(oPanel, 3, 80, "SampleNO", Style.Alignment.MiddleCenter, "", "", True)      '--3'
        SetGrid(oPanel, 4, 80, "코드", Style.Alignment.MiddleCenter, "", "", True)      '--4'
        SetGrid(oPanel, 5, 150, "명칭", Style.Alignment.MiddleCenter, "", "", True)      '--5'
        SetGrid(oPanel, 6, 200, "참고사항", Style.Alignment.MiddleCenter, "", "", True)      '--6'
        SetGrid(oPanel, 7, 60, "위탁", Style.Alignment.MiddleCenter, "", "", True)      '--7'
        SetGrid(oPanel, 8, 60, "USER", Style.Alignment.MiddleCenter, "", "", True)      '--8'

        oPanel.Columns(0).CellStyles.Default.Background = New Style.Background(ConvertToRbg("ECF2FB"))
        ' Only column 1 is hidden here, leaving 8 of the 9 columns visible.
        oPanel.Columns(1).Visible = False

        For intI As Int32 = 0 To 29
            Dim oRow As GridRow = New GridRow

            For intJ As Int32 = 0 To oPanel.Columns.Count - 1
                Select Case intJ
                    Case 0 : oRow.Cells.Add(New GridCell(intI + 1))
                    ' Here columns 1 and 2 start as False, matching the two columns set up with
                    ' "2" and "B", and column 0 again holds the row number 1 to 30.
                    Case 1, 2 : oRow.Cells.Add(New GridCell(False))
                    Case Else : oRow.Cells.Add(New GridCell(""))
                End Select
            Next

            oPanel.Rows.Add(oRow)
        Next
    End Sub

    ''' <summary>
    ''' Reloads data for the tab currently shown in tab_Main, using one picked date for both ends of
    ''' the range.
    ''' </summary>
    Private Sub ListRead()
        ' Formats the picker value as yyyyMMdd, an 8-character string with the month and day
        ' zero-padded, so month 3 and day 5 give "0305" after the year.
        Dim strCurD As String = Format(ReceiptDatePicker.Value, "yyyyMMdd")

        ' Tab 0 calls listLoad and tab 1 calls BlWaitLoad, both with the leading "1" and the same
        ' date twice but with different trailing flags and numbers; any other tab index loads
        ' nothing.
        If tab_Main.SelectedTabIndex = 0 Then
            listLoad("1", strCurD, strCurD, False, False, 1)
        ElseIf tab_Main.SelectedTabIndex = 1 Then
            BlWaitLoad("1", strCurD, strCurD, True, 0)
        End If
    End Sub

End Class
