' This form lists one chart's records from the kc table over a date range in a 14-column grid. On
' load the date pickers default to one month back through now, and SK_GridStyle builds the
' columns, taking the ten test headers from GumSaName. The search button runs listLoad, which
' checks the user's select right, queries by the chart number on Public_Main and the date range,
' and fills one grid row per record, or numbered blank rows when nothing matches. listLoad fills
' cells by position, so it relies on the column order SK_GridStyle sets up.
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Public Class frmKichoGamsa
    ''' <summary>
    ''' Holds the ten header captions for the test columns; GumSaName fills it and SK_GridStyle
    ''' reads it.
    ''' </summary>
    Structure GumsaMyung
        Public KichoGum0 As String
        Public KichoGum1 As String
        Public KichoGum2 As String
        Public KichoGum3 As String
        Public KichoGum4 As String
        Public KichoGum5 As String
        Public KichoGum6 As String
        Public KichoGum7 As String
        Public KichoGum8 As String
        Public KichoGum9 As String
        ''' <summary>
        ''' Sets all ten captions to empty strings so that no value from an earlier fill survives;
        ''' GumSaName calls it first.
        ''' </summary>
        Public Sub Initialize()

            KichoGum0 = ""
            KichoGum1 = ""
            KichoGum2 = ""
            KichoGum3 = ""
            KichoGum4 = ""
            KichoGum5 = ""
            KichoGum6 = ""
            KichoGum7 = ""
            KichoGum8 = ""
            KichoGum9 = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Shared between GumSaName, which writes it, and SK_GridStyle, which uses it for headers 3
    ''' through 12.
    ''' </summary>
    Public Gum As GumsaMyung

    ''' <summary>
    ''' Typed as Object, so listLoad reaches mUsrR and txt_Chart late-bound, and a missing member
    ''' fails only when listLoad runs.
    ''' </summary>
    Public Public_Main As Object
    Private Sub frmKichoGamsa_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim tmpDate As Date
        '초기화면 최초 설정
        tmpDate = DateAdd("m", -1, Date.Now)
        dt_FromYmd.Value = tmpDate   '초기화 날짜
        dt_ToYmd.Value = Date.Now    '초기화 날짜

        '그리드 생성
        SK_GridStyle()

    End Sub
    Public Sub Environment_Setting()
    End Sub
    ''' <summary>
    ''' 그리드 생성
    ''' </summary>
    Private Sub SK_GridStyle()
        ' Rebuilds the grid from nothing: it clears rows and columns, then adds columns, captions
        ' and placeholder rows.
        Dim PG As GridPanel
        PG = sgc_KC.PrimaryGrid
        PG.Rows.Clear()
        PG.Columns.Clear()

        Dim mColumn As GridColumn
        Dim tmpStr As Char
        For ni As Integer = 0 To 13
            ' ni 0 gives "A" and ni 13 gives "N". The 14 columns must match the 14 SetGrid calls
            ' below and the 14 cells listLoad adds per row.
            tmpStr = ChrW(65 + ni)
            mColumn = New GridColumn(tmpStr.ToString())
            mColumn.Width = 60
            PG.Columns.Add(mColumn)
        Next


        PG.ColumnHeader.RowHeight = 20
        PG.RowHeaderWidth = 30
        PG.DefaultRowHeight = 20


        'rowheader 선택 칼럼 숨기기
        PG.ShowRowHeaders = False

        '검사명칭
        Call GumSaName()
        ' Column order: row number, date, time, ten test values, user. This must stay in step with
        ' the cell order in listLoad.
        Call SetGrid(PG, 0, 30, "No", Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 1, 80, "검사일자", Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 2, 40, "시간", Alignment.MiddleLeft, "", "", True)
        ' KichoGum0 through KichoGum9 head columns 3 to 12. So KichoGumN captions the column that
        ' listLoad fills from kc_(N+1).
        Call SetGrid(PG, 3, 80, Gum.KichoGum0, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 4, 80, Gum.KichoGum1, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 5, 80, Gum.KichoGum2, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 6, 80, Gum.KichoGum3, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 7, 80, Gum.KichoGum4, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 8, 80, Gum.KichoGum5, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 9, 80, Gum.KichoGum6, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 10, 80, Gum.KichoGum7, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 11, 80, Gum.KichoGum8, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 12, 80, Gum.KichoGum9, Alignment.MiddleLeft, "", "", True)
        Call SetGrid(PG, 13, 80, "USER", Alignment.MiddleLeft, "", "", True)


        '첫번째 칼럼 조정
        CType(PG.Columns.Item("No").CellStyles.Default, VisualStyle).Background = New Background(ConvertToRbg("ECF2FB"))

        'Grid Select Row 추가
        For row As Integer = 0 To 30
            ' Adds 31 placeholder rows (row 0 to 30) numbered 1 to 31, with every other cell
            ' empty.
            Dim mRow As New GridRow
            'Select Row 추가 및 cell 첫번째 숫자로 적용
            For cnt As Integer = 0 To PG.Columns.Count - 1
                If cnt = 0 Then
                    mRow.Cells.Add(New GridCell(row + 1))
                Else
                    mRow.Cells.Add(New GridCell(""))
                End If
            Next
            PG.Rows.Add(mRow)
        Next
    End Sub
    ''' <summary>
    ''' Each caption takes the WSREC value of the same index; an empty value falls back to its
    ''' positional letter, A for 0 through J for 9. In VB a Nothing string compares equal to "", so
    ''' Nothing also falls back.
    ''' </summary>
    Private Sub GumSaName()
        Gum.Initialize()
        If WSREC.KichoGum0 <> "" Then
            Gum.KichoGum0 = WSREC.KichoGum0
        Else
            Gum.KichoGum0 = "A"
        End If

        If WSREC.KichoGum1 <> "" Then
            Gum.KichoGum1 = WSREC.KichoGum1
        Else
            Gum.KichoGum1 = "B"
        End If

        If WSREC.KichoGum2 <> "" Then
            Gum.KichoGum2 = WSREC.KichoGum2
        Else
            Gum.KichoGum2 = "C"
        End If

        If WSREC.KichoGum3 <> "" Then
            Gum.KichoGum3 = WSREC.KichoGum3
        Else
            Gum.KichoGum3 = "D"
        End If

        If WSREC.KichoGum4 <> "" Then
            Gum.KichoGum4 = WSREC.KichoGum4
        Else
            Gum.KichoGum4 = "E"
        End If

        If WSREC.KichoGum5 <> "" Then
            Gum.KichoGum5 = WSREC.KichoGum5
        Else
            Gum.KichoGum5 = "F"
        End If

        If WSREC.KichoGum6 <> "" Then
            Gum.KichoGum6 = WSREC.KichoGum6
        Else
            Gum.KichoGum6 = "G"
        End If

        If WSREC.KichoGum7 <> "" Then
            Gum.KichoGum7 = WSREC.KichoGum7
        Else
            Gum.KichoGum7 = "H"
        End If

        If WSREC.KichoGum8 <> "" Then
            Gum.KichoGum8 = WSREC.KichoGum8
        Else
            Gum.KichoGum8 = "I"
        End If
        If WSREC.KichoGum9 <> "" Then
            Gum.KichoGum9 = WSREC.KichoGum9
        Else
            Gum.KichoGum9 = "J"
        End If
    End Sub
    ''' <summary>
    ''' Replaces the grid rows with the records found, or with blank rows when there are none. It
    ''' exits early, leaving the grid as it was, if the user lacks the select right.
    ''' </summary>
    Private Sub listLoad()
        Dim PG As GridPanel
        PG = sgc_KC.PrimaryGrid
        Dim DtTmp As New DataTable, SelectSql As String
        Dim ListDateF As String = "", ListDateT As String = "", ChartNo As String = ""

        ' Only a trimmed value of exactly "1" grants viewing; any other value shows the message
        ' and stops.
        If Trim(Public_Main.mUsrR.aSelect) <> "1" Then
            Msg(Public_Main.mUsrR.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ChartNo = Trim(Public_Main.txt_Chart.Text)
        ' yyyyMMdd strings sort in date order, so the string comparisons on kc_ymd below act as an
        ' inclusive date range.
        ListDateF = Format(dt_FromYmd.Value, "yyyyMMdd")
        ListDateT = Format(dt_ToYmd.Value, "yyyyMMdd")

        PG.Rows.Clear()

        SelectSql = ""
        SelectSql = SelectSql & vbLf & "SELECT * FROM kc "
        ' The chart number comes from user text, so it is escaped before being placed in the
        ' quoted literal.
        SelectSql = SelectSql & vbLf & "WHERE kc_chart = '" & MySqlHelper.EscapeString(ChartNo) & "' "
        SelectSql = SelectSql & vbLf & "  AND kc_ymd >='" & ListDateF & "' "
        SelectSql = SelectSql & vbLf & "  AND kc_ymd <='" & ListDateT & "' "
        ' Newest first: by date, then by time within the same date.
        SelectSql = SelectSql & vbLf & "ORDER bY kc_ymd DESC, kc_kctime DESC "

        DtTmp = My_SELECT(myCon, SelectSql, WSREC.DBDir)
        If (DtTmp.Rows.Count > 0) Then
            'changed as 2017 12 06 for clear previous row of grid
            PG.Rows.Clear()
            For i As Integer = 0 To DtTmp.Rows.Count - 1
                Dim mRow As New GridRow
                ' i + 1 numbers rows from 1 in query order, newest first.
                mRow.Cells.Add(New GridCell(i + 1))
                mRow.Cells.Add(New GridCell(Dtrim(Trim(DtTmp.Rows(i)("kc_ymd")))))
                mRow.Cells.Add(New GridCell(Ttrim(Trim(DtTmp.Rows(i)("kc_kctime")))))
                ' Appending "" turns a DBNull field into an empty string before Trim.
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_1") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_2") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_3") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_4") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_5") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_6") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_7") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_8") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_9") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_10") & "")))
                mRow.Cells.Add(New GridCell(Trim(DtTmp.Rows(i)("kc_username") & "")))
                PG.Rows.Add(mRow)
            Next
        Else
            ' With no matches the grid shows 51 numbered blank rows (0 to 50), not the 31 that
            ' SK_GridStyle creates.
            For row As Integer = 0 To 50
                Dim mRow As New GridRow
                For col As Integer = 0 To PG.Columns.Count - 1
                    If col = 0 Then
                        mRow.Cells.Add(New GridCell(row + 1))
                    Else
                        mRow.Cells.Add(New GridCell(""))
                    End If
                Next
                PG.Rows.Add(mRow)
            Next
        End If
        DtTmp = Nothing
    End Sub
    ''' <summary>
    ''' The only path shown that loads data; the grid stays as placeholders until this is clicked.
    ''' </summary>
    Private Sub btn_mSearch_Click(sender As Object, e As EventArgs) Handles btn_mSearch.Click
        Call listLoad()
    End Sub

    Private Sub btn_mPrint_Click(sender As Object, e As EventArgs) Handles btn_mPrint.Click

    End Sub

    Private Sub btn_mExit_Click(sender As Object, e As EventArgs) Handles btn_mExit.Click
        Me.Close()
    End Sub

    Private Sub CheckBoxX1_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Graph.CheckedChanged

    End Sub
End Class
