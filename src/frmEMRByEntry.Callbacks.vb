' Routes the inpatient entry form's button, tab and grid events to child sheet forms, choosing the
' target mostly by the caption text of the selected tab. The handlers share form state such as
' Patient, Admission, Schedule, Hanbang and the FormLoadChk flag. FormLoadChk is cleared while
' tabs are switched in code, so handlers that check it return early, and it is set again
' afterwards. ListTabSelectedEvent calls TabEvent, which runs sTab_Main_Changed; it then picks the
' prescription sheet and reloads the patient through JrSet. jrRecordSetting fills a jrRecord from
' controls before it is used elsewhere, and the IByEntry members expose the same shared state to
' other modules.
Imports ComPublic
Imports ComPublic.clsJinryoRecord
Imports ComPublic.clsHistory
Imports ComPublic.clsHistoryExam
Imports ComPublic.clsNewBorn
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.SharedDatabase
Imports pelnodexModCommon.clsVariable
Imports pelnodexModCommon.modAud
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord
Imports pelnodexModComRecord.clsWonmuRecord
Imports pelnodexModComRecord.clsBaByhBase
Imports pelnodexModComRecord.clsBild
Imports pelnodexModComRecord.clsBuDawRecord
Imports pelnodexModComSpread
Imports pelnodexRefInterface
Imports pelnodexRefInterface.clsRefInterface
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports dradeLor.clsEMRByEntry

Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IPublicMain, IPublicMainBy, IByEntry

    ''' <summary>
    ''' Prints the selected main tab by passing the request to that tab's child form; '전체내역' and
    ''' '처방내역' both print the full doctor order sheet, and any caption without a call below prints
    ''' nothing.
    ''' </summary>
    Public Sub printButtonClicked()
        Dim sjcha1 As String
        Dim sjchal As String


        sjcha1 = Format(Schedule, "yyyyMMdd")
        sjchal = CStr(com_Jinchal.SelectedValue)

        ' Dispatch depends on the exact caption text, so renaming a tab caption disables its
        ' branch without any error.
        Dim currentTabText = stab_Main.SelectedTab.Text
        Select Case currentTabText
            Case "전체내역", "처방내역"
                PrintDoctorOrderSheet(DoctorOrderPrintType.All, False)
            Case "간호기록"
                frmNurseRecord.mPrint()
            Case "Vital Sign"
                frmVital.mPrint()
            Case "간호및처치"
                frmTreatment.mPrint()
            Case "임상관찰"
                frmTPR.mPrint()
            Case "한방간호및처치"
            Case "I/O Sheet"
        End Select
    End Sub

    ''' <summary>
    ''' Only the '간호기록' sub tab allows delete and shows the importance check; every sub tab change
    ''' then reloads the sheet for the scheduled date.
    ''' </summary>
    Private Sub stab_Ns_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles stab_Ns.SelectedTabChanged
        If FormLoadChk = False Then Exit Sub
        Select Case stab_Ns.SelectedTab.Text
            Case "간호기록"
                btnNsDelete.Enabled = True
                chkNRImportant.Visible = True
            Case Else
                btnNsDelete.Enabled = False
                ' Cleared as well as hidden, so the flag starts unchecked when the user comes back
                ' to '간호기록'.
                chkNRImportant.Checked = False
                chkNRImportant.Visible = False
        End Select

        Dim sjcha1 = Format(Schedule, "yyyyMMdd")
        SheetSearch(sjcha1, False, False)
    End Sub

#Region "환자상태 체크변경... 2013.10.17"
    ''' <summary>
    ''' Saves only when the clicked cell is tagged "Save" and an admission is loaded, meaning itAuto
    ''' is above zero.
    ''' </summary>
    Private Sub sprPState_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPState.CellClick
        If Admission.itAuto <= 0 Then Exit Sub
        With sprPState.Sheets(0)
            If Trim(.Cells(e.Row, e.Column).Tag) = "Save" Then
                ' The ten state cells are found by tag rather than by position, and each adds "1"
                ' when checked or "0" otherwise, in the order pState1 to pState10.
                Dim Stmp As New List(Of String)
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState1").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState2").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState3").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState4").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState5").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState6").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState7").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState8").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState9").Value = True, "1", "0"))
                Stmp.Add(If(.GetCellFromTag(Nothing, "pState10").Value = True, "1", "0"))

                Dim sBuf As String
                ' MySQL REPLACE ... SET inserts the row and first deletes any existing row that
                ' shares a primary or unique key with it.
                sBuf = " REPLACE patientstate SET "
                ' A Nothing chart, admission date or patient date becomes an empty string before
                ' it is escaped.
                sBuf &= " ps_chart = '" & MySqlHelper.EscapeString(If(Patient.Chart, "")) & "' "
                sBuf &= ",ps_ibymd = '" & MySqlHelper.EscapeString(If(Admission.Ibymd, "")) & "' "
                sBuf &= ",ps_ymd = '" & MySqlHelper.EscapeString(If(Patient.Ymd, "")) & "' "
                ' Flags are joined with no separator, e.g. states 1 and 3 checked give
                ' "1010000000".
                sBuf &= ",ps_value = '" & Join(Stmp.ToArray, "") & "' "
                My_EXECUTE(myCon, sBuf, WSREC.DBDir)
                Msg("환자의 상태가 저장되었습니다.", MessageBoxButtons.OK, 1, "")
                ' The ward list is searched again after the write.
                frmJd_ib.mSearch()
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Needs a selected patient, then loads clsWonmu from pelnodexWonmu.dll by name at run time,
    ''' passes the chart number to NameBandSend and refreshes the ward list.
    ''' </summary>
    Private Sub btn화재대피유형_Click(sender As Object, e As EventArgs) Handles btn화재대피유형.Click


        If Patient.Chart = "" Then
            Msg("환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        '//2021.02.22
        Dim frmWonmu = DllRef("pelnodexWonmu.dll", "clsWonmu")
        frmWonmu.NameBandSend(Patient.Chart)

        frmJd_ib.mSearch()
    End Sub

    Private Sub btn장기요양등급_Click(sender As Object, e As EventArgs) Handles btn장기요양등급.Click
        If Patient.Chart = "" Then
            Msg("환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' The dialog runs modally; Using disposes it after ShowDialog returns, and the list is
        ' refreshed whatever the user did.
        Using frm As New frmLtCareGrade
            frm.Chart = Patient.Chart
            frm.ShowDialog()
        End Using
        frmJd_ib.mSearch()
    End Sub

    ''' <summary>
    ''' Picks the main tab and runs sTab_Main_Changed once while FormLoadChk is False. ACTING and
    ''' PICKUP list tabs always force the all-items tab. Otherwise the tab is reset only when
    ''' TabFirstSetting is True, using the saved EMRByEntry_BaseTab value: 1 selects the order tab
    ''' and any other value selects the all-items tab. If neither applies, the current main tab is
    ''' kept.
    ''' </summary>
    Private Sub TabEvent(Optional TabFirstSetting As Boolean = False)
        Dim Tabtag As String
        Tabtag = Trim(frmJd_ib.Tab_Main.SelectedTab.Tag)

        FormLoadChk = False
        If Tabtag = "ACTING" Or Tabtag = "PICKUP" Then
            stab_Main.SelectedTab = stabi_Main_ALL
        ElseIf TabFirstSetting = True Then
            If (New My.MySettings).EMRByEntry_BaseTab = 1 Then
                ' 2023-02-16
                stab_Main.SelectedTab = stabi_Main_Order
            Else
                stab_Main.SelectedTab = stabi_Main_ALL
            End If
        End If
        sTab_Main_Changed()
        ' FormLoadChk is left True on exit even when the caller had cleared it.
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' PrevTab is the tag of the list tab being left. Leaving ACTING or PICKUP, in any letter case,
    ''' counts as a first setting, so the main tab and prescription sheet go back to the saved
    ''' default.
    ''' </summary>
    Public Sub ListTabSelectedEvent(Optional PrevTab As String = "")
        Dim Tabtag As String

        FormLoadChk = False
        ' The prescription grid is cleared before any reload.
        frmPrescription.SpreadClear()
        Tabtag = Trim(frmJd_ib.Tab_Main.SelectedTab.Tag)

        Dim bTabFirstSetting As Boolean = False

        If UCase(PrevTab) = "PICKUP" Or UCase(PrevTab) = "ACTING" Then
            bTabFirstSetting = True
        End If

        ' TabEvent sets FormLoadChk back to True, so the SheetVisible and JrSet calls below run
        ' while guarded handlers are active again.
        TabEvent(bTabFirstSetting)

        If Tabtag = "ACTING" Or Tabtag = "PICKUP" Then
            frmPrescription.SheetVisible("전체내역", Tabtag)

            ' On ACTING, chkTewonYak follows the SettingsBool flag; PICKUP leaves it as it was.
            If Tabtag = "ACTING" Then
                If SettingsBool.병동_액팅에서퇴원약보이기 Then
                    frmPrescription.chkTewonYak.Checked = True
                Else
                    frmPrescription.chkTewonYak.Checked = False
                End If
            End If
        ElseIf bTabFirstSetting = True Then
            ' In a first setting, base tab 1 shows the '진료내역' sheet; any other value shows '전체내역'
            ' in PICKUP mode.
            If (New My.MySettings).EMRByEntry_BaseTab = 1 Then
                frmPrescription.SheetVisible("진료내역", "")
            Else
                frmPrescription.SheetVisible("전체내역", "PICKUP")
            End If
        End If

        ' The patient is reloaded only when a chart is selected, using the current keys and
        ' admission date.
        If Patient.Chart <> "" Then
            JrSet(Patient.Chart, Patient.Yuhyung, Patient.Jinchal, Patient.Ymd, "", "", Admission.Ibymd, "", "", "", "", 0, "", "00", 0, 0, False, False)
        End If
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' Completes ojrR from the room code, form controls and admission state. It returns False and
    ''' focuses the chart box when a required key is blank. Gigan is an output: the period box
    ''' value, or 0 when that text is not numeric.
    ''' </summary>
    Public Overloads Function jrRecordSetting(ByRef ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, Ymd As String, Jinchal As String, ByRef Gigan As Integer, saveGubun As Integer, daegiYn As Boolean) As Boolean
        Dim S As String = ""

        ojrR.Jinchal = Jinchal
        ojrR.Jr5 = ""
        ojrR.Jr6 = ""
        ' Only characters 2-3 and 4-5 of the returned string are used, e.g. "X0112" gives Saup
        ' "01" and Kwamok "12"; a short or empty result leaves Saup blank, and the check below
        ' rejects it.
        S = JinchalCheck2(ojrR.Jinchal, Ymd, ojrR.Jr5, ojrR.Jr6, "", "")


        ojrR.Saup = Mid(S, 2, 2)
        ojrR.Kwamok = Mid(S, 4, 2)

        ' Weibgu, Yuhyung, Chart and Chojae must already be set by the caller, because this method
        ' never assigns them.
        If Trim(ojrR.Saup) = "" Or Trim(ojrR.Weibgu) = "" Or
        Trim(ojrR.Yuhyung) = "" Or Trim(ojrR.Chart) = "" Or
        Trim(ojrR.Chojae) = "" Or Trim(ojrR.Jinchal) = "" Then
            Msg("자료가 정확하지 않습니다.!!!(진찰실, 외래입원구분, 차트번호,유형,초재진구분누락)", MessageBoxButtons.OK, 1, "")
            txt_Chart.Focus()
            Return False
        End If

        ' Colons and spaces are removed, so "09:30" becomes "0930"; a blank box falls back to the
        ' current time as HHmm.
        If Replace(Replace(txt_tdbTime.Text, ":", ""), " ", "") <> "" Then
            ojrR.Time = Replace(Replace(txt_tdbTime.Text, ":", ""), " ", "")
        Else
            ojrR.Time = Format(DateTime.Now, "HHmm")
        End If
        ojrR.Yewe = Trim(txt_Yewe.Text)

        ojrR.Gongsang = Admission.Gongsang
        ojrR.Gongje = IIf(chk_Pregnant.Checked = True, "1", "0")
        ojrR.Toyak = IIf(chk_NotIbwon.Checked = True, 1, 0)


        If IsNumeric(Trim(txt_Gigan.Text)) = True Then
            Gigan = txt_Gigan.Text
        Else
            Gigan = 0
        End If

        ' An existing user name is kept; only a blank one takes the logged-in user's ID.
        If Trim(ojrR.Username) = "" Then
            ojrR.Username = CurrentUser.ID
        End If

        ' ChkTime becomes "1" for saveGubun 1 when daegiYn is False. Otherwise an existing "1", in
        ' any letter case, is kept, and any other value becomes "0".
        If saveGubun = 1 And daegiYn = False Then
            ojrR.ChkTime = "1"
        ElseIf UCase(Trim(ojrR.ChkTime)) <> "1" Then
            ojrR.ChkTime = "0"
        End If

        ojrR.birthDay = modDataSeek.birthDaySeek(ojrR.Jumin)

        ojrR.skCode = ""
        ojrR.skKwamok = ""
        ojrR.Vcode = ""
        ojrR.notInfectSupervision = If(chk감염X.Checked, "1", "0")
        ' Only element 1 of Js is read, and only when UBound(Js) is at least 1; otherwise the
        ' three codes stay blank. Dots are removed from the code, so "A0.1" becomes "A01".
        If UBound(Js) > 0 Then
            ojrR.skCode = Replace(Js(1).skCode, ".", "")
            ojrR.Vcode = Js(1).SpecialCode
            ojrR.skKwamok = Js(1).Kwamok
        End If
        '2022.11.15
        ojrR.Etc8 = "0"


        ojrR.bohunGubun = ""
        ' The lookup runs only when Setup122 is "Y" in any case; otherwise bohunGubun stays blank.
        If UCase(WSREC.Setup122) = "Y" Then
            ojrR.bohunGubun = modDataSeek.bohunGubunSeek(ojrR.Weibgu, ojrR.Yuhyung, ojrR.Ymd, ojrR.Gongsang, ojrR.Etc8, Accident.Wj12, ojrR.Age, Admission.It18, Admission.Jaboyn)
        End If

        ' Outside Hanbang, Etc15 is "1" only when the box is checked and Ymd is on or after the
        ' fixed yyyyMMdd cutoff, which works as a string comparison because that format sorts by
        ' date; Chojae "3" or "4" forces it to "0". In Hanbang mode it needs JinryoRequest2020 and
        ' the same check box.
        If Hanbang = False Then

            ojrR.Etc7 = CStr(com_ExamIndex.SelectedValue)
            ojrR.Etc15 = IIf(Trim(ojrR.Ymd) >= "20150715" And chk_Request.Checked = True, "1", "0")
            Select Case ojrR.Chojae
                Case "3", "4"
                    ojrR.Etc15 = "0"
            End Select
        Else
            ojrR.Etc15 = If(JinryoRequest2020 AndAlso chk_Request.Checked, "1", "0")
        End If

        Return True
    End Function
    ''' <summary>
    ''' Moves to the batch nursing tab if needed and adds the patient to its list; the date passed
    ''' on is always Schedule, not the Ymd argument.
    ''' </summary>
    Public Sub NsBatchAdd(Saup As String, Ymd As String, Chart As String, Suname As String, Yuhyung As String,
                          Jinchal As String, Sex As String, Nai As String, Ibymd As String, Teymd As String, Bscode As String)

        If stab_Main.SelectedTab.Text <> "일괄간호기록" Then
            stab_Main.SelectedTab = stabi_Main_AllNs
        End If
        frmNsBatchAdd.pListAdd(Saup, Format(Schedule, "yyyyMMdd"), Chart, Suname, Yuhyung, Jinchal, Sex, Nai, Ibymd, Teymd, Bscode)

    End Sub

    ''' <summary>
    ''' Lists every installed font family and resets the memo toolbar to '돋움', 9 points, black.
    ''' </summary>
    Private Sub Font_BaseSetting()
        cmbFontStyle.Items.Clear()
        For Each family As FontFamily In FontFamily.Families
            cmbFontStyle.Items.Add(family.Name)
        Next
        cmbFontStyle.Text = "돋움"
        iiFontSize.Value = 9
        cpbtn_Font.SelectedColor = Color.Black
    End Sub

    Private Sub cmbFontStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFontStyle.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub
        If Trim(cmbFontStyle.SelectedItem.ToString()) = "" Then
        End If

        Try
            '폰트변경시 SELECT에 FONT가 없으면 에러....
            Dim slfont As System.Drawing.Font = txt_WardMemo.SelectionFont
            ' SelectionFont is Nothing when the selection mixes fonts, so the box's own font
            ' supplies the size.
            If slfont Is Nothing Then slfont = txt_WardMemo.Font
            ' Only family and size carry over, so bold or italic on the selection is dropped; any
            ' exception here leaves the selection unchanged.
            Dim nFont As New Font(cmbFontStyle.SelectedItem.ToString(), slfont.Size)
            txt_WardMemo.SelectionFont = nFont

        Catch ex As Exception
            '2013.02.05 한글과 영문을 혼동적고 있는 관계로 이전 cmbFontStyle에 지정된 Font에 영문을 입력하면 에러난다.(하지만 강제로 Setting하는것은 관계없다)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the family and applies the new size; the two-argument constructor also gives a regular
    ''' style, so existing styling on the selection is lost.
    ''' </summary>
    Private Sub iiFontSize_ValueChanged(sender As Object, e As EventArgs) Handles iiFontSize.ValueChanged
        If FormLoadChk = False Then Exit Sub

        Dim slfont As System.Drawing.Font = txt_WardMemo.SelectionFont
        If slfont Is Nothing Then slfont = txt_WardMemo.Font
        Dim nFont As New Font(slfont.FontFamily, CType(iiFontSize.Value, Single))
        txt_WardMemo.SelectionFont = nFont

    End Sub

    ''' <summary>
    ''' All four style buttons share this handler and the sender's name picks the style. A style
    ''' already on is removed with And Not, and otherwise it is added with Or, e.g. a Bold and
    ''' Italic selection plus the B button leaves Italic.
    ''' </summary>
    Private Sub btn_Font_B_Click(sender As Object, e As EventArgs) Handles btn_Font_S.Click, btn_Font_U.Click, btn_Font_I.Click, btn_Font_B.Click
        Dim oldFont As Font = txt_WardMemo.SelectionFont
        If oldFont Is Nothing Then oldFont = txt_WardMemo.Font
        Dim newFontStyle As FontStyle
        Dim removeStyle As Boolean = False

        Select Case sender.Name
            Case btn_Font_B.Name
                newFontStyle = FontStyle.Bold
                If oldFont.Bold Then removeStyle = True
            Case btn_Font_I.Name
                newFontStyle = FontStyle.Italic
                If oldFont.Italic Then removeStyle = True
            Case btn_Font_U.Name
                newFontStyle = FontStyle.Underline
                If oldFont.Underline Then removeStyle = True
            Case btn_Font_S.Name
                newFontStyle = FontStyle.Strikeout
                If oldFont.Strikeout Then removeStyle = True
        End Select

        ' oldFont cannot be Nothing here because of the fallback above, so only removeStyle
        ' decides.
        If Not oldFont Is Nothing AndAlso removeStyle Then
            txt_WardMemo.SelectionFont = New Font(oldFont, oldFont.Style And (Not newFontStyle))
        Else
            txt_WardMemo.SelectionFont = New Font(oldFont, oldFont.Style Or newFontStyle)
        End If

        ' Focus goes back to the memo so typing continues at the selection.
        txt_WardMemo.Focus()
    End Sub

    Private Sub cpbtn_Font_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cpbtn_Font.SelectedColorChanged
        If FormLoadChk = False Then Exit Sub
        txt_WardMemo.SelectionColor = cpbtn_Font.SelectedColor

    End Sub

