' Handles the ward entry form's save, re-save, cancel, memo, diagnosis, reference and order-print
' actions. The save buttons go through SaveBtnClick, which dispatches on the selected main tab
' caption. On the prescription tab, control passes to saveClicked, then SaveRtn (checks), then
' jrRecordSetting and JinryoSave (persist), then SjcSave (ward memo). The Saving field is shared
' state used as a re-entry guard; every return in SaveRtn sets it back to False. After a
' successful save the form is cleared with Clear_IB, Clear_Sub and Clear_Data and the patient list
' is searched again; a re-save may move Schedule forward and reload the same patient.
Imports ComPublic
Imports pelnodexModCommon
Imports pelnodexVarSetup
Imports pelnodexCalculateStructure
Imports pelnodexModels
Imports pelnodexRefInterface

Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm


    Private Sub btn_Field_Click(sender As Object, e As EventArgs) Handles btn_Field.Click
        Dim Emr As Object
        ' The viewer is created by reflection and held as Object, so the EMRFieldList call is
        ' late-bound and resolved only at run time. It receives the current user and the schedule
        ' date as yyyyMMdd.
        Emr = modCommon.DllReflection("cspEMRNewViewer.dll", "clsEMRNewViewer")
        Emr.EMRFieldList(CurrentUser, Format(Schedule, "yyyyMMdd"))
    End Sub

    Private Sub btn_mSave_Click(sender As Object, e As EventArgs) Handles btn_mSave.Click
        ' Normal save: ReSave is False, so saveClicked uses save type 1 and clears the form
        ' afterwards.
        SaveBtnClick()
    End Sub

    Private Sub btn_reSave_Click(sender As Object, e As EventArgs) Handles btn_reSave.Click
        ' Re-save: saveClicked uses save type 2 and may reload the same patient for the same or
        ' the next day.
        SaveBtnClick(True)
    End Sub

    ''' <summary>
    ''' Dispatches on the Korean tab captions, so renaming a tab caption stops its save from running
    ''' without any error. A caption that matches no case does nothing.
    ''' </summary>
    Private Sub SaveBtnClick(Optional ReSave As Boolean = False)
        ' With no patient chart loaded, no tab saves anything.
        If Trim(Patient.Chart) = "" Then Exit Sub

        Select Case stab_Main.SelectedTab.Text
            Case "전체내역"
                Dim TabTag As String = Trim(frmJd_ib.Tab_Main.SelectedTab.Tag)
                ' In the full-history tab, only a PICKUP or ACTING sub-tab produces a message; any
                ' other tag falls through and nothing is saved here.
                If TabTag = "PICKUP" OrElse TabTag = "ACTING" Then
                    modCommon.Msg($"이제 Pickup 및 Acting 저장은 하단의 저장 버튼을 이용해주세요.", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            Case "처방내역"
                ' The prescription save runs only after the user confirms with Yes.
                If modCommon.Msg(Accident.Suname & "님의 진료 자료를 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                    Call saveClicked(ReSave)
                End If
            Case "간호기록"
                ' The nursing tab has its own inner tabs; the inner caption selects the nursing
                ' record form or the check record form.
                Select Case stab_Ns.SelectedTab.Text
                    Case "간호기록"
                        Me.frmNurseRecord.mSave(False)
                    Case "점검기록"
                        frmNsDRG.mSave()
                End Select
            Case "Vital Sign"
                Me.frmVital.mSave(False)
            Case "간호및처치"
                Me.frmTreatment.mSave()
                ' Each save here is followed by a search, so the grid shows what was just stored.
                Me.frmTreatment.mSearch()
            Case "임상관찰"
                Me.frmTPR.mSave()
                Me.frmTPR.mSearch()
            ' The I/O Sheet tab has no save action in this dispatcher.
            Case "I/O Sheet"
        End Select
    End Sub

    '2023 징수차수 수정 시작 ---
    Public Sub saveClicked(Optional ByVal ReSave As Boolean = False)
        Dim tmpYmd As String, tmpYmd2 As String, ReChk As Boolean
        ' DoEvents lets the save panel paint before the blocking save work starts.
        Show_SavePnl()
        System.Windows.Forms.Application.DoEvents()

        If ReSave = True Then
            tmpYmd2 = ""
            tmpYmd = Format(Schedule, "yyyyMMdd")
            ' Save type 2 is passed down to jrRecordSetting and JinryoSave; nothing after this
            ' line runs if SaveRtn returns False.
            If SaveRtn(2, False) Then
                ReChk = False
                ' Choosing the reload date: when Weibgu is "1", the patient is always reloaded.
                ' The date stays the same when JINSU is True; otherwise it moves to the next day
                ' and Schedule is updated. When Weibgu is not "1", the patient is reloaded on the
                ' same date only when JINSU is False; otherwise the form is left empty.
                If Trim(Weibgu) = "1" Then
                    If JINSU = True Then
                        tmpYmd2 = tmpYmd
                    Else
                        ' nextYmdSeek may return the unchanged date if the user declines past the
                        ' discharge date. ParseExact then simply re-reads the same day.
                        tmpYmd2 = nextYmdSeek(tmpYmd)
                        Schedule = Date.ParseExact(tmpYmd2, "yyyyMMdd", Nothing)
                    End If
                    ReChk = True
                Else
                    If JINSU = False Then
                        ReChk = True
                        tmpYmd2 = tmpYmd
                    End If
                End If

                ' The chart, insurance type and room codes are copied before the Clear calls below
                ' reset the controls they come from.
                Dim tChartNo As String = txt_Chart.Text
                Dim tYuhyung As String = CStr(com_Yuhyung.SelectedValue)
                Dim tJinchal As String = CStr(com_Jinchal.SelectedValue)

                Clear_IB(False, "")
                Clear_Sub()
                Clear_Data()

                If ReChk = True Then
                    ' Reloads the copied patient on the chosen date; the remaining arguments are
                    ' the fixed blanks and zeros this call expects.
                    Call JrSet(tChartNo, tYuhyung, tJinchal, tmpYmd2, "", "", "", "", "", "", "", 0, "", "00", 0, 0, False, False)
                Else
                    txt_Chart.Focus()
                End If
                ' The list is refreshed in both branches so the saved record shows up.
                frmJd_ib.mSearch()
            End If
        Else
            If SaveRtn(1, False) Then
                ' The chart is kept before clearing, so the refreshed list can be searched for the
                ' patient just saved.
                Dim tCharT As String = Patient.Chart
                Clear_IB(False, "")
                Clear_Sub()
                Clear_Data()
                txt_Chart.Focus()
                frmJd_ib.mSearch(tCharT)
            End If
        End If
        ' The panel is hidden whether or not the save succeeded.
        Hide_SavePnl()
    End Sub

    ''' <summary>
    ''' Returns the day after Ymd as yyyyMMdd. A value that is not a date comes back trimmed and
    ''' unchanged.
    ''' </summary>
    Public Function nextYmdSeek(Ymd As String) As String
        Dim strYMD As String = ""
        If Not IsDate(Dtrim(Ymd)) Then
            Return Trim(Ymd)
        End If

        strYMD = Format(DateAdd("d", 1, Dtrim(Ymd)), "yyyyMMdd")
        ' Applies only to an admission whose Gubun is "2" and that has a discharge date. The
        ' yyyyMMdd strings compare correctly as text because both are eight digits with the year
        ' first.
        If Trim(Admission.Teymd) <> "" And Trim(Admission.Gubun) = "2" And Trim(Admission.Teymd) < Trim(strYMD) Then
            ' CInt turns the eight-digit discharge date into a number, and the 0000년 00월 00일 mask
            ' splits it into year, month and day text.
            If Msg("차트번호 " & Patient.Chart & "번 " & Accident.Suname & "님의 퇴원일자는 " & Format(CInt(Admission.Teymd), "0000년 00월 00일") & " 입니다.!!! " & vbCrLf &
                   "그래도 계속 입력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                ' Declining keeps the original date, and the calendar control is not moved.
                Return Trim(Ymd)
            End If
        End If
        ' Only an accepted next day is pushed into the calendar picker.
        frmCalendar.dt_Ymd.Value = Dtrim(strYMD)
        Return Trim(strYMD)
    End Function
    '--------------------------------------------------------------

    Private Function EMRSIgnCheck() As Boolean
        ' EMRSIGN 1 asks for a signature interactively. EMRSIGN 2 uses the preset EMRSignFile and
        ' requires a non-zero EMRSignAuto. Any other value skips signing. Each failure clears
        ' Saving and returns False.
        Select Case EMRSIGN
            Case 1
                '_____________ EMR 진료기록 서명 _____________
                '자동서명 받을려면 
                If EMRSignRequest(CurrentUser, Patient.signFile, "병동관리", Patient.Ymd, PJINCHAL, EMRSignAuto, EMRDocSignAuto) = False Then
                    Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    Return False
                End If
                '______________________________________

            Case 2  '2021.04.07 - 최초사인시 이이이이님이 사인했습니다. 를 표시
                Patient.signFile = EMRSignFile
                If Val(EMRSignAuto) = 0 Then    '2021.04.16 - 사인을 안하면 저장안됨
                    Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    Return False
                End If
        End Select

        '________ EMR인증서 로그인 -------
        CurrentUser.certSave = False  'cspMedOpinion 에서만 True
        If CurrentUser.certSave Then  '보험적리동록 저장순간 계속 보임 차후 기능은 삭제 2017-02-14
            ' certIndex 1 performs a certificate login now. certIndex 2 only checks an earlier
            ' login result held in certYes.
            Select Case CurrentUser.certIndex
                Case 1
                    'EMR인증서 로그인을하지않았으면 중단
                    CurrentUser.certYes = clsCert.Login(CurrentUser, False, True)
                    If CurrentUser.certYes = False Then
                        Msg("인증서 로그인을 하지 않으면 저장할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                        Saving = False
                        Return False
                    End If
                    '_______________________________________
                Case 2
                    If CurrentUser.certYes = False Then
                        Msg("인증서 로그인을 하지 않으면 저장할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
                        Saving = False
                        Return False
                    End If
            End Select
        End If
        Return True
    End Function

    ''' <summary>
    ''' saveGubun is 1 for a normal save and 2 for a re-save. It is passed on to jrRecordSetting and
    ''' JinryoSave. Every return sets Saving to False.
    ''' </summary>
    Public Function SaveRtn(saveGubun As Integer, Optional EMRCertTrue As Boolean = False) As Boolean Implements IPublicMainBy.SaveRtn
        Dim StatusChk = False
        Dim tmpYmd As String
        tmpYmd = Format(Schedule, "yyyyMMdd")

        ' The permission check runs before the re-entry guard, so a user without insert rights
        ' always gets this message.
        If Trim(CurrentUser.aInsert) <> "1" Then
            Msg(CurrentUser.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Saving = False
            Return False
        End If

        ' A call that finds Saving already set clears the flag and refuses, instead of running a
        ' second save.
        If Saving Then
            Saving = False
            Return False
        End If

        Saving = True

        If Trim(txt_Chart.Text) = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            txt_Chart.Focus()
            Saving = False
            Return False
        End If
        If Trim(com_Yuhyung.Text) = "" Then
            Msg("보험유형을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            com_Yuhyung.Focus()
            Saving = False
            Return False
        End If
        ' A missing room is reported, but the save stops only when the room combo is enabled; with
        ' a disabled combo it continues.
        If Trim(com_Jinchal.Text) = "" Then
            Call Msg("진료실을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            If com_Jinchal.Enabled = True Then
                com_Jinchal.Focus()
                Saving = False
                Return False
            End If
        End If
        ' The room's code value, not its display text, is what gets saved.
        Dim tJinchal As String = CStr(com_Jinchal.SelectedValue)

        If Trim(Patient.Chojae) = "" Then
            Msg("초재진을 확인하세요.!!" & vbCrLf & "저장되지 않았습니다.!", MessageBoxButtons.OK, 1, "")
            com_Chojae.Focus()
            Saving = False
            Return False
        Else
            ' The check uses the Patient value, but the value actually saved is taken from the
            ' combo.
            Patient.Chojae = CStr(com_Chojae.SelectedValue)
        End If

        ' These record fields are reset on every save before the record is built; the sign file is
        ' filled again by the signing step below.
        Patient.Jr1 = "0"
        Patient.Jr2 = ""     '진료후 인쇄를 할 때 RsMain에 선택된 상태로 DB에 저장
        Patient.signFile = ""
        '*****************************************
        '2021.07.20 - 지라시 수정요청

        If UCase(WKSREC(CInt(Patient.Saup)).kSetup4) = "Y" AndAlso Admission.lastRoom = "1" Then
            If Trim(Patient.Chojae) <> "E" Then  '퇴원구분이 임종이 아니면
                If Msg("입퇴원등록시 임종실로 구분되어 있는 환자입니다. 입원구분을 확인하세요!!" & vbCrLf &
                        "임종실구분을 하지 않은 상태로 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                    Saving = False
                    Return False
                End If
            End If
        End If
        '*****************************************

        Select Case EMRSIGN
            Case 1
                '_____________ EMR 진료기록 서명 _____________
                '자동서명 받을려면 
                If EMRSignRequest(CurrentUser, Patient.signFile, "병동관리", Patient.Ymd, PJINCHAL, EMRSignAuto, EMRDocSignAuto) = False Then
                    Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    Return False
                End If
                '______________________________________

            Case 2  '2021.04.07 - 최초사인시 이이이이님이 사인했습니다. 를 표시
                Patient.signFile = EMRSignFile
                If Val(EMRSignAuto) = 0 Then    '2021.04.16 - 사인을 안하면 저장안됨
                    Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    Return False
                End If
            Case Else   '코드없음
        End Select

        'EMR인증서 로그인 ------------------------------------------
        If clsCert.Permission(CurrentUser) = False Then
            Saving = False
            Return False
        End If

        Dim strMsg As String
        ' A non-empty result blocks the save. Mid from position 3 drops the first two characters
        ' of the result before display.
        strMsg = PStatusData.GetCheckMsg(CurrentUser, Patient.Saup, Patient.Chart, Weibgu, tmpYmd, Admission.Ibymd)
        If strMsg <> "" Then
            Msg(Mid(strMsg, 3), MessageBoxButtons.OK, 1, "")
            Saving = False
            Return False
        End If

        ' Runs the prescription grid's row-leave handling for Patient before the record is built
        ' from it.
        Call frmPrescription.LeaveRow(Patient, False, False)


        '* 현재는 진료의뢰 메모에 마지막 코드(숫자)를 참조 대체하여 사용
        '* 숫자에 대한 해석은 별도로 관리(주석이 라 생각)
        Patient.Jr13 = ""
        ' The referral institution code goes into Jr13 only when a referral feature is on and the
        ' box is checked. An empty selection then blocks the save.
        If WhanWha Or JinryoRequest2020 Then
            If chk_Request.Checked = True Then  '2023.01.13 - 체크박스에 체크가 되었을 때 전달
                Patient.Jr13 = dpCodeShow("04")
                If Trim(Patient.Jr13) = "" Then
                    Msg("진료의뢰시 의뢰한 요양기관을 선택하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    Return False
                End If
            End If
        End If

        ' StatusChk starts False and is passed on unchanged here and to JinryoSave as its daegiYn
        ' argument.
        If jrRecordSetting(Patient, tmpYmd, tJinchal, Patient.Gigan, saveGubun, StatusChk) = False Then
            Saving = False
            Return False
        End If

        If JinryoSave(Patient, tJinchal, saveGubun, StatusChk) = False Then
            Saving = False
            Return False
        End If

        Saving = False
        Return True
    End Function

    ''' <summary>
    ''' The prescription tab takes priority over the sub-tab tag. PICKUP always reports success,
    ''' ACTING returns ActingSave's result, and any other combination returns False without saving.
    ''' </summary>
    Public Function JinryoSave(JR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, Jinchal As String, Optional saveGubun As Integer = 0, Optional daegiYn As Boolean = False) As Boolean
        JinryoSave = False
        Dim TabTag As String = Trim(frmJd_ib.Tab_Main.SelectedTab.Tag)
        If stab_Main.SelectedTab.Text = "처방내역" Then
            JinryoSave = frmPrescription.JrSave(durClient, durPres, durRltSet, JR, New ComPublic.JrSaveDto With {
                .Js = Js,
                .Ymd = Format(Schedule, "yyyyMMdd"),
                .Jinchal = Jinchal,
                .Pulv = If(chkPulv.Checked, "1", ""),
                .SaveGubun = saveGubun,
                .DaegiYn = daegiYn,
                .JdTabTag = TabTag
            })
        ElseIf TabTag = "PICKUP" Then
            frmPrescription.PickUpSave("")
            JinryoSave = True
        ElseIf TabTag = "ACTING" Then
            JinryoSave = frmPrescription.ActingSave(JR, Admission)
        End If

        ' The ward memo is written only after a successful clinical save.
        If JinryoSave Then
            Call SjcSave()
        End If
    End Function

    ''' <summary>
    ''' Upserts the ward memo, both plain text and RTF, into hsjc for Hanbang or sjc otherwise,
    ''' keyed by index '1' and the chart. All values are escaped with SqlStr before being placed in
    ''' the SQL text.
    ''' </summary>
    Private Sub SjcSave()
        Dim SqlQ As String
        Dim iPo As New DataTable
        Dim tmpJc As String, tmpJcRtf As String
        Dim SjcDb As String

        tmpJc = SqlStr(GetStr(RTrim(txt_WardMemo.Text), 0), 0)
        tmpJcRtf = SqlStr(txt_WardMemo.Rtf, 0)

        SjcDb = IIf(Hanbang = True, "hsjc", "sjc")
        SqlQ = "SELECT sjc_chart FROM " & SjcDb
        SqlQ = SqlQ & " WHERE sjc_index = '1' "
        SqlQ = SqlQ & " AND sjc_chart = '" & SqlStr(Patient.Chart, 0) & "'   "
        iPo = My_SELECT(myCon, SqlQ, WSREC.DBDir)
        ' With no existing row, a new row is inserted with blank etc columns. Otherwise only the
        ' text and RTF columns are updated, so the etc columns keep their values.
        If iPo.Rows.Count = 0 Then
            SqlQ = " REPLACE INTO " & SjcDb
            SqlQ = SqlQ & " ( sjc_index, sjc_chart, sjc_jc, sjc_rtf, sjc_etc1, sjc_etc2, sjc_etc3 ) "
            SqlQ = SqlQ & " VALUES "
            SqlQ = SqlQ & " ( '1', '" & SqlStr(Patient.Chart, 0) & "' , '" & tmpJc & "', '" & tmpJcRtf & "', '', '', '' ) "
            Call My_EXECUTE(myCon, SqlQ, WSREC.DBDir)
        Else
            SqlQ = "UPDATE " & SjcDb & " SET "
            SqlQ = SqlQ & " sjc_jc = '" & tmpJc & "', "
            SqlQ = SqlQ & " sjc_rtf = '" & tmpJcRtf & "' "
            SqlQ = SqlQ & " WHERE sjc_index = '1' "
            SqlQ = SqlQ & " AND sjc_chart = '" & SqlStr(Patient.Chart, 0) & "' "
            Call My_EXECUTE(myCon, SqlQ, WSREC.DBDir)
        End If
    End Sub

    Private Sub btn_mCancel_Click(sender As Object, e As EventArgs) Handles btn_mCancel.Click
        Dim tmpYmd As String
        Dim tmpJr15 As Boolean
        ' FormLoadChk is False for the whole reset and is set back to True only after the sheet
        ' search finishes.
        FormLoadChk = False
        Call TabEvent(False)
        Call Clear_IB(False, "")
        Call Clear_Sub()
        Call Clear_Data()
        Me.txt_Chart.Focus()
        Me.frmJd_ib.mSearch()
        ' Patient.Ymd is read after the Clear calls, so the sheet search uses whatever date they
        ' leave.
        tmpYmd = Patient.Ymd : tmpJr15 = False
        Call SheetSearch(tmpYmd, tmpJr15, False)
        FormLoadChk = True
    End Sub

    Private Sub btn_mExit_Click(sender As Object, e As EventArgs) Handles btn_mExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_stab_etc_Memo_Click(sender As Object, e As EventArgs) Handles btnSave_stab_etc_Memo.Click
        ' Saves the memo on its own, without the clinical checks and permission checks in SaveRtn.
        If Trim(Patient.Chart) = "" Then Exit Sub
        Call SjcSave()
        Msg("병동메모가 저장되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub btnSave_stab_Etc_Jindan_Click(sender As Object, e As EventArgs) Handles btnSave_stab_Etc_Jindan.Click
        If Trim(Patient.Chart) = "" Then Exit Sub
        JindanSave()
    End Sub

    ''' <summary>
    ''' Stores the operation date, diagnosis and operation text in po, keyed by chart, admission
    ''' date and the date held in dt_Opymd.Tag. When all three inputs are empty it returns silently
    ''' with no message.
    ''' </summary>
    Private Sub JindanSave()
        Dim SqlQ As String
        Dim tmpSusulymd As String, tmpRemark As String, tmpOperation As String
        Dim tmpYmd As String

        ' Dashes are stripped so the date picker's text is stored in yyyyMMdd form.
        tmpSusulymd = Replace(dt_Opymd.Text, "-", "")
        tmpRemark = Trim(txt_Diagnosis.Text)
        tmpOperation = Trim(txt_Operation.Text)

        tmpYmd = Trim(dt_Opymd.Tag)

        If Trim(tmpSusulymd) = "" And Trim(tmpRemark) = "" And Trim(tmpOperation) = "" Then
            Exit Sub
        End If

        SqlQ = "SELECT po_chart FROM po "
        SqlQ = SqlQ & " WHERE po_chart = '" & SqlStr(Patient.Chart, 0) & "' "
        SqlQ = SqlQ & "  AND po_ibymd = '" & SqlStr(Admission.Ibymd, 0) & "' "
        SqlQ = SqlQ & "  AND po_ymd = '" & SqlStr(tmpYmd, 0) & "' "
        ' The lookup also matches the operation date when one is given; the UPDATE below matches
        ' only chart, admission date and date.
        If Trim(tmpSusulymd) <> "" Then
            SqlQ = SqlQ & " AND po_susulymd = '" & SqlStr(tmpSusulymd, 0) & "' "
        End If
        If My_SELECT(myCon, SqlQ, WSREC.DBDir).Rows.Count = 0 Then

            ' The fallback to Patient.Ymd applies only to the insert; the lookup above used the
            ' tag value as it was.
            If Trim(tmpYmd) = "" Then tmpYmd = Patient.Ymd
            SqlQ = " REPLACE INTO po "
            SqlQ = SqlQ & " ( po_chart, po_ibymd, po_ymd, po_itgubun, po_susulymd, po_remark, po_operation, po_username, po_upuser, po_indate, po_update, po_etc1, po_etc2, po_etc3 ) "
            SqlQ = SqlQ & " VALUES ( "
            SqlQ = SqlQ & " '" & SqlStr(Patient.Chart, 0) & "', '" & SqlStr(Admission.Ibymd, 0) & "', '" & SqlStr(tmpYmd, 0) & "', '" & SqlStr(Admission.Gubun, 0) & "', '" & SqlStr(tmpSusulymd, 0) & "', '" & SqlStr(tmpRemark, 0) & "', '" & SqlStr(tmpOperation, 0) & "', '" & SqlStr(CurrentUser.ID, 0) & "', "
            SqlQ = SqlQ & " '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '' ) "
            Call My_EXECUTE(myCon, SqlQ, WSREC.DBDir)
        Else
            SqlQ = " UPDATE po SET "
            SqlQ = SqlQ & " po_susulymd = '" & SqlStr(tmpSusulymd, 0) & "', "
            SqlQ = SqlQ & " po_remark = '" & SqlStr(tmpRemark, 0) & "', "
            SqlQ = SqlQ & " po_operation = '" & SqlStr(tmpOperation, 0) & "', "
            SqlQ = SqlQ & " po_upuser = '" & SqlStr(CurrentUser.ID, 0) & "', "
            SqlQ = SqlQ & " po_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
            SqlQ = SqlQ & " WHERE po_chart = '" & SqlStr(Patient.Chart, 0) & "' "
            SqlQ = SqlQ & " AND po_ibymd = '" & SqlStr(Admission.Ibymd, 0) & "' "
            SqlQ = SqlQ & " AND po_ymd = '" & SqlStr(tmpYmd, 0) & "' "
            Call My_EXECUTE(myCon, SqlQ, WSREC.DBDir)
        End If
        Msg("저장되었습니다.!!!", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub btnTop_참고_Click(sender As Object, e As EventArgs) Handles btnTop_참고.Click
        Dim tmpChart As String
        tmpChart = txt_Chart.Text
        If tmpChart = "" Then
            Exit Sub
        End If

        ' The reference form receives this form's database and table names, then opens on tab 0
        ' with its search boxes emptied.
        With frmChamgo
            .DBNAME = DBNAME
            .JITEM = JITEM
            .JRTABLE = JRTABLE
            .JCTABLE = JCTABLE
            .tab_Main.SelectedTabIndex = 0
            .Tab_Display(0) '1-경과기록, 6-Lab검사, 4-영상검사 가능
            .txt_Yscode.Text = ""
            .txt_JyDup.Text = ""
            .txt_Ysmyung.Text = ""
            .Visible = True
        End With
    End Sub

    Private Sub btn_mPrint_Click(sender As Object, e As EventArgs) Handles btn_mPrint.Click
        Call printButtonClicked()
    End Sub

    Private Sub bBtn원내약전체출력_Click(sender As Object, e As EventArgs) Handles bBtn원내약전체출력.Click
        PrintDoctorOrderSheet(DoctorOrderPrintType.Entire)
    End Sub

    ''' <summary>
    ''' One handler serves two preview buttons.
    ''' </summary>
    Private Sub bBtn원내약전체출력미리보기_Click(sender As Object, e As EventArgs) Handles bBtn원내약전체출력미리보기.Click, bBtn원내역전체출력미리보기.Click
        PrintDoctorOrderSheet(DoctorOrderPrintType.Entire, True)
    End Sub

    Private Sub bBtn원내약퇴원약출력_Click(sender As Object, e As EventArgs) Handles bBtn원내약퇴원약출력.Click
        PrintDoctorOrderSheet(DoctorOrderPrintType.QPrescriptionQUInpatOrderDrug)
    End Sub

    Private Sub bBtn당일퇴원약미리보기_Click(sender As Object, e As EventArgs) Handles bBtn당일퇴원약미리보기.Click
        PrintDoctorOrderSheet(DoctorOrderPrintType.QPrescriptionQUInpatOrderDrug, True)
    End Sub

    Private Sub bBtn원내약주사출력_Click(sender As Object, e As EventArgs) Handles bBtn원내약주사출력.Click
        PrintDoctorOrderSheet(DoctorOrderPrintType.QPrescriptionQUInjectionDrug)
    End Sub

    Private Sub bBtn원내약주사출력미리보기_Click(sender As Object, e As EventArgs) Handles bBtn원내약주사출력미리보기.Click
        PrintDoctorOrderSheet(DoctorOrderPrintType.QPrescriptionQUInjectionDrug, True)
    End Sub

    ''' <summary>
    ''' Prints or previews the doctor order sheet of the given type for the schedule date. On the
    ''' prescription tab it can optionally save first.
    ''' </summary>
    Private Sub PrintDoctorOrderSheet(ByVal printType As DoctorOrderPrintType, Optional ByVal preview As Boolean = False)
        Dim OrderPrint As DoctorOrderPrint
        Dim tmpOK As Boolean
        Dim tmpYmd As String

        If Trim(Patient.Chart) = "" Then Exit Sub
        If Trim(CurrentUser.aPrint) <> "1" Then
            Msg(CurrentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Preview skips the confirmation prompt; a real print asks first.
        If preview <> True AndAlso Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        tmpOK = False
        ' The date is captured before any save, so the print uses the date the user was viewing.
        tmpYmd = Format(Schedule, "yyyyMMdd")

        ' The short-circuit order matters: the save prompt appears only on the prescription tab,
        ' and SaveRtn runs only after a Yes.
        If stab_Main.SelectedTab.Text = "처방내역" AndAlso Msg(Accident.Suname & "님의 진료 자료를 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes AndAlso SaveRtn(1, False) Then
            tmpOK = True
            Call Clear_IB(False, "")
            Call Clear_Sub()
        End If

        ' The chart is checked again after the optional save and partial clear.
        If Trim(Patient.Chart) <> "" Then
            OrderPrint = New DoctorOrderPrint(Patient, Admission, Accident, Hanbang)
            OrderPrint.PrintType = printType
            OrderPrint.Preview = preview
            OrderPrint.OrderPrintReady(tmpYmd)
        End If

        ' Clear_Data runs only after the order print has been prepared, and only when a save
        ' happened.
        If tmpOK Then
            Call Clear_Data()
        End If
    End Sub

End Class
