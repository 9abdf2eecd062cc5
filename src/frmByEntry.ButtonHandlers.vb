' These are the button, lookup and settings handlers of the frmByEntry form, and they all share
' the form's Claim, Schedule, AdmissionRecord and AccidentRecord state. The lookup helpers build
' MySQL text from that state and fill the doctor and gyobu combos, the gigan box and the previous
' or next visit dates. The save, re-save, delete, print and cancel buttons check the selected main
' tab's text. On the "처방내역" tab they work on the claim through SaveRtn or mDelete, then reset the
' screen with Clear_IB, Clear_Sub and Clear_Data and refresh JinryoMainForm. On the other tabs
' they forward to the child forms' mSave, mDelete or mPrint. The IByEntry getters expose the
' shared state, My.MySettings stores layout and option choices, and the memo handlers format
' whichever rich text box rtfText points at.
Imports ComPublic
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.ColumnHeaderRenderer
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.SheetSkin
Imports FarPoint.Win.Spread.UnitTypes
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IPublicMain, IPublicMainBy, IByEntry

    ''' <summary>
    ''' Returns the latest jr_ymd before Ymd for the claim's saup, chart and yuhyung, or "" when
    ''' none is found. It reads one monthly table at a time, newest month first, from Ymd's month
    ''' back to nMonth months earlier. Example: Ymd "20240315" with nMonth 2 gives a lower bound of
    ''' "202401", so jr202403, jr202402 and jr202401 are tried in that order. The first month with a
    ''' row ends the search, and that row is already the overall latest.
    ''' </summary>
    Public Function lastChojaeYmdSeek(ByVal Ymd As String, ByVal nMonth As Integer, Optional entryInput As Boolean = False) As String

        Dim rsLast As New DataTable
        Dim SQL As String
        Dim sLastMonth As String = ""
        Dim sMonth As String = ""
        Dim sLastYmd As String = ""
        Dim nYY As Integer
        Dim nMM As Integer

        Dim sTabl As String
        ' The lower bound month, as yyyyMM. Comparing it with sMonth as strings works because both
        ' are six-digit values with a fixed width.
        sLastMonth = Format(DateAdd("m", -nMonth, Dtrim(Ymd)), "yyyyMM")

        sLastYmd = ""

        sMonth = Mid(Ymd, 1, 6)

        ' The loop ends on the first hit, or once the month steps below the bound.
        While (Trim(sMonth) >= Trim(sLastMonth))

            nYY = Mid(sMonth, 1, 4)
            nMM = Mid(sMonth, 5, 2)

            sTabl = "jr" & sMonth
            ' When entryInput is set and WSREC.Setup4 is "Y", the month's cjr table is read
            ' instead of the jr table.
            If entryInput = True Then
                If UCase(WSREC.Setup4) = "Y" Then
                    sTabl = "cjr" & sMonth
                End If
            End If

            ' A month with no table is skipped, but the loop still steps back a month.
            If TableManagement.Instance.Exists(DBNAME & Claim.Saup, sTabl) Then
                SQL = ""
                SQL = SQL & vbLf & "SELECT * FROM " & sTabl & " "
                SQL = SQL & vbLf & "WHERE jr_saup = '" & MySqlHelper.EscapeString(Claim.Saup & "") & "' "
                SQL = SQL & vbLf & "  AND jr_chart = '" & MySqlHelper.EscapeString(Claim.Chart & "") & "' "
                SQL = SQL & vbLf & "  AND jr_yuhyung = '" & MySqlHelper.EscapeString(Claim.Yuhyung & "") & "' "
                ' The comparison is strict, so records dated on Ymd itself are never returned.
                ' Plain string comparison is correct here for yyyyMMdd values.
                SQL = SQL & vbLf & "  AND jr_ymd < '" & MySqlHelper.EscapeString(Ymd & "") & "' "
                ' When the saup's kSetup10 is "M", rows must also match the claim's kwamok.
                If UCase(Trim(WKSREC(Claim.Saup).kSetup10)) = "M" Then SQL = SQL & vbLf & "  AND jr_kwamok = '" & MySqlHelper.EscapeString(Claim.Kwamok & "") & "' "
                ' Rows with these four chojae codes, and rows with jr_dc '1', never count as a
                ' last visit.
                SQL = SQL & vbLf & "  AND NOT ( jr_chojae = '8' OR jr_chojae = 'E' OR jr_chojae = 'H' OR jr_chojae = 'I' ) "
                SQL = SQL & vbLf & "  AND jr_dc <> '1' "
                ' With descending dates, row 0 is the newest record in the month being read.
                SQL = SQL & vbLf & "ORDER BY jr_ymd DESC "
                rsLast = My_SELECT(myCon, SQL, DBNAME & Claim.Saup)

                If rsLast.Rows.Count = 0 Then
                    rsLast = Nothing
                Else
                    sLastYmd = Trim(rsLast.Rows(0).Item("jr_ymd") & "")
                    rsLast = Nothing
                    Exit While
                End If

            End If
            ' Steps back one month and wraps the year. For example, 202401 becomes 202312, which
            ' is then formatted back to a six-digit month.
            nMM = nMM - 1
            If nMM < 1 Then
                nYY = nYY - 1
                nMM = 12
            End If

            sMonth = Format(nYY, "0000") & Format(nMM, "00")

        End While

        Return sLastYmd

    End Function

    ''' <summary>
    ''' Fills com_Jinchal with the doctors who are active on the Schedule day, one entry per
    ''' doctor_code, and keeps the previous selection when that doctor is still listed.
    ''' </summary>
    Public Sub JinchalLoad(Optional ByVal JJINCHAL As String = "")

        Dim rs As DataTable
        Dim SQL As String
        Dim rYmd As String = Format(Schedule, "yyyyMMdd")
        ' The current selection is captured before the combo is rebound, so it can be restored
        ' afterwards.
        Dim cUTurn As String = Trim(com_Jinchal.SelectedValue)

        com_Jinchal.SelectedValue = cUTurn

        SQL = ""
        SQL = SQL & vbLf & "SELECT DISTINCT doctor_code, doctor_myung"
        SQL = SQL & vbLf & "FROM doctor "
        ' A doctor counts as active when doctor_ymd is on or before the day and doctor_jungji is
        ' either empty or on or after the day.
        SQL = SQL & vbLf & "WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & rYmd & "' ) "
        SQL = SQL & vbLf & "    OR ( doctor_jungji <> '' AND doctor_ymd <= '" & rYmd & "' AND doctor_jungji >= '" & rYmd & "' )) "

        ' The list is narrowed to JJINCHAL only when all of these hold: the user's Bu is not "99",
        ' the user's name is set, JJINCHAL is given and WSREC.Local is "M". In every other case
        ' all active doctors are listed.
        If CurrentUser.Bu <> "99" Then
            If Trim(CurrentUser.Name) = "" Or Trim(JJINCHAL) = "" Or Trim(WSREC.Local) <> "M" Then
            Else
                SQL = SQL & vbLf & "  AND doctor_code = '" & MySqlHelper.EscapeString(JJINCHAL & "") & "' "
            End If
        End If


        ' HANBANG picks the kwamok range: below '80' when it is off, '80' and above when it is on.
        ' Both are string comparisons.
        If HANBANG = False Then
            SQL = SQL & vbLf & "  AND doctor_kwamok < '80' "
        Else
            SQL = SQL & vbLf & "  AND doctor_kwamok >= '80' "
        End If

        ' Sorting by code and then by doctor_ymd descending puts each code's latest row first, and
        ' the dictionary keeps that row's name.
        SQL = SQL & vbLf & "ORDER BY doctor_code ASC, doctor_ymd DESC "

        rs = My_SELECT(myCon, SQL, WSREC.DBDir)

        If rs.Rows.Count > 0 Then
            ' Dictionary to store the unique codes and names
            Dim uniqueDoctors As Dictionary(Of String, String) = New Dictionary(Of String, String)()

            ' Populate the Dictionary with unique doctor codes and names
            For Each row As DataRow In rs.Rows
                Dim doctorCode As String = Trim(row("doctor_code") & "")
                Dim doctorName As String = Trim(row("doctor_myung") & "")
                ' Add only if the code doesn't already exist in the Dictionary
                If Not uniqueDoctors.Keys.Contains(doctorCode) Then
                    ' The dictionary key is the code, which becomes the combo value. The display
                    ' text is "code name".
                    uniqueDoctors.Add(doctorCode, doctorCode & " " & doctorName)
                End If
            Next

            ' Set the DataSource of DropDownList to the Dictionary
            com_Jinchal.DataSource = New BindingSource(uniqueDoctors, Nothing)
            com_Jinchal.DisplayMember = "Value"
            com_Jinchal.ValueMember = "Key"

            ' Set default value if needed, then keep the previous doctor when still listed
            com_Jinchal.SelectedIndex = 0
            ' Index 0 is selected first so that something is always selected, and the earlier
            ' doctor then replaces it if the code is still in the list.
            If uniqueDoctors.ContainsKey(cUTurn) Then com_Jinchal.SelectedValue = cUTurn
        End If

        rs = Nothing
        ' With zero or one doctor there is nothing to choose, so the combo is disabled.
        If com_Jinchal.Items.Count < 2 Then com_Jinchal.Enabled = False

    End Sub

    ''' <summary>
    ''' Loads the day's gyobu entries from the claim month's kb table into com_Gyobu, each as
    ''' "gyobu:chongto", and sets txt_Gigan. With no rows, a single entry is made from maxGyobu and
    ''' a chongto of 0. For example, maxGyobu 3 gives "3:0", and the gigan comes from WSREC.Gigan.
    ''' </summary>
    Public Sub GyobuQuery(maxGyobu As Integer)

        Dim rs As New DataTable

        Dim SQL As String
        Dim nGyobu As String = ""
        Dim sChongto As String = ""
        Dim sTabl As String = ""

        sChongto = 0
        ' The table name is "kb" followed by the yyyyMM part of Claim.Ymd.
        sTabl = "kb" & Mid(Claim.Ymd, 1, 6)

        SQL = ""
        SQL = SQL & vbLf & "SELECT kb_gyobu, kb_gigan, kb_chongto"
        SQL = SQL & vbLf & "FROM " & sTabl & " "
        SQL = SQL & vbLf & "WHERE kb_saup = '" & MySqlHelper.EscapeString(Claim.Saup & "") & "' "
        SQL = SQL & vbLf & "  AND kb_chart = '" & MySqlHelper.EscapeString(Claim.Chart & "") & "' "
        ' When kSetup10 is "M" or kSetup28 is "Y", the rows must also match the claim's doctor.
        If UCase(Trim(WKSREC(Claim.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Claim.Saup).kSetup28)) = "Y" Then

            SQL = SQL & vbLf & "  AND kb_jinchal = '" & MySqlHelper.EscapeString(Claim.Jinchal & "") & "' "
        End If
        SQL = SQL & vbLf & "  AND kb_ymd = '" & MySqlHelper.EscapeString(Claim.Ymd & "") & "' "
        SQL = SQL & vbLf & "ORDER BY kb_gyobu ASC "

        rs = My_SELECT(myCon, SQL, DBNAME & Claim.Saup)

        If rs.Rows.Count = 0 Then
            txt_Gigan.Text = myVal(WSREC.Gigan)

            nGyobu = maxGyobu
            com_Gyobu.Items.Clear()
            com_Gyobu.Items.Add(nGyobu & ":" & sChongto)
            com_Gyobu.Text = nGyobu & ":" & sChongto
        Else
            ' The gigan is taken from the first row only. A null or zero value falls back to the
            ' WSREC default.
            If IsDBNull(rs.Rows(0).Item("kb_gigan")) Then
                txt_Gigan.Text = myVal(WSREC.Gigan)
            ElseIf rs.Rows(0).Item("kb_gigan") = 0 Then
                txt_Gigan.Text = myVal(WSREC.Gigan)
            Else
                txt_Gigan.Text = myVal(CStr(rs.Rows(0).Item("kb_gigan")))
            End If

            com_Gyobu.Items.Clear()
            For cKB As Integer = 0 To rs.Rows.Count - 1

                If IsDBNull(rs.Rows(cKB).Item("kb_gyobu")) = False Then
                    ' Rows whose gyobu is null or not positive are skipped. If every row is
                    ' skipped, the combo stays empty and nothing is selected.
                    If rs.Rows(cKB).Item("kb_gyobu") > 0 Then
                        nGyobu = rs.Rows(cKB).Item("kb_gyobu")
                        sChongto = rs.Rows(cKB).Item("kb_chongto")

                        com_Gyobu.Items.Add(nGyobu & ":" & sChongto)
                    End If
                End If

            Next cKB

            If com_Gyobu.Items.Count > 0 Then
                com_Gyobu.SelectedIndex = 0
            End If
        End If
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Returns the day after Ymd as yyyyMMdd and moves frmCalendar to that day. For example,
    ''' "20240131" returns "20240201". If Ymd does not parse as a date, or the user declines the
    ''' discharge warning, the trimmed Ymd is returned and the calendar is left unchanged.
    ''' </summary>
    Public Function nextYmdSeek(ByVal Ymd As String) As String
        Dim sNextYmd As String = ""
        If IsDate(Dtrim(Ymd)) = False Then
            nextYmdSeek = Trim(Ymd)
            Exit Function
        End If

        sNextYmd = Format(DateAdd("d", 1, Dtrim(Ymd)), "yyyyMMdd")
        ' The warning appears when AdmissionRecord.Gubun is "2" and its Teymd is set and earlier
        ' than the next day. For example, a Teymd of "20240131" against a next day of "20240201"
        ' asks whether to continue.
        If Trim(AdmissionRecord.Teymd) <> "" And Trim(AdmissionRecord.Gubun) = "2" _
            And Trim(AdmissionRecord.Teymd) < Trim(sNextYmd) Then
            If Msg("차트번호 " & Claim.Chart & "번 " & AccidentRecord.Suname & _
                "님의 퇴원일자는 " & Format(Val(AdmissionRecord.Teymd), "0000년 00월 00일") & _
                   " 입니다.!!! " & vbCrLf & "그래도 계속 입력하시겠습니까?", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

                nextYmdSeek = Trim(Ymd)
                Exit Function
            End If
        End If

        ' The calendar is moved only on the paths that return the new day.
        frmCalendar.dt_Ymd.Value = CDate(Dtrim(sNextYmd))
        nextYmdSeek = Trim(sNextYmd)
        Exit Function

    End Function

    ''' <summary>
    ''' Resets all three screen areas, then loads the patient from jdR. Today is taken from
    ''' Schedule, and the admission dates and auto flags are passed through to mSearch.
    ''' </summary>
    Public Sub Read_IB(ByVal jdR As JdIbRecord) Implements IByEntry.Read_IB
        '*jd_ib
        Dim sToDay As String

        sToDay = Format(Schedule, "yyyyMMdd")

        Clear_IB()
        Clear_Sub()
        Clear_Data()

        txt_Chart.Text = jdR.Chart
        txt_SexAge.Text = jdR.Sex & "/" & jdR.Nai
        InsuranceTypeCombo.SelectedValue = jdR.Yuhyung

        mSearch(jdR.Chart, jdR.Yuhyung, jdR.Jinchal, sToDay, jdR.Ibymd, jdR.Teymd,
                jdR.itAuto, jdR.ichAuto, jdR.ddTextReset)

    End Sub
    ''' <summary>
    ''' Works the same way as Read_IB, but loads through Ac_mSearch and then switches the
    ''' prescription form to its "Acting" sheet.
    ''' </summary>
    Public Sub Read_Acting(ByVal jdR As JdIbRecord) Implements IByEntry.Read_Acting
        '*jd_ib
        Dim sToDay As String
        sToDay = Format(Schedule, "yyyyMMdd")

        Clear_IB()
        Clear_Sub()
        Clear_Data()

        txt_Chart.Text = jdR.Chart
        txt_SexAge.Text = jdR.Sex & "/" & jdR.Nai
        InsuranceTypeCombo.SelectedValue = jdR.Yuhyung

        Ac_mSearch(jdR.Chart, jdR.Yuhyung, jdR.Jinchal, sToDay, jdR.Ibymd, jdR.Teymd, jdR.itAuto, jdR.ichAuto)

        frmPrescription.ActiveSheetName("Acting")

    End Sub

    ''' <summary>
    ''' Reloads the current chart for the Schedule day. It skips Clear_IB, so the header fields stay
    ''' on screen. It then puts focus on the prescription grid.
    ''' </summary>
    Public Sub Read_CalDB() Implements IByEntry.Read_CalDB

        ' The chart and insurance type are read from the controls before the clears run, and
        ' mSearch uses those values.
        Dim sChart As String = txt_Chart.Text
        Dim sYuhyung As String = InsuranceTypeCombo.SelectedValue
        Dim cJinchal As String = com_Jinchal.SelectedValue
        Dim sToDay As String = Format(Schedule, "yyyyMMdd")
        Dim sChojae As String = com_Chojae.SelectedValue
        Dim sTdbTime As String = Replace(Replace(txt_tdbTime.Text, ":", ""), " ", "")
        Dim sYewe As String = txt_Yewe.Text
        Dim sExamIndex As String = com_ExamIndex.SelectedValue

        Clear_Sub()
        Clear_Data()
        mSearch(sChart, sYuhyung, com_Jinchal.SelectedValue, Format(Schedule, "yyyyMMdd"), "", "", 0, 0)
        frmPrescription.sprCb.Focus()
        frmPrescription.LastFocus()
        Exit Sub

    End Sub
    Public Sub Read_JinryoGaesan() Implements IByEntry.Read_JinryoGaesan

    End Sub

    ''' <summary>
    ''' Works only while the main tab is "간호기록". It turns ddR into a nurse string through TextUtils
    ''' and passes it to Read_Nurse with option "1". The return value tells the caller whether that
    ''' happened.
    ''' </summary>
    Public Function Read_HistoryToNurse(ddR As ddRecord) As Boolean Implements IByEntry.Read_HistoryToNurse

        Dim stext As String = sTab_Main.SelectedTab.Text

        If stext = "간호기록" Then
            Dim sInput As String = TextUtils.GetNurseStringByDdR(ddR)

            Dim sOption As String = "1"


            Read_Nurse(sOption, sInput)

            Return True
        End If

        Return False

    End Function

    Public Sub clientButtonEvent(ByVal parentButtonIndex As Integer) Implements IPublicMainBy.clientButtonEvent

    End Sub

    ''' <summary>
    ''' The getters and properties below hand the form's shared records and flags to IByEntry
    ''' callers. GetYmd uses the same yyyyMMdd form of Schedule as the other handlers.
    ''' </summary>
    Public Function GetJr() As jrRecord Implements IByEntry.GetJr
        Return Claim
    End Function
    Public Function GetYmd() As String Implements IByEntry.GetYmd
        Return Format(Schedule, "yyyyMMdd")
    End Function
    Public Function GetEMRSignAuto() As String Implements IByEntry.GetEMRSignAuto
        Return EMRSignAuto
    End Function
    Public Function GetWeibgu() As String Implements IByEntry.GetWeibgu
        Return Claim.Weibgu
    End Function
    Public Function GetUsrR() As pelnodexVarSetup.clsVarSetup.userRecord Implements IByEntry.GetUsrR
        Return CurrentUser
    End Function
    Public Function GetWj() As wjtRecord Implements IByEntry.GetWj
        Return AccidentRecord
    End Function
    Public Function GetIt() As ittRecord Implements IByEntry.GetIt
        Return AdmissionRecord
    End Function
    Public Function GetHanbang() As Boolean Implements IByEntry.GetHanbang
        Return HANBANG
    End Function
    Public Function GetJINSU() As Boolean Implements IByEntry.GetJINSU
        Return JINSU
    End Function
    Public Function GetEMRSign() As Integer Implements IByEntry.GetEMRSign
        Return EMRSIGN
    End Function
    Public Function GetEMRSignFile() As String Implements IByEntry.GetEMRSignFile
        Return EMRSignFile
    End Function
    Public Function GetEMRDocSignAuto() As String Implements IByEntry.GetEMRDocSignAuto
        Return EMRDocSignAuto
    End Function
    Public ReadOnly Property JinchalX As String Implements IByEntry.JinchalX
        Get
            Return PJINCHAL
        End Get
    End Property
    Public ReadOnly Property WjX As wjtRecord Implements IByEntry.WjX
        Get
            Return AccidentRecord
        End Get
    End Property

    Private Sub btn_mSave_Click(sender As Object, e As EventArgs) Handles btn_mSave.Click
        saveButtonClicked()
    End Sub

    ''' <summary>
    ''' Dispatches save on the main tab's text. On "처방내역" an empty chart exits before anything else
    ''' runs. Otherwise JinryoMainForm.mSearch runs whether or not the user confirmed the save.
    ''' </summary>
    Private Sub saveButtonClicked()
        If sTab_Main.SelectedTab.Text = "처방내역" Then
            If Trim(Claim.Chart) = "" Then Exit Sub
            If Msg(AccidentRecord.Suname & "님의 진료 자료를 저장하시겠습니까?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                saveClicked()

            End If

            ' The main list is refreshed after every prescription-tab save attempt, including one
            ' the user declined.
            JinryoMainForm.mSearch()

        ElseIf sTab_Main.SelectedTab.Text = "간호기록" Then
            Select Case stab_Ns.SelectedTab.Text
                Case "간호기록"
                    frmNurseRecord.mSave()
                Case "점검기록"
                    frmNsDrg.mSave()
            End Select

        ElseIf sTab_Main.SelectedTab.Text = "Vital Sign" Then
            frmVital.mSave()
        ElseIf sTab_Main.SelectedTab.Text = "간호및처치" Then
            frmTreatment.mSave()
            frmTreatment.mSearch()
            frmPrescription.mSearch(Claim, KBYS, Claim.Ymd, "")

        ElseIf sTab_Main.SelectedTab.Text = "임상관찰" Then
            frmTPR.mSave()
            frmTPR.mSearch()

        ElseIf sTab_Main.SelectedTab.Text = "I/O Sheet" Then

        Else
            JinryoMainForm.mSearch()
        End If

        ' Every tab reaches this call, including "I/O Sheet", which does nothing else. The only
        ' path that skips it is the empty-chart exit.
        JinryoMainForm.SetColor_BsDataExists(Claim.Ymd)

    End Sub
    ''' <summary>
    ''' Saves the claim with SaveRtn(1). On success it clears the screen and refreshes
    ''' JinryoMainForm for the saved chart.
    ''' </summary>
    Public Sub saveClicked()

        Dim frmS As New FrmSplash With {
            .Public_Main = Me
        }
        frmS.Show()
        ' DoEvents lets the splash paint before SaveRtn blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        Dim sChart As String
        If SaveRtn(1) = True Then
            ' The chart number is copied before the clears run and is then passed to
            ' JinryoMainForm.mSearch.
            sChart = Claim.Chart
            Clear_IB()
            Clear_Sub()
            Clear_Data()

            txt_Chart.Focus()

            JinryoMainForm.mSearch(sChart)

        End If
        ' The splash closes whether the save succeeded or failed.
        frmS.Close()

    End Sub


    Private Sub btn_mReSave_Click(sender As Object, e As EventArgs) Handles btn_mReSave.Click
        reSaveButtonClicked()
    End Sub

    ''' <summary>
    ''' Dispatches re-save on the trimmed main tab text. On the "점검기록" sub tab it calls nsDRGSave
    ''' with GanhoData.Ymd and the shift combo, then mCancel, which differs from the plain save
    ''' path. This path does not call SetColor_BsDataExists.
    ''' </summary>
    Public Sub reSaveButtonClicked()
        Select Case Trim(sTab_Main.SelectedTab.Text)
            Case "처방내역"
                reSaveClicked()
            Case "간호기록"
                Select Case stab_Ns.SelectedTab.Text
                    Case "간호기록"
                        frmNurseRecord.mSave()
                    Case "점검기록"

                        frmNsDrg.nsDRGSave(GanhoData.Ymd, com_nShift)
                        frmNsDrg.mCancel()
                    Case Else
                End Select
            Case "Vital Sign"
                frmVital.mSave()
            Case "간호및처치"
                frmTreatment.mSave()
                frmTreatment.mSearch()
                frmPrescription.mSearch(Claim, KBYS, Claim.Ymd, "")

            Case "임상관찰"
                frmTPR.mSave()
                frmTPR.mSearch()

            Case "I/O Sheet"

        End Select


    End Sub

    ''' <summary>
    ''' Saves with SaveRtn(2), then decides whether to reopen the chart and on which day. When
    ''' AdmissionType is "1", JINSU keeps today. Without JINSU it advances to nextYmdSeek's day and
    ''' moves Schedule there. For any other type, no JINSU reopens today, and JINSU leaves the
    ''' screen cleared with focus on the chart box. Example: type "1", no JINSU, Schedule 2024-03-15
    ''' reopens the chart on "20240316".
    ''' </summary>
    Public Sub reSaveClicked()

        Dim nextYmd As String = ""
        Dim sToDay As String = Format(Schedule, "yyyyMMdd")

        Dim frmS As New FrmSplash With {
            .Public_Main = Me
        }
        frmS.Show()
        System.Windows.Forms.Application.DoEvents()

        If SaveRtn(2) = True Then
            Dim goNext As Boolean = False

            If Trim(AdmissionType) = "1" Then

                '처방조회에서 넘어와서 입력한 경우에는 입력자료 저장후 퇴사처리됨.
                '따라서 퇴사처리된 경우에는 다음날 자료입력화면을 다시 바로 열어줘야
                '보고서 입력에서 퇴사처리 되기전까지는 그전 날자를 유지한다.
                If JINSU = True Then
                    nextYmd = sToDay
                Else
                    nextYmd = nextYmdSeek(sToDay)
                    ' Schedule follows the chosen day, so later handlers that format Schedule see
                    ' that day. If nextYmdSeek declined, the date does not change.
                    Schedule = DateTime.ParseExact(nextYmd, "yyyyMMdd", Nothing)
                End If

                goNext = True

            ElseIf JINSU = False Then
                goNext = True
                nextYmd = sToDay
            End If

            '다음날자 자료조회
            Dim sChart As String = txt_Chart.Text
            Dim sYuhyung As String = InsuranceTypeCombo.SelectedValue
            Dim cJinchal As String = com_Jinchal.SelectedValue

            Clear_IB()
            Clear_Sub()
            Clear_Data()
            If goNext Then
                JrSet(sChart, sYuhyung, cJinchal, nextYmd)
            Else
                txt_Chart.Focus()
            End If

            JinryoMainForm.mSearch()


        End If

        frmS.Close()


    End Sub
    Private Sub btn_mDelete_Click(sender As Object, e As EventArgs) Handles btn_mDelete.Click
        deleteButtonClicked()
    End Sub

    ''' <summary>
    ''' On "처방내역" it needs a chart, the user's aDelete flag set to "1" and a confirmation. It then
    ''' deletes the Schedule day's claim through mDelete. On other tabs it calls the child form's
    ''' delete, and for Vital Sign and 임상관찰 it also searches again.
    ''' </summary>
    Public Sub deleteButtonClicked()

        Dim DATE8 As String = Format(Schedule, "yyyyMMdd")
        Dim cJinchal As String = com_Jinchal.SelectedValue

        If sTab_Main.SelectedTab.Text = "처방내역" Then

            If Trim(Claim.Chart) = "" Then Exit Sub

            If Trim(CurrentUser.aDelete) <> "1" Then
                Msg(CurrentUser.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & _
                                "권한관리자에게 문의하세요.!!")

                Exit Sub
            End If

            If Msg(AccidentRecord.Suname & "님의 " & Dtrim(DATE8) & "진료 자료를 삭제하시겠습니까?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim frmS As New FrmSplash With {
                    .Public_Main = Me
                }
                frmS.Show()
                System.Windows.Forms.Application.DoEvents()

                ' After a successful delete, the IB and Sub areas are cleared, and the data area
                ' is kept until the user answers the next question.
                If mDelete(Claim.Saup, Claim.Weibgu, Claim.Chart, Claim.Suname, Claim.Yuhyung, Claim.Jinchal, DATE8, False) = True Then
                    Clear_IB()
                    Clear_Sub()

                    If Msg(Claim.Suname & "님을 다시 입력하시겠습니까?", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' A "yes" reopens the same chart and day from Claim for new entry. A "no"
                        ' clears the data area instead.
                        JrSet(Claim.Chart, Claim.Yuhyung, Claim.Jinchal, Claim.Ymd)
                        frmPrescription.LastFocus()

                    Else
                        Clear_Data()
                        txt_Chart.Focus()
                    End If

                End If
                frmS.Close()


            End If


            ' This refresh runs even when the user declined the delete. The missing-permission
            ' exit skips it.
            JinryoMainForm.mSearch()

        ElseIf sTab_Main.SelectedTab.Text = "간호기록" Then
            frmNurseRecord.mDelete()

        ElseIf sTab_Main.SelectedTab.Text = "Vital Sign" Then
            frmVital.mDelete()
            frmVital.mSearch()

        ElseIf sTab_Main.SelectedTab.Text = "간호및처치" Then
            frmTreatment.mDelete()

        ElseIf sTab_Main.SelectedTab.Text = "임상관찰" Then
            frmTPR.mDelete()
            frmTPR.mSearch()

        ElseIf sTab_Main.SelectedTab.Text = "I/O Sheet" Then

        End If

    End Sub

    Private Sub btn_mCancel_Click(sender As Object, e As EventArgs) Handles btn_mCancel.Click
        cancelButtonClicked()
    End Sub

    ''' <summary>
    ''' Clears all three areas, returns focus to the chart box and refreshes the main list.
    ''' </summary>
    Public Sub cancelButtonClicked()
        Clear_IB()  '화면지움
        Clear_Sub()
        Clear_Data()

        txt_Chart.Focus()

        JinryoMainForm.mSearch()

    End Sub
    Private Sub btn_mPrint_Click(sender As Object, e As EventArgs) Handles btn_mPrint.Click
        printButtonClicked()
    End Sub

    ''' <summary>
    ''' On "처방내역" it needs a chart and the aPrint flag set to "1". It offers to save first, and a
    ''' successful save clears the IB and Sub areas. It then prints the doctor's orders for the
    ''' Schedule day when Claim.Chart is still set, and clears the data area afterwards. Declining
    ''' the save still prints.
    ''' </summary>
    Public Sub printButtonClicked()
        Dim DATE8 As String = Format(Schedule, "yyyyMMdd")
        Dim cJinchal As String = com_Jinchal.SelectedValue

        If sTab_Main.SelectedTab.Text = "처방내역" Then
            If Trim(Claim.Chart) = "" Then Exit Sub

            If Trim(CurrentUser.aPrint) <> "1" Then
                Msg(CurrentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & _
                                "권한관리자에게 문의하세요.!!")

                Exit Sub

            End If

            If Msg(AccidentRecord.Suname & "님의 진료 자료를 저장하시겠습니까?", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                If SaveRtn(1) = True Then
                    Clear_IB()
                    Clear_Sub()

                End If

            End If

            If Trim(Claim.Chart) <> "" Then
                Dim drPrint = New DoctorOrderPrint(Claim, AdmissionRecord, AccidentRecord, HANBANG)
                drPrint.OrderPrintReady(DATE8)
            End If

            Clear_Data()


        ElseIf sTab_Main.SelectedTab.Text = "간호기록" Then
            frmNurseRecord.mPrint()

        ElseIf sTab_Main.SelectedTab.Text = "Vital Sign" Then
            frmVital.mPrint()

        ElseIf sTab_Main.SelectedTab.Text = "간호및처치" Then
            frmTreatment.mPrint()

        ElseIf sTab_Main.SelectedTab.Text = "임상관찰" Then
            frmTPR.mPrint()

        ElseIf sTab_Main.SelectedTab.Text = "I/O Sheet" Then

        End If

    End Sub
    Private Sub btn_mOrderchange_Click(sender As Object, e As EventArgs) Handles btn_mOrderchange.Click

    End Sub

    ''' <summary>
    ''' Two buttons share this handler. The form is closed and then disposed.
    ''' </summary>
    Private Sub btn_mExit_Click(sender As Object, e As EventArgs) Handles btn_mExit.Click, btnEnd.Click
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Prints the day's outside prescription: issue number (a new one when the combo has none), days,
    ''' patient, doctor and the claim's drug rows.
    ''' </summary>
    Private Sub ChPrint(ByVal Ymd As String)
        ' The issue number is read through gyobuSeekFromCombo for the claim's saup and day.
        Dim sGyobu As Integer = gyobuSeekFromCombo(Claim.Saup, Ymd)
        ' The query reads the month table (JYTABLE plus yyyyMM) in the saup's database, limited to
        ' hcode '03' rows whose dc is not '1'. The values are passed as parameters.
        Dim cmd As New MySqlCommand("SELECT jy_myung, jy_ilto, jy_haesu, jy_chongto, jy_yongbup FROM " & DBNAME & Claim.Saup & "." & JYTABLE & Strings.Left(Ymd, 6) &
                                    " WHERE jy_chart = @chart AND jy_ymd = @ymd AND jy_jinchal = @jinchal AND jy_hcode = '03' AND jy_dc <> '1'", myCon)
        cmd.Parameters.AddWithValue("@chart", Claim.Chart) : cmd.Parameters.AddWithValue("@ymd", Ymd) : cmd.Parameters.AddWithValue("@jinchal", Claim.Jinchal)
        Dim dt As New DataTable
        ' ExecuteReader requires myCon to be open already.
        dt.Load(cmd.ExecuteReader())
        ' There are two header lines, with the issue number and days and then the patient, date
        ' and doctor, followed by a blank line.
        Dim lines As New List(Of String) From {"원외처방전   교부번호 " & sGyobu & "   투약일수 " & CherbangIlsu(sGyobu),
            Claim.Chart & " " & Claim.Suname & " " & Claim.Sex & "/" & Claim.Age & "   " & Dtrim(Ymd) & "   " & com_Jinchal.Text, ""}
        For Each r As DataRow In dt.Rows
            ' Each drug line reads as "name  ilto x haesu x chongto  yongbup".
            lines.Add(Trim(r("jy_myung") & "") & "  " & r("jy_ilto") & " x " & r("jy_haesu") & " x " & r("jy_chongto") & "  " & Trim(r("jy_yongbup") & ""))
        Next
        Dim doc As New Printing.PrintDocument With {.DocumentName = "원외처방전"}
        ' All lines are drawn as one string on a single page, at (40, 40), in the form's font.
        AddHandler doc.PrintPage, Sub(s, ev) ev.Graphics.DrawString(String.Join(vbCrLf, lines), Font, Brushes.Black, 40, 40)
        Using dlg As New PrintPreviewDialog With {.Document = doc}
            dlg.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Nurse codes are forwarded only while the main tab is "간호기록". On any other tab the call does
    ''' nothing.
    ''' </summary>
    Public Sub Read_Nurse(chk As String, nurseString As String)
        If sTab_Main.SelectedTab.Text = "간호기록" Then frmNurseRecord.CodeRecord(chk, nurseString)
    End Sub

    Private Sub ControlsLoad()
        examComboSet()
        com_Font.Text = "돋움"
        com_FontSize.Text = "9"
        btn_TextColor.SelectedColor = Color.Black
        ' The ward memo is the starting target of the font menu, until Memo_Enter switches it.
        rtfText = txt_WardMemo
    End Sub

    Private Sub SettingLoad()
        Dim settings As New My.MySettings
        ' When the saved collection is Nothing, the null-conditional comparison is not True, so
        ' the size restore is skipped.
        If settings.ByEntry_ControlsSize?.Count > 0 Then ControlsSize_Load(Me, settings.ByEntry_ControlsSize)
        If settings.ByEntry_Maximize Then WindowState = FormWindowState.Maximized
        chkBSname.Checked = settings.BsNameUse
        chkUseBlink.Checked = settings.UseBlink
        chkNotSelf.Checked = settings.NotSelf
        ' Setting this index can raise cmbHistorySet_SelectedIndexChanged, which writes the same
        ' value back to the settings.
        cmbHistorySet.SelectedIndex = settings.HistorySet
    End Sub

    Private Sub SettingLoad_TabMoving()
        ' The tab layout string saved by btnDispSave is restored here.
        tabMoving.Load((New My.MySettings).ByEntry_TabMainSetting)
    End Sub

#Region "화면 설정"
    Private Sub btnSetting_Click(sender As Object, e As EventArgs) Handles btnSetting.Click
        ' The button toggles the settings panel, and BringToFront keeps the panel above the other
        ' controls.
        pnlSetting.Visible = Not pnlSetting.Visible
        pnlSetting.BringToFront()
    End Sub

    Private Sub btnSettingSave_Click(sender As Object, e As EventArgs) Handles btnSettingSave.Click
        Dim settings As New My.MySettings
        settings.BsNameUse = chkBSname.Checked
        settings.UseBlink = chkUseBlink.Checked
        settings.NotSelf = chkNotSelf.Checked
        settings.Save()
        ' EntrySetting mirrors the saved name option right away. HistorySet is saved on its own
        ' change event, and the layout is saved by btnDispSave.
        EntrySetting = chkBSname.Checked
        pnlSetting.Visible = False
        Msg("설정이 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub chkUseBlink_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseBlink.CheckedChanged
        ' The blink option reaches the prescription form as soon as it is checked, but it is
        ' persisted only by btnSettingSave.
        frmPrescription.UseBlink = chkUseBlink.Checked
    End Sub

    Private Sub chkNotSelf_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotSelf.CheckedChanged
        ' The same NotSelf value is pushed to both the code form and the prescription form.
        frmYscode.NotSelf = chkNotSelf.Checked
        frmPrescription.NotSelf = chkNotSelf.Checked
    End Sub

    Private Sub cmbHistorySet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHistorySet.SelectedIndexChanged
        Dim settings As New My.MySettings
        settings.HistorySet = cmbHistorySet.SelectedIndex
        settings.Save()
    End Sub

    Private Sub btnActingTimeSetting_Click(sender As Object, e As EventArgs) Handles btnActingTimeSetting.Click
        Call New clsEMRByEntry().ActingTimeSettingLoad(HANBANG)
    End Sub

    Private Sub btnDispSave_Click(sender As Object, e As EventArgs) Handles btnDispSave.Click
        Dim settings As New My.MySettings
        ' An empty layout string is not saved, so it never overwrites a stored tab layout.
        If tabMoving.GetSaveString() <> "" Then settings.ByEntry_TabMainSetting = tabMoving.GetSaveString()
        ' The sizes are collected into the same settings entry that SettingLoad reads back through
        ' ControlsSize_Load.
        ControlsSize_MakeCollection(Me, settings.ByEntry_ControlsSize)
        settings.ByEntry_Maximize = (WindowState = FormWindowState.Maximized)
        settings.Save()
        Msg("현재 화면구성이 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub btnDispReset_Click(sender As Object, e As EventArgs) Handles btnDispReset.Click
        Dim settings As New My.MySettings
        ' With these entries set to Nothing, SettingLoad skips the restore. As the message says,
        ' the change applies on the next connection.
        settings.ByEntry_TabMainSetting = Nothing
        settings.ByEntry_ControlsSize = Nothing
        settings.ByEntry_Maximize = False
        settings.Save()
        Msg("화면구성의 설정이 초기화되었습니다. 재접속시 적용됩니다.", MessageBoxButtons.OK, 1, "")
    End Sub
#End Region

#Region "메모 서식"
    ''' <summary>
    ''' The font menu works on the memo it was opened on.
    ''' </summary>
    Private Sub Memo_Enter(sender As Object, e As EventArgs) Handles txt_WardMemo.Enter, txt_WardMemo.MouseDown, Txt_Special.Enter, Txt_Special.MouseDown
        ' Entering or clicking either memo makes it the target of the font, color, edit and save
        ' buttons.
        rtfText = sender
    End Sub

    Private Sub com_Font_SelectedIndexChanged(sender As Object, e As EventArgs) Handles com_Font.SelectedIndexChanged, com_FontSize.SelectedIndexChanged
        ' Changes are ignored during form load, when there is no target, or when the size is not a
        ' positive number. Val returns 0 for text that is not a number.
        If Not FormLoadChk OrElse rtfText Is Nothing OrElse Val(com_FontSize.Text) <= 0 Then Exit Sub
        ' SelectionFont is Nothing when the selection mixes fonts, so the control's own font is
        ' used as the base instead.
        Dim oldFont As Font = If(rtfText.SelectionFont, rtfText.Font)
        ' An empty font name keeps the old family. The old style is kept in either case.
        rtfText.SelectionFont = New Font(If(com_Font.Text <> "", com_Font.Text, oldFont.FontFamily.Name), CSng(Val(com_FontSize.Text)), oldFont.Style)
    End Sub

    Private Sub btn_FontBold_Click(sender As Object, e As EventArgs) Handles btn_FontBold.Click, btn_FontItalic.Click, btn_Underline.Click, btn_FontStrike.Click
        If rtfText Is Nothing Then Exit Sub
        Dim oldFont As Font = If(rtfText.SelectionFont, rtfText.Font)
        ' The clicked button picks one style flag.
        Dim nStyle As FontStyle = If(sender Is btn_FontBold, FontStyle.Bold, If(sender Is btn_FontItalic, FontStyle.Italic, If(sender Is btn_Underline, FontStyle.Underline, FontStyle.Strikeout)))
        ' Xor toggles that flag on or off. For example, Bold|Italic Xor Bold leaves Italic.
        rtfText.SelectionFont = New Font(oldFont, oldFont.Style Xor nStyle)
        rtfText.Focus()
    End Sub

    Private Sub btn_TextColor_SelectedColorChanged(sender As Object, e As EventArgs) Handles btn_TextColor.SelectedColorChanged
        ' Color changes made during form load, or with no target, are ignored.
        If FormLoadChk AndAlso rtfText IsNot Nothing Then rtfText.SelectionColor = btn_TextColor.SelectedColor
    End Sub

    Private Sub btn_Font_Edit_Click(sender As Object, e As EventArgs) Handles btn_Font_Undo.Click, btn_Font_Cut.Click, btn_Font_Copy.Click, btn_Font_Paste.Click, btn_Font_All.Click
        If rtfText Is Nothing Then Exit Sub
        ' Each button maps to one RichTextBox edit command on the current target.
        If sender Is btn_Font_Undo Then rtfText.Undo()
        If sender Is btn_Font_Cut Then rtfText.Cut()
        If sender Is btn_Font_Copy Then rtfText.Copy()
        If sender Is btn_Font_Paste Then rtfText.Paste()
        If sender Is btn_Font_All Then rtfText.SelectAll()
    End Sub

    ''' <summary>
    ''' Saves the ward memo (sjc/hsjc index 1) as text and RTF. The other memos are read-only here.
    ''' </summary>
    Private Sub btn_Font_Save_Click(sender As Object, e As EventArgs) Handles btn_Font_Save.Click
        ' Only the ward memo can be saved, and only when a chart is loaded. Focusing the special
        ' memo blocks the save.
        If Trim(Claim.Chart) = "" OrElse rtfText IsNot txt_WardMemo Then Exit Sub
        SjcSave(Claim.Chart)
        Msg("병동메모가 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub
#End Region

    ''' <summary>
    ''' Saves the diagnosis/operation of the stay for the claim day (po).
    ''' </summary>
    Private Sub btn_sJindanSave_Click(sender As Object, e As EventArgs) Handles btn_sJindanSave.Click
        ' Writes the operation date, diagnosis and operation to the po row for this chart,
        ' admission and day. It inserts a new row when the UPDATE changes no rows.
        If Trim(Claim.Chart) = "" Then Exit Sub
        ' Nothing is written when all three fields are blank.
        If Trim(OpenDateInput.Text) = "" And Trim(txt_Diagnosis.Text) = "" And Trim(txt_Operation.Text) = "" Then Exit Sub
        Dim cmd As New MySqlCommand("UPDATE " & WSREC.DBDir & ".po SET po_susulymd = @susul, po_remark = @remark, po_operation = @operation, po_upuser = @user, " &
                                    "po_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') WHERE po_chart = @chart AND po_ibymd = @ibymd AND po_ymd = @ymd", myCon)
        cmd.Parameters.AddWithValue("@susul", Mtrim(OpenDateInput.Text) & "") : cmd.Parameters.AddWithValue("@remark", Trim(txt_Diagnosis.Text))
        cmd.Parameters.AddWithValue("@operation", Trim(txt_Operation.Text)) : cmd.Parameters.AddWithValue("@user", CurrentUser.ID)
        cmd.Parameters.AddWithValue("@chart", Claim.Chart) : cmd.Parameters.AddWithValue("@ibymd", AdmissionRecord.Ibymd)
        ' @gubun is used only by the INSERT below. The UPDATE ignores it.
        cmd.Parameters.AddWithValue("@ymd", Claim.Ymd) : cmd.Parameters.AddWithValue("@gubun", AdmissionRecord.Gubun)
        ' ExecuteNonQuery returns the affected row count, and 0 means there is no row to update.
        If cmd.ExecuteNonQuery() = 0 Then
            ' A new row gets indate set to now, with an empty upuser and update.
            cmd.CommandText = "INSERT INTO " & WSREC.DBDir & ".po (po_chart, po_ibymd, po_ymd, po_itgubun, po_susulymd, po_remark, po_operation, po_username, po_upuser, po_indate, po_update, po_etc1, po_etc2, po_etc3) " &
                              "VALUES (@chart, @ibymd, @ymd, @gubun, @susul, @remark, @operation, @user, '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '')"
            cmd.ExecuteNonQuery()
        End If
        Msg("진단/수술명이 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

#Region "버튼"
    Private Sub btnCC_Click(sender As Object, e As EventArgs) Handles btnCC.Click
        frmNurseRecord.CC_Kicho()
    End Sub

    Private Sub btnTop_일괄전자서명_Click(sender As Object, e As EventArgs) Handles btnTop_일괄전자서명.Click
        ' Opens the batch signature list for the current user, program and HANBANG mode.
        batchCertList(CurrentUser, PGNAME, HANBANG, False)
    End Sub

    Private Sub btn_Consultation_Click(sender As Object, e As EventArgs) Handles btn_Consultation.Click
        frmChamgo.Visible = True
    End Sub

    Private Sub btn_Field_Click(sender As Object, e As EventArgs) Handles btn_Field.Click
        ' The viewer class is loaded by name from the dll and called late-bound.
        DllReflection("cspEMRNewViewer.dll", "clsEMRNewViewer").EMRFieldList(CurrentUser, Format(Schedule, "yyyyMMdd"))
    End Sub

    Private Sub btn_Viewer_Click(sender As Object, e As EventArgs) Handles btn_Viewer.Click
        If Trim(Claim.Chart) = "" Then Exit Sub
        DllReflection("cspEMRNewViewer.dll", "clsEMRNewViewer").EMRViewer(CurrentUser, Claim.Chart, Claim.Ymd)
    End Sub

    Private Sub btn_Gumsa_Click(sender As Object, e As EventArgs) Handles btn_Gumsa.Click, btn_Xray.Click, btn_Pandok.Click, btn_bloodIn.Click
        If Trim(Claim.Chart) = "" Then Exit Sub
        ' The X-ray and Pandok buttons open the radiology results. The exam and blood buttons open
        ' the exam results.
        If sender Is btn_Xray OrElse sender Is btn_Pandok Then
            FormManager.Show방사선결과(CurrentUser, Claim, AccidentRecord, HANBANG, Format(Schedule, "yyyyMMdd"), JINSU, Nothing)
        Else
            FormManager.Show검사결과(CurrentUser, Claim, AccidentRecord, HANBANG, Format(Schedule, "yyyyMMdd"), JINSU, Nothing)
        End If
    End Sub

    Private Sub btn_WardRecord_Click(sender As Object, e As EventArgs) Handles btn_WardRecord.Click
        ' The Schedule day is passed only when the 병동_새창당력일자적용 setting is on. Otherwise "" is
        ' passed.
        FormManager.Show병동기록지(CurrentUser, Claim, AdmissionRecord, HANBANG, EMRSIGN, EMRSignAuto, IIf(SettingsBool.병동_새창당력일자적용, Format(Schedule, "yyyyMMdd"), ""))
    End Sub

    Private Sub btn_mMpLtcDRG_Click(sender As Object, e As EventArgs) Handles btn_mMpLtcDRG.Click
        FormManager.ShowDRG점검표(CurrentUser, Claim, AdmissionRecord)
    End Sub

    Private Sub btn_mBatch_Click(sender As Object, e As EventArgs) Handles btn_mBatch_ns.Click, btn_mBatch_Injuk.Click, btn_mBatch_Vital.Click, btn_mBatchs_Order.Click, btn_mBDays_Besik.Click, btn_mpDementia.Click
        ' The clicked button's text is passed on, so one handler serves all six batch buttons.
        FormManager.Show일괄입력(CurrentUser, HANBANG, Format(Schedule, "yyyyMMdd"), CType(sender, ButtonItem).Text)
    End Sub

    Private Sub btnDementia_Click(sender As Object, e As EventArgs) Handles btnDementia.Click
        FormManager.Show치매검사(CurrentUser, Claim, AdmissionRecord)
    End Sub

    Private Sub btnSelf_Click(sender As Object, e As EventArgs) Handles btnSelf.Click
        FormManager.Show지참약(CurrentUser, Claim, AdmissionRecord, HANBANG)
    End Sub

    Private Sub btnNsPsy_Click(sender As Object, e As EventArgs) Handles btnNsPsy.Click
        FormManager.Show전송간호기록확인(CurrentUser, HANBANG, Format(Schedule, "yyyyMMdd"))
    End Sub

    Private Sub btn_Barcode_Click(sender As Object, e As EventArgs) Handles btn_Barcode.Click
        FormManager.Show처방바코드출력(CurrentUser, Claim)
    End Sub

    Private Sub btn_HyangPint_Click(sender As Object, e As EventArgs) Handles btn_HyangPint.Click
        FormManager.Show마약향정출력(CurrentUser, Claim)
    End Sub

    Private Sub btn환자안전사고보고_Click(sender As Object, e As EventArgs) Handles btn환자안전사고보고.Click
        FormManager.Show환자안전사고보고(CurrentUser, Claim)
    End Sub

    Private Sub btn_mainBST_Click(sender As Object, e As EventArgs) Handles btn_mainBST.Click
        FormManager.ShowBST(CurrentUser, Claim, AdmissionRecord)
    End Sub

    Private Sub btn_mainFood_Click(sender As Object, e As EventArgs) Handles btn_mainFood.Click
        sTab_etc.SelectedTab = SuperTabItem17
    End Sub

    ''' <summary>
    ''' Turns the ward list to its acting or pick-up tab (the tab whose Tag names it).
    ''' </summary>
    Private Sub btn_mainActing_Click(sender As Object, e As EventArgs) Handles btn_mainActing.Click, btn_mainPickup.Click
        ' The button picks the Tag value that is searched for.
        Dim sTag As String = If(sender Is btn_mainActing, "ACTING", "PICKUP")
        For Each t As SuperTabItem In JinryoMainForm.Tab_Main.Tabs
            ' Every tab whose Tag matches is selected in turn, so the last match wins.
            If Trim(t.Tag & "") = sTag Then JinryoMainForm.Tab_Main.SelectedTab = t
        Next
    End Sub

    Private Sub btn_Pnlwidth_Click(sender As Object, e As EventArgs) Handles btn_Pnlwidth.Click
        ' Toggles between the two widths. Any width above 357 becomes 357, and any other width
        ' becomes 714.
        pnl_jd_ib.Width = If(pnl_jd_ib.Width > 357, 357, 714)
    End Sub

    Private Sub 주민번호보이기ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 주민번호보이기ToolStripMenuItem.Click
        ' The stored number is shown with a hyphen after its sixth character. Nothing is shown
        ' when it is empty.
        If Trim(AccidentRecord.Jumin) <> "" Then lbl_Jumin.Text = Strings.Left(AccidentRecord.Jumin, 6) & "-" & Mid(AccidentRecord.Jumin, 7)
    End Sub
#End Region

    Private Sub chkNRImportant_CheckedChanged(sender As Object, e As EventArgs) Handles chkNRImportant.CheckedChanged
        ' Ignored during form load or when no chart is loaded.
        If Not FormLoadChk OrElse Trim(Claim.Chart) = "" Then Exit Sub
        frmNurseRecord.ImportantOnly = chkNRImportant.Checked
        frmNurseRecord.mSearch()
    End Sub

    Private Sub chk_spglist_CheckedChanged(sender As Object, e As EventArgs) Handles chk_spglist0.CheckedChanged, chk_spglist1.CheckedChanged, chk_spglist2.CheckedChanged, chk_spglist3.CheckedChanged, chk_spglist4.CheckedChanged, chk_spglist5.CheckedChanged
        ' Any of the six list filters refreshes the main list once the form has loaded.
        If FormLoadChk Then JinryoMainForm.mSearch()
    End Sub

    Private Sub com_nShift_SelectedIndexChanged(sender As Object, e As EventArgs) Handles com_nShift.SelectedIndexChanged
        If FormLoadChk Then JinryoMainForm.SetColor_BsDataExists(Claim.Ymd)
    End Sub

    Private Sub stab_Ns_SelectedTabChanged(sender As Object, e As EventArgs) Handles stab_Ns.SelectedTabChanged
        If Not FormLoadChk OrElse Trim(Claim.Chart) = "" Then Exit Sub
        ' The important-only box is shown only on the "간호기록" sub tab, and the sheet is then
        ' searched again for the Schedule day.
        chkNRImportant.Visible = (stab_Ns.SelectedTab.Text = "간호기록")
        SheetSearch(Format(Schedule, "yyyyMMdd"))
    End Sub

End Class