#Region "치매선별테스트 그리고 혈당검사 처리"

    ''' <summary>
    ''' The dementia and HbA1c forms load their data only when their tab is selected, not when the
    ''' form opens.
    ''' </summary>
    Private Sub stab_Etc_SelectedTabChanged1(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles stab_Etc.SelectedTabChanged
        If FormLoadChk = False Then Exit Sub
        Select Case stab_Etc.SelectedTab.Text
            Case "치매검사결과"
                frmDementia.BaseLoad()

            Case "HbA1c"
                frmHbA1c.FirstLoad(Patient.Saup, Patient.Chart, Patient.Ymd, Patient.Yuhyung, Hanbang)


        End Select
    End Sub


#End Region

    ''' <summary>
    ''' Centres the save panel on the form, 25 pixels above true centre, and clamps each coordinate
    ''' at 0. E.g. an 800x600 form and a 200x100 panel give (300, 225).
    ''' </summary>
    Private Sub Show_SavePnl()
        Dim L As Integer, T As Integer
        pnlSave.Parent = Me
        pnlSave.Visible = True

        L = (Me.Width / 2) - (pnlSave.Width / 2)
        If L < 0 Then L = 0
        T = (Me.Height / 2) - (pnlSave.Height / 2) - 25
        If T < 0 Then T = 0

        pnlSave.Location = New Point(L, T)
        pnlSave.BringToFront()

    End Sub

    Private Sub Hide_SavePnl()
        pnlSave.Visible = False
    End Sub


    ''' <summary>
    ''' Loads the settings control first, then applies the default main tab as a first setting.
    ''' </summary>
    Private Sub SettingLoad()
        SettingControl1.LoadSettings()
        TabEvent(True)
    End Sub

    ''' <summary>
    ''' Both save buttons share this handler. nextSave is True only when the sender is
    ''' btnNsNextSave, and the '점검기록' branch does not use it.
    ''' </summary>
    Private Sub btnNsSave_Click(sender As Object, e As EventArgs) Handles btnNsSave.Click, btnNsNextSave.Click
        Dim nextSave As Boolean
        Select Case stab_Ns.SelectedTab.Text
            Case "간호기록"
                nextSave = (sender.Name = btnNsNextSave.Name)
                frmNurseRecord.mSave(False, nextSave)
            Case "점검기록"
                frmNsDRG.mSave()
        End Select

    End Sub

    ''' <summary>
    ''' Always deletes through the nursing record form; the button is enabled only while the '간호기록'
    ''' sub tab is selected.
    ''' </summary>
    Private Sub btnNsDelete_Click(sender As Object, e As EventArgs) Handles btnNsDelete.Click
        frmNurseRecord.mDelete()

    End Sub

    Private Sub btnBachCertList_Click(sender As Object, e As EventArgs) Handles btnTop_일괄전자서명.Click
        batchCertList(CurrentUser, PGNAME, Hanbang, False)
    End Sub

    ''' <summary>
    ''' A shift change recolours the ward list for the patient's date, except while FormLoadChk is
    ''' False.
    ''' </summary>
    Private Sub com_nShift_SelectedIndexChanged(sender As Object, e As EventArgs) Handles com_nShift.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub
        frmJd_ib.SetColor_BsDataExists(Patient.Ymd)
    End Sub

    Public ReadOnly Property buBCode As String
        Get
            ' Worked out again on every read from the current room and date.
            Return Methods.GetBuBcode(Patient.Jinchal, Patient.Ymd)
        End Get
    End Property

    Public Function CherbangIlsu(sGyobu As Integer) As Integer
        Return modByEntry.CherbangIlsu(com_Gyobu, sGyobu)
    End Function

    ''' <summary>
    ''' Sends nursing codes to whichever nursing form's main tab is active; on any other tab the
    ''' call does nothing. The overload below does the same with two strings.
    ''' </summary>
    Public Sub Read_Nurse(chk As String, nurseString As String)
        Select Case stab_Main.SelectedTab.Text
            Case "간호기록"
                frmNurseRecord.CodeRecord(chk, nurseString)
            Case "일괄간호기록"
                frmNsBatchAdd.CodeRecord(chk, nurseString)
        End Select
    End Sub

    Public Sub Read_Nurse(chk As String, nurseString1 As String, nurseString2 As String)
        Select Case stab_Main.SelectedTab.Text
            Case "간호기록"
                frmNurseRecord.CodeRecord2(chk, nurseString1, nurseString2)
            Case "일괄간호기록"
                frmNsBatchAdd.CodeRecord2(chk, nurseString1, nurseString2)
        End Select
    End Sub

    ''' <summary>
    ''' Codes are accepted only on '처방내역'; the history sub tab then picks the prescription form or
    ''' the disease-code form.
    ''' </summary>
    Public Sub Read_Code(var As CallVariableModel)
        If stab_Main.SelectedTab.Text = "처방내역" Then
            Select Case stab_History.SelectedTab.Text
                Case "분류별", "묶음별"
                    frmPrescription.CodeRecord(var)
                Case "상병별"
                    frmSkcodes.CodeRecord(var)
            End Select
        End If
    End Sub

    Public Sub Read_YakCode(var As CallVariableModel)
        If stab_Main.SelectedTab.Text = "처방내역" Then
            frmPrescription.YakCodeRecord(var)
        End If
    End Sub

    Public Sub Read_Mc(var As CallVariableModel)
        Select Case stab_Main.SelectedTab.Text
            Case "처방내역"
                frmPrescription.McRecord(var)
        End Select
    End Sub

    ''' <summary>
    ''' Repeats a past record into the current prescription. PRN and insulin sheets refuse it. Rows
    ''' from the disease tab, or C rows whose CellGubun is not "1", go to the disease-code form;
    ''' everything else goes to the prescription form, with the ByRef flags passed through so the
    ''' caller sees any change.
    ''' </summary>
    Public Sub Read_History(ddR As pelnodexCalculateStructure.clsCalculateStructure.ddRecord, Optional ByRef Allcancel As Boolean = False, Optional dd As Boolean = False, Optional ByRef AllYes As Boolean = False)
        Select Case stab_Main.SelectedTab.Text
            Case "처방내역"
                Select Case frmPrescription.sprCb.ActiveSheet.SheetName
                    Case "PRN", "인슐린처방"
                        Msg("PRN(인슐린처방)상태에서 과거력을 반복할수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                End Select

                If ddR.SkTabSelected Then
                    ' The current Patient.Chart is used, not a chart taken from ddR.
                    frmSkcodes.historySkInsert(ddR.Saup, ddR.Weibgu, Patient.Chart, ddR.Yuhyung, ddR.Jinchal, ddR.Ymd, ddR.Chojae, "00", Hanbang)
                    Exit Sub
                End If

                If ddR.CellGubun <> "1" And ddR.Gubun = "C" Then
                    frmSkcodes.HistoryRecord(ddR)
                    Exit Sub
                End If

                frmPrescription.HistoryRecord(ddR, Allcancel, dd, AllYes)
        End Select
    End Sub

    Public Sub SetSelectedTab_당일증상()
    End Sub

    ''' <summary>
    ''' The IByEntry getters return the form's shared fields as they stand; GetYmd formats Schedule
    ''' as yyyyMMdd on each call.
    ''' </summary>
    Public Function GetEMRDocSignAuto() As String Implements IByEntry.GetEMRDocSignAuto
        Return EMRDocSignAuto
    End Function

    Public Function GetEMRSign() As Integer Implements IByEntry.GetEMRSign
        Return EMRSIGN
    End Function

    Public Function GetEMRSignFile() As String Implements IByEntry.GetEMRSignFile
        Return EMRSignFile
    End Function

    Public Function GetEMRSignAuto() As String Implements IByEntry.GetEMRSignAuto
        Return EMRSignAuto
    End Function

    Public Function GetJr() As jrRecord Implements IByEntry.GetJr
        Return Patient
    End Function

    Public Function GetYmd() As String Implements IByEntry.GetYmd
        Return Format(Schedule, "yyyyMMdd")
    End Function

    Public Function GetWeibgu() As String Implements IByEntry.GetWeibgu
        Return Weibgu
    End Function

    Public Function GetUsrR() As pelnodexVarSetup.clsVarSetup.userRecord Implements IByEntry.GetUsrR
        Return CurrentUser
    End Function

    Public Function GetWj() As wjtRecord Implements IByEntry.GetWj
        Return Accident
    End Function

    Public Function GetIt() As ittRecord Implements IByEntry.GetIt
        Return Admission
    End Function

    Public Function GetHanbang() As Boolean Implements IByEntry.GetHanbang
        Return Hanbang
    End Function

    Public Function GetJINSU() As Boolean Implements IByEntry.GetJINSU
        Return JINSU
    End Function

    ''' <summary>
    ''' Returns PJINCHAL, which is a different field from Patient.Jinchal.
    ''' </summary>
    Public ReadOnly Property JinchalX As String Implements IByEntry.JinchalX
        Get
            Return PJINCHAL
        End Get
    End Property

    ''' <summary>
    ''' Returns the same Accident value as GetWj.
    ''' </summary>
    Public ReadOnly Property WjX As wjtRecord Implements IByEntry.WjX
        Get
            Return Accident
        End Get
    End Property

    Public Sub Read_JinryoGaesan() Implements IByEntry.Read_JinryoGaesan
    End Sub

    Public Sub clientButtonEvent(ByVal parentButtonIndex As Integer) Implements IPublicMainBy.clientButtonEvent
    End Sub

End Class
