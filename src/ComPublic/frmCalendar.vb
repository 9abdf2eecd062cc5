' The calendar of the ComPublic library, in its plainest working form: the day (dt_Ymd and a month
' view) and the inpatient/outpatient choice. A change of day sets the entry screen's Schedule and
' calls Public_Main.Read_CalDB; the days on which the patient has a visit are shown in bold.
Imports pelnodexModCommon.modCommon

Namespace Global.ComPublic

    Public Class frmCalendar
        Inherits Form

        Public WithEvents dt_Ymd As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd", .Width = 110}
        Public opt_Ib As New RadioButton With {.Text = "입원", .AutoSize = True}
        Public opt_We As New RadioButton With {.Text = "외래", .AutoSize = True}
        Private WithEvents calMonth As New MonthCalendar With {.MaxSelectionCount = 1, .Font = New Font(FontFamily.GenericSansSerif, 8)}

        Public Public_Main As IPublicMain
        Public DBNAME As String = "", JITEM As String = "", JRTABLE As String = "jr"
        Public DCAuth As Boolean
        Private Hanbang As Boolean
        Private syncing As Boolean

        Public Sub New()
            Text = "달력"
            Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 28}
            top.Controls.AddRange({dt_Ymd, opt_Ib, opt_We})
            calMonth.Location = New Point(0, top.Height)
            Controls.Add(calMonth)
            Controls.Add(top)
            dt_Ymd.Value = Today
        End Sub

        Private Sub dt_Ymd_ValueChanged(sender As Object, e As EventArgs) Handles dt_Ymd.ValueChanged
            If syncing Then Exit Sub
            syncing = True
            calMonth.SetDate(dt_Ymd.Value.Date)
            syncing = False
            If Public_Main Is Nothing Then Exit Sub
            CObj(Public_Main).Schedule = dt_Ymd.Value.Date
            Public_Main.Read_CalDB()
            MarkDays()
        End Sub

        Private Sub calMonth_DateSelected(sender As Object, e As DateRangeEventArgs) Handles calMonth.DateSelected
            If Not syncing Then dt_Ymd.Value = e.Start.Date
        End Sub

        ''' <summary>Hanbang (oriental-medicine) mode reads the visits from the hanbang databases.</summary>
        Public Sub SwitchChange(tHanbang As Boolean)
            Hanbang = tHanbang
            ' The entry screen takes the mode's tables, doctors and combos (its FirstSetting leaves User_Setting to the switch).
            If Public_Main IsNot Nothing Then Public_Main.User_Setting()
            MarkDays()
        End Sub

        Public Sub calClear()
            calMonth.RemoveAllBoldedDates()
            calMonth.UpdateBoldedDates()
        End Sub

        ''' <summary>Bolds the days of the month on which the entry screen's patient has a visit (jr row).</summary>
        Private Sub MarkDays()
            calClear()
            If Public_Main Is Nothing Then Exit Sub
            Dim jr As pelnodexCalculateStructure.clsCalculateStructure.jrRecord = CObj(Public_Main).GetJr()
            If Trim(jr.Chart) = "" OrElse Trim(jr.Saup) = "" Then Exit Sub
            Dim db = If(DBNAME <> "", DBNAME, If(Hanbang, WSREC.MisDir, WSREC.JinryoDir)) & jr.Saup
            Try
                For Each r As DataRow In CmdTable("SELECT DISTINCT jr_ymd FROM `" & db & "`.`" & JRTABLE & Format(dt_Ymd.Value, "yyyyMM") & "`" &
                                                      " WHERE jr_chart = @chart AND jr_dc <> '1'", "@chart", jr.Chart).Rows
                    Dim d As Date
                    If Date.TryParseExact(Trim(r(0) & ""), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, d) Then calMonth.AddBoldedDate(d)
                Next
            Catch ex As MySql.Data.MySqlClient.MySqlException When ex.Number = 1146 ' no visits that month yet
            End Try
            calMonth.UpdateBoldedDates()
        End Sub

    End Class

End Namespace
