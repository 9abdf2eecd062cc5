' Loads blood-collection waiting records for a date range into the sgc_BloodEnd super grid, and
' turns a chosen grid row back into a GdKey. BlWaitLoad builds the rows by position from the
' blwait table, and SelectedGdKey later reads the same cells by column name. Because of that, the
' order of cells added in BlWaitLoad must stay aligned with the grid's column definitions.
' YuhyungMyung supplies the label text for the type column.
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup.modVarSetup
Imports pelnodexModels
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon

Imports System.Windows.Forms
Imports DevComponents.DotNetBar.SuperGrid
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports DevExpress.Utils
Imports Microsoft.VisualBasic
Imports ComPublic.ComPublic

Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub BlWaitLoad(ByVal tWeibgu As String, ByVal Fromymd As String, ByVal Toymd As String,
                           Optional ByVal bGat As Boolean = False, Optional ByVal Ing As Integer = 0)
        ' All rows are rebuilt from scratch on each call, so earlier selections and edits in the
        ' grid are discarded.
        Dim srowC As GridPanel = sgc_BloodEnd.PrimaryGrid
        Dim wDt As New DataTable
        Dim sSebu As String

        sSebu = ""

        ' Only users whose department code is "11" get a station filter. For everyone else sSebu
        ' stays empty and the IN clause further down is skipped.
        If Trim(CurrentUser.Bu) = "11" Then ' 영상
            sSebu = stationSeek(CurrentUser.SeBu)
        End If

        srowC.Rows.Clear()

        Dim Sql As String = ""
        Sql = ""
        Sql &= vbLf & "SELECT bw_ymd, bw_key, bw_gdauto, bw_suname, bw_sex, bw_nai, bw_etc1, bw_username, bw_etc3"
        Sql &= vbLf & "FROM blwait "
        Sql &= vbLf & "WHERE bw_key <> ''"
        ' Dates are inlined with backslashes doubled and single quotes doubled, which keeps the
        ' literal closed under MySQL string rules.
        Sql &= vbLf & "  AND bw_beginymd >= '" & Replace(Replace(Fromymd, "\", "\\"), "'", "''") & "' "
        Sql &= vbLf & "  AND bw_beginymd <= '" & Replace(Replace(Toymd, "\", "\\"), "'", "''") & "' "
        ' Keeps only keys whose fourth character is '1'.
        Sql &= vbLf & "  AND MID(bw_key, 4, 1) = '1' "
        If Trim(sSebu) <> "" Then Sql &= vbLf & "AND SUBSTRING(bw_etc1, 3) IN ( " & sSebu & " ) "
        Sql &= vbLf & "GROUP BY bw_ymd, bw_key, bw_gdauto, bw_suname, bw_sex, bw_nai, bw_etc1, bw_username, bw_etc3 "
        ' Newest dates come first, and within a date groups are ordered by their lowest barcode
        ' number, which is why MIN is needed alongside GROUP BY.
        Sql &= vbLf & "ORDER BY bw_ymd DESC, MIN(bw_barno) ASC "
        wDt = My_SELECT(myCon, Sql, WSREC.DBDir)

        If wDt.Rows.Count > 0 Then
            Dim wKeys As String
            Dim w_Chart As String, w_Yuhyung As String, w_Bangi As String, w_Ipwon As String, w_Jinchal As String
            Dim w_Byungsil As String, w_YakDiv As String, w_Chamgo As String
            Dim w_Jumin As String, w_Ymd As String
            Dim w_YmdC As String = ""
            Dim w_Bigo As String

            For ix = 0 To wDt.Rows.Count - 1
                Dim SskRw As New GridRow

                wKeys = Trim(wDt.Rows(ix)("bw_key") & "")
                ' bw_key is split on either NUL or comma. At least eight parts are expected, since
                ' indexes 0 to 7 are read right after.
                Dim wkey() As String = wKeys.Split(Chr(0), ","c)

                w_Chart = Trim(wkey(0)) : w_Bangi = Trim(wkey(1)) : w_Ipwon = Trim(wkey(2)) : w_Yuhyung = Trim(wkey(3))
                w_Jinchal = Trim(wkey(4)) : Trim(wkey(5)) : w_Byungsil = Trim(wkey(6)) : w_YakDiv = Trim(wkey(7))

                ' The third key part is passed to wjBirthSeek, and its result fills the 생년월일
                ' column.
                w_Ymd = w_Ipwon
                w_Bigo = ""
                w_Jumin = wjBirthSeek(w_Ymd, w_Bigo)

                w_Chamgo = "" : JinchalMyung(myCon, w_Jinchal, w_Chamgo, wDt.Rows(ix)("bw_ymd"))

                ' Cells are added strictly in column order. Inserting or removing one shifts every
                ' later column, including the hidden CHART, GDAUTO and JRAUTO values that
                ' SelectedGdKey reads by name.
                SskRw.Cells.Add(New GridCell(ix + 1))
                SskRw.Cells.Add(New GridCell(True))

                ' The first date column is shown only when it differs from the previous row.
                ' Because rows are sorted by date descending, a date appears once at the top of
                ' its block, and the later date column always repeats it.
                If w_YmdC <> wDt.Rows(ix)("bw_ymd") Then
                    SskRw.Cells.Add(New GridCell(Dtrim(wDt.Rows(ix)("bw_ymd"))))
                    w_YmdC = wDt.Rows(ix)("bw_ymd")
                Else
                    SskRw.Cells.Add(New GridCell(""))
                End If


                SskRw.Cells.Add(New GridCell(""))
                SskRw.Cells.Add(New GridCell(Bstrim(wDt.Rows(ix)("bw_etc1"), 1)))
                SskRw.Cells.Add(New GridCell(wDt.Rows(ix)("bw_suname")))
                SskRw.Cells.Add(New GridCell(YuhyungMyung(w_Yuhyung)))
                SskRw.Cells.Add(New GridCell(wDt.Rows(ix)("bw_sex")))
                SskRw.Cells.Add(New GridCell(wDt.Rows(ix)("bw_nai")))
                SskRw.Cells.Add(New GridCell(w_Jumin))
                ' A second key part of "1" shows as inpatient. Any other value, including an empty
                ' one, shows as outpatient.
                If w_Bangi = "1" Then
                    SskRw.Cells.Add(New GridCell("입원"))
                Else
                    SskRw.Cells.Add(New GridCell("외래"))
                End If
                SskRw.Cells.Add(New GridCell(w_Chamgo))
                SskRw.Cells.Add(New GridCell(Dtrim(wDt.Rows(ix)("bw_ymd"))))
                SskRw.Cells.Add(New GridCell(StrAsBol(wDt.Rows(ix)("bw_etc3"))))
                SskRw.Cells.Add(New GridCell(""))
                SskRw.Cells.Add(New GridCell(""))
                SskRw.Cells.Add(New GridCell(w_Byungsil))
                SskRw.Cells.Add(New GridCell(w_YakDiv))

                SskRw.Cells.Add(New GridCell(wDt.Rows(ix)("bw_username")))

                SskRw.Cells.Add(New GridCell(w_Chart))
                SskRw.Cells.Add(New GridCell(w_Ipwon))
                SskRw.Cells.Add(New GridCell(w_Bangi))
                SskRw.Cells.Add(New GridCell(w_Yuhyung))
                SskRw.Cells.Add(New GridCell(w_Jinchal))
                SskRw.Cells.Add(New GridCell(wDt.Rows(ix)("bw_etc1")))
                SskRw.Cells.Add(New GridCell(wDt.Rows(ix)("bw_gdauto")))
                ' The final cell is always 0 for loaded rows.
                SskRw.Cells.Add(New GridCell(0))

                srowC.Rows.Add(SskRw)
            Next
        Else
            ' With no matching records, 30 blank numbered rows are shown. Columns 1 and 13 get
            ' False because they hold boolean values in data rows (the selection mark and the
            ' bw_etc3 flag).
            For irow = 0 To 29
                Dim SskRw As New GridRow
                For icol = 0 To srowC.Columns.Count - 1
                    Select Case icol
                        Case 0 : SskRw.Cells.Add(New GridCell(irow + 1))
                        Case 1, 13 : SskRw.Cells.Add(New GridCell(False))
                        Case Else : SskRw.Cells.Add(New GridCell(""))
                    End Select
                Next
                srowC.Rows.Add(SskRw)
            Next
        End If

        wDt = Nothing
    End Sub
    ''' <summary>
    ''' Maps a two-digit type code to its display label, for example "05" gives "의급". Unknown or
    ''' empty codes return an empty string.
    ''' </summary>
    Private Function YuhyungMyung(ByVal Yuhyung As String) As String
        YuhyungMyung = ""

        Select Case Yuhyung
            Case "04" : YuhyungMyung = "보험"
            Case "05" : YuhyungMyung = "의급"
            Case "06" : YuhyungMyung = "일반"
            Case "07" : YuhyungMyung = "자보"
            Case "08" : YuhyungMyung = "산재"
            Case "09" : YuhyungMyung = "100%"
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Rebuilds SKey from the named cells of one grid row after clearing it first, so no values
    ''' carry over from a previous selection.
    ''' </summary>
    Private Sub SelectedGdKey(ByVal Row As GridRow, ByRef SKey As GdKey)

        GKeyClear(SKey)

        SKey.Chart = Trim(Row.Cells("CHART").Value)
        SKey.Yuhyung = Trim(Row.Cells("YUHYUNG").Value)
        SKey.Suname = Trim(Row.Cells("수진자명").Value)
        SKey.Sex = Trim(Row.Cells("성별").Value)
        SKey.Nai = Trim(Row.Cells("나이").Value)
        SKey.birthDay = Mtrim(Trim(Row.Cells("생년월일").Value))

        ' Any 외입 text other than "입원" becomes "2". The room code is copied only for inpatients, so
        ' outpatients keep the cleared value.
        If Trim(Row.Cells("외입").Value) = "입원" Then SKey.Weibgu = "1" Else SKey.Weibgu = "2"
        If Trim(SKey.Weibgu) = "1" Then
            SKey.Byungsil = Trim(Row.Cells("BSCODE").Value)
        End If
        SKey.Jinchal = Trim(Row.Cells("JINCHAL").Value)
        SKey.Saup = Trim(Row.Cells("사").Value)

        SKey.Chamgo = Trim(Row.Cells("참고사항").Value)
        SKey.Gubun = Trim(Row.Cells("구분").Value)
        SKey.SebuGubun = Trim(Row.Cells("세부").Value)
        SKey.Ymd = Mtrim(Trim(Row.Cells("일자").Value))
        SKey.ErChk = BolAsStr(Trim(Row.Cells("ER").Value))

        ' Non-numeric or empty GDAUTO and JRAUTO cells become 0 instead of raising a conversion
        ' error.
        If IsNumeric(Row.Cells("GDAUTO").Value) Then SKey.gdAuto = Row.Cells("GDAUTO").Value Else SKey.gdAuto = 0
        If IsNumeric(Row.Cells("JRAUTO").Value) Then SKey.jrAuto = Row.Cells("JRAUTO").Value Else SKey.jrAuto = 0

        ' Jumin is looked up again from the chart number rather than taken from the grid.
        SKey.Jumin = wjJuminSeek(SKey.Chart, "")

    End Sub

End Class
