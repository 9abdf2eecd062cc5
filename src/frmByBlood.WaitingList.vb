' Fills the blood-draw waiting grid `sgc_BloodDaegi` from the gd03 table for a date range. It
' builds one SQL SELECT whose filters depend on the caller's flags, the current user's station and
' two setup values, then runs it through My_SELECT. Each result row becomes a grid row whose cells
' are added in a fixed order that must match the grid's column order. Row colours and a status
' text come from the record's flags. When nothing matches, 30 numbered blank rows are shown
' instead.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window

Imports pelnodexVarSetup
Imports pelnodexCalculateStructure
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Imports dradeLor.modDataSeek

Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fromymd and Ymd bound gd_ymd inclusively. tWeibgu "3" means both inpatient and outpatient,
    ''' and any other value is matched exactly against gd_weibgu. InspProcess and BloodGather pick
    ''' which status filter applies; InspProcess wins when both are set.
    ''' </summary>
    Private Sub listLoad(ByVal tWeibgu As String, ByVal Fromymd As String, ByVal Ymd As String, Optional InspProcess As Boolean = False, Optional UnProcess As Boolean = False, Optional BloodGather As Integer = 0)
        Dim Columns As DevComponents.DotNetBar.SuperGrid.GridPanel = Me.sgc_BloodDaegi.PrimaryGrid
        Dim mRows As DevComponents.DotNetBar.SuperGrid.GridRow
        Dim Mydt As New DataTable '' 데이터 

        Dim sSql As String = "" '' 미수납 인지를 판단하여 
        Dim sAPPqr As String = ""
        Dim sBunho As String = ""
        Dim stBun As String = ""
        Dim pXdate As String = ""

        ' The three text inputs are escaped once here, because they are spliced into the SQL
        ' string below. A Nothing input becomes an empty string first.
        Dim sYmd As String = MySqlHelper.EscapeString(If(Ymd, ""))
        Dim sFromymd As String = MySqlHelper.EscapeString(If(Fromymd, ""))
        Dim sWeibgu As String = MySqlHelper.EscapeString(If(tWeibgu, ""))

        ' Only users whose Bu is "11" get a station filter. For everyone else sAPPqr stays empty,
        ' so the IN clause further down is never added.
        If Trim(CurrentUser.Bu) = "11" Then
            sBunho = Mid(CurrentUser.SeBu, 2, 1)
            sAPPqr = stationSeek(CurrentUser.SeBu)
        End If

        ' Clearing first means repeated calls replace the list instead of appending to it.
        Me.sgc_BloodDaegi.PrimaryGrid.Rows.Clear()
        sSql = ""

        pXdate = ""

        sSql = sSql & vbLf & "SELECT gd_auto, gd_jrauto, gd_saup, gd_chart, gd_suname, gd_suname, gd_sex, gd_nai, gd_birthday, gd_bscode, gd_yuhyung, gd_weibgu, gd_jinchal, gd_time"
        sSql = sSql & vbLf & "     , gd_chamgo, gd_chk, gd_ymd, gd_gubun, gd_sebugubun, gd_username, gd_erchk, gd_spchk, gd_snchk, gd_techk"
        sSql = sSql & vbLf & "     , (CASE WHEN gd_weibgu = '1' then '입원' else '외래' end) as weibgu"
        ' Only codes 04 to 09 get a label. Any other gd_yuhyung has no ELSE branch, so yuhyung
        ' comes back NULL.
        sSql = sSql & vbLf & "     , (CASE WHEN gd_yuhyung = '04' then '보험'"
        sSql = sSql & vbLf & "             WHEN gd_yuhyung = '05' then '의급'"
        sSql = sSql & vbLf & "             WHEN gd_yuhyung = '06' then '일반'"
        sSql = sSql & vbLf & "             WHEN gd_yuhyung = '07' then '자보'"
        sSql = sSql & vbLf & "             WHEN gd_yuhyung = '08' then '산재'"
        sSql = sSql & vbLf & "             WHEN gd_yuhyung = '09' then '100%'end) as yuhyung"
        sSql = sSql & vbLf & "     , IFNULL(doctor_myung, '') AS doctor_myung "
        sSql = sSql & vbLf & "FROM gd03 "
        ' Joins the doctor who is active on the end date. That is one with no stop date who
        ' started on or before sYmd, or one with a stop date on or after sYmd who started on or
        ' before it. If no doctor matches, the IFNULL above yields an empty name.
        sSql = sSql & vbLf & "     LEFT OUTER JOIN doctor dd on gd_jinchal = doctor_code AND (( doctor_jungji = '' AND doctor_ymd <= '" & sYmd & "' ) "
        sSql = sSql & vbLf & "                                                             OR ( doctor_jungji <> '' AND doctor_ymd <= '" & sYmd & "' AND doctor_jungji >= '" & sYmd & "' ))"
        sSql = sSql & vbLf & "WHERE gd_chart <> ''"
        sSql = sSql & vbLf & "  AND gd_gubun = '03' "
        sSql = sSql & vbLf & "  AND gd_ymd >= '" & sFromymd & "' "
        sSql = sSql & vbLf & "  AND gd_ymd <= '" & sYmd & "' "

        ' With InspProcess, okchk must be 1 or 2. With BloodGather, only jupchk 2 is excluded.
        ' Otherwise okchk must be 0 or 1 and jupchk 1 or 2.
        If InspProcess = True Then
            sSql = sSql & vbLf & "  AND ( gd_okchk = '1' OR gd_okchk = '2' ) "
        ElseIf BloodGather <> 0 Then
            sSql = sSql & vbLf & "  AND gd_jupchk <> '2' "
        Else
            sSql = sSql & vbLf & "  AND ( gd_okchk = '0' OR gd_okchk = '1' )  "
            sSql = sSql & vbLf & "  AND ( gd_jupchk = '1' OR gd_jupchk = '2' )  "

        End If

        If Trim(tWeibgu) <> "3" Then
            '' 외래 입원 일 경우 
            sSql = sSql & vbLf & "  AND gd_weibgu = '" & sWeibgu & "' "
        End If

        ' This runs only when Setup206 is "Y" in any case and Setup177 is "P". It then drops
        ' inpatient rows whose gd_etc1 is "0".
        If UCase(WSREC.Setup206) = "Y" And Trim(WSREC.Setup177) = "P" Then
            sSql = sSql & vbLf & "  AND NOT ( gd_weibgu = '1' AND gd_etc1 = '0' ) "
        End If

        ' sAPPqr is used as the IN list itself, matched against the first three characters of
        ' gd_bscode.
        If Trim(sAPPqr) <> "" Then
            sSql = sSql & vbLf & "AND SUBSTRING(gd_bscode,1, 3) IN ( " & sAPPqr & " ) "
        End If

        sSql = sSql & vbLf & "  AND gd_dc <> '1' "

        ' InspProcess lists by chart number. Otherwise rows sort newest date first, then by gd_chk
        ' descending, then by time. The date grouping in the loop relies on rows with the same
        ' date being next to each other.
        If InspProcess = True Then
            sSql = sSql & vbLf & "ORDER BY gd_chart ASC "
        Else
            sSql = sSql & vbLf & "ORDER BY gd_ymd DESC, gd_chk DESC, gd_time ASC "
        End If

        Mydt = My_SELECT(myCon, sSql, WSREC.DBDir)

        If Mydt.Rows.Count > 0 Then

            For i As Integer = 0 To Mydt.Rows.Count - 1
                mRows = New DevComponents.DotNetBar.SuperGrid.GridRow()

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(i + 1)) '1
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(True)) '' 2

                ' stBun holds the last date shown, so the date appears only on the first row of
                ' each run. Take three rows where the first two share a date and the third has an
                ' older one: the date is shown on rows 1 and 3, and row 2 gets "".
                If stBun <> Mydt.Rows(i)("gd_ymd") Then
                    mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Dtrim(Mydt.Rows(i)("gd_ymd")))) '' 3
                    stBun = Mydt.Rows(i)("gd_ymd")
                Else
                    mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell("")) '' 3
                End If

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(""))    '' 4

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(modByEntry.Bstrim(Mydt.Rows(i)("gd_bscode"), 1)))  '5
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_suname"))) '6
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("yuhyung"))) '' 7

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_sex"))) '8
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_nai"))) '' 9
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_birthday"))) '' 10

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("weibgu"))) '' 11

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("doctor_myung"))) '' 12

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Dtrim(Mydt.Rows(i)("gd_ymd")))) '' 13
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(StrAsBol(Mydt.Rows(i)("gd_erchk")))) '' 14


                If Mydt.Rows(i)("gd_time") <> "" Then
                    ' gd_time is a digit string turned into time text. For example, "93015"
                    ' becomes 93015 and formats as "09:30:15". An empty value is left blank rather
                    ' than passed to CInt.
                    mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Format(CInt(Mydt.Rows(i)("gd_time")), "00:00:00"))) '' 15
                Else
                    mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell("")) '' 15
                End If

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_chamgo")))

                '' 주사 구분 
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_gubun"))) '' 17

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_sebugubun"))) '' 18

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_username"))) '' 19

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_saup"))) '' 20
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_chart"))) '' 21
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_weibgu"))) '' 22
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_yuhyung"))) '' 23
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_jinchal"))) '' 24
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_bscode"))) '' 25

                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_auto"))) '' 26
                mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(Mydt.Rows(i)("gd_jrauto"))) '' 27

                ' The row is added to the panel before its styling. The named cell lookup "상태"
                ' below is done after this, once the row sits in the panel that holds the columns.
                Columns.Rows.Add(mRows)

                ' Inpatient rows are tinted by flag. gd_spchk is checked second, so when both
                ' flags are "1" its colour replaces the gd_techk colour.
                If Trim(Mydt.Rows(i)("gd_weibgu")) = "1" Then
                    If Trim(Mydt.Rows(i)("gd_techk")) = "1" Then
                        mRows.CellStyles.Default.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background(ConvertToRbg("FFC0C0"))
                    End If

                    If Trim(Mydt.Rows(i)("gd_spchk")) = "1" Then
                        mRows.CellStyles.Default.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background(ConvertToRbg("FF80FF"))
                    End If
                Else

                    ' Outpatient rows get a status text. gd_chk "9" shows "채혈완료" in colour.
                    ' Otherwise gd_snchk "1" shows "※ 수납처리완료", and any other value shows "미수납...".
                    If Trim(Mydt.Rows(i)("gd_chk")) = "9" Then
                        mRows.Cells("상태").Value = "채혈완료"
                        mRows.Cells("상태").CellStyles.Default.TextColor = ConvertToRbg("FF80FF")
                    Else
                        If Trim(Mydt.Rows(i)("gd_snchk")) = "1" Then
                            mRows.Cells("상태").Value = "※ 수납처리완료"
                        Else
                            mRows.Cells("상태").Value = "미수납..."
                        End If
                    End If

                    If Trim(Mydt.Rows(i)("gd_spchk")) = "1" Then
                        mRows.CellStyles.Default.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background(ConvertToRbg("FF80FF"))
                    End If

                End If
            Next

        Else
            ' The placeholder rows follow the grid's column count, not the data layout. Column 0
            ' gets the row number, columns 1 and 13 get False to match the boolean cells that real
            ' rows carry at those positions, and every other column gets an empty string.
            For i As Integer = 0 To 29
                mRows = New DevComponents.DotNetBar.SuperGrid.GridRow()

                For j As Integer = 0 To Columns.Columns.Count - 1
                    If j = 0 Then
                        mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(i + 1)) '1
                    ElseIf j = 1 OrElse j = 13 Then
                        mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(False))
                    Else
                        mRows.Cells.Add(New DevComponents.DotNetBar.SuperGrid.GridCell(""))
                    End If
                Next

                Columns.Rows.Add(mRows)
            Next
        End If

        Mydt = Nothing

    End Sub
End Class
