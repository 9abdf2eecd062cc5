' Validates and saves one entry from this form and also provides the prescription-number and
' duplicate-medication helpers. SaveRtn runs the checks in a fixed order: re-entry guard, insert
' permission, required fields, signature, certificate permission and patient status. It then fills
' the shared Claim record through jrRecordSetting and persists it through JinryoSave. The Saving
' flag is shared state: every exit from SaveRtn clears it, and the method returns False on any
' failed check and True only at the end. JinryoSave hands the record to frmPrescription, then
' stores the ward memo and the checklist state for the admission.
Imports ComPublic
Imports pelnodexCalculateStructure
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain
    Implements ComPublic.IPublicMainBy
    Implements IByEntry

    ''' <summary>
    ''' Every failure path clears Saving, sets the result to False and jumps to NextProcess, so the
    ''' flag never stays set after a rejected save.
    ''' </summary>
    Public Function SaveRtn(ByVal saveGubun As Integer, Optional ByVal EMRCertTrue As Boolean = False) As Boolean Implements ComPublic.IPublicMainBy.SaveRtn
        Dim tmpChojaeIP As String = ""
        Dim tmpJinchal As String = ""
        Dim tmpGyobu As Integer = 0

        Dim ChojaeTrueFalse As Boolean = False 'true 초진 false 재진
        Dim Ymd As String = Format(Schedule, "yyyyMMdd")

        '2021.11.16 수정 시작 ###################################################################################################################
        '저장버그건
        '더블클릭때문인지 더블로 클릭되는경우가 있는거같아서 이부분을 추가로 막아야할거같다
        If Saving = True Then
            ' A call that arrives while Saving is still True returns False and clears the flag
            ' instead of saving a second time.
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        Else
            Saving = True
        End If

        '2021.11.10: 사용자권한 체크
        If Trim(CurrentUser.aInsert) <> "1" Then
            Msg(CurrentUser.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        ' tmpChojaeIP becomes "1" or "2" from the calendar form's option buttons and stays empty
        ' if neither is checked; it is later passed to the patient status check.
        If frmCalendar.opt_Ib.Checked = True Then tmpChojaeIP = "1"
        If frmCalendar.opt_We.Checked = True Then tmpChojaeIP = "2"

        If Trim(txt_Chart.Text) = "" Then
            Msg("차트번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Call txt_Chart.Focus()
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        If Trim(InsuranceTypeCombo.Text) = "" Then
            Msg("보험유형을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Call InsuranceTypeCombo.Focus()
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        If frmCalendar.opt_Ib.Checked = False And frmCalendar.opt_We.Checked = False Then
            Msg("입원 또는 외래를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Call frmCalendar.opt_We.Focus()
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        If Trim(com_Jinchal.Text) = "" Then
            Msg("진료실을 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            ' The save stops here only when the combo can take focus; when it is disabled, the
            ' message is shown and the save continues.
            If com_Jinchal.Enabled = True Then
                Call com_Jinchal.Focus()
                Saving = False
                SaveRtn = False
                GoTo NextProcess
            End If
        End If

        Claim.Chojae = com_Chojae.SelectedValue
        If Trim(Claim.Chojae) = "" Then
            Msg("초재진을 확인하세요.!!" & vbCrLf & "저장되지 않았습니다.!", MessageBoxButtons.OK, 1, "")
            Call com_Chojae.Focus()
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If
        ' The value passes if it sorts between "1" and "9" as a string, or if it is exactly one of
        ' the letters A to I. Otherwise the save stops.
        If Not (Trim(Claim.Chojae) >= "1" And Trim(Claim.Chojae) <= "9" _
            Or Trim(Claim.Chojae) = "A" Or Trim(Claim.Chojae) = "B" _
            Or Trim(Claim.Chojae) = "C" Or Trim(Claim.Chojae) = "D" _
            Or Trim(Claim.Chojae) = "E" Or Trim(Claim.Chojae) = "F" _
            Or Trim(Claim.Chojae) = "G" Or Trim(Claim.Chojae) = "H" _
            Or Trim(Claim.Chojae) = "I") Then
            Msg("초재진을 확인하세요.!!" & vbCrLf & "저장되지 않았습니다.!", MessageBoxButtons.OK, 1, "")
            Call com_Chojae.Focus()
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If
        '2021.11.10: 사용자권한 체크

        If Not IsNumeric(Split(com_Gyobu.Text, ":")(0)) Then
            tmpGyobu = 0
        Else
            tmpGyobu = Split(com_Gyobu.Text, ":")(0)
        End If
        ' A missing number blocks the save only when Yewe is empty, Cherbang is "Y" and the parsed
        ' number is 0.
        If Trim(WSREC.Yewe) = "" And UCase(Claim.Cherbang) = "Y" And tmpGyobu = 0 Then ' 교부번호 확인시 수정 2019.06.24
            Msg("원외처방 교부번호가 없습니다.확인하세요!!", MessageBoxButtons.OK, 1, "")
            Call com_Gyobu.Focus()
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        tmpJinchal = com_Jinchal.SelectedValue

        Claim.Jr1 = "0"
        Claim.Jr2 = ""

        Claim.signFile = ""
        ' Mode 1 asks for a signature at save time. Mode 2 uses the preset EMRSignFile and stops
        ' the save when EMRSignAuto evaluates to 0. Any other mode leaves signFile empty.
        Select Case EMRSIGN
            Case 1
                If modDataSeek.EMRSignRequest(CurrentUser, Claim.signFile, "병동관리", Claim.Ymd, PJINCHAL, EMRSignAuto, EMRDocSignAuto) = False Then
                    Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    SaveRtn = False
                    GoTo NextProcess
                End If
            Case 2
                Claim.signFile = EMRSignFile
                If Val(EMRSignAuto) = 0 Then
                    Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                    Saving = False
                    SaveRtn = False
                    GoTo NextProcess
                End If
        End Select

        If clsCert.Permission(CurrentUser) = False Then
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        ' A non-empty result blocks the save. The message shown starts at its third character, so
        ' the first two characters are never displayed.
        Dim psConfirmValue As String = PStatusData.GetCheckMsg(CurrentUser, Claim.Saup, Claim.Chart, tmpChojaeIP, Ymd, AdmissionRecord.Ibymd)
        'psConfirmValue 값이 있으면 심사중 처방 또는 상태 변환 가능
        If psConfirmValue <> "" Then
            Msg(Mid(psConfirmValue, 3), MessageBoxButtons.OK, 1, "")
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        Claim.Jr13 = ""
        ' Jr13 is filled only when the request box is checked and one of the two request flags is
        ' on; an empty selection stops the save.
        If (WhanWha Or JinryoRequest2020) AndAlso chk_Request.Checked Then
            Claim.Jr13 = dpCodeShow("04")
            If Trim(Claim.Jr13) = "" Then
                Msg("진료의뢰시 의뢰한 요양기관을 선택하셔야 합니다.!!", MessageBoxButtons.OK, 1, "")
                Saving = False
                SaveRtn = False
                GoTo NextProcess
            End If
        End If


        Dim tmpMukum As Boolean
        ' Claim goes to the prescription form's LeaveRow before jrRecordSetting and JinryoSave
        ' read it.
        frmPrescription.LeaveRow(Claim, False, tmpMukum)

        ' ChojaeTrueFalse is never changed from False, so jrRecordSetting sees daegiYn = False.
        ' With saveGubun = 1 it therefore sets ChkTime to "1".
        If jrRecordSetting(Claim, Ymd, tmpJinchal, Claim.Gigan, saveGubun, ChojaeTrueFalse) = False Then
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        If JinryoSave(Claim, tmpJinchal, saveGubun, ChojaeTrueFalse) = False Then
            Saving = False
            SaveRtn = False
            GoTo NextProcess
        End If

        '수정 2015.04.10
        '상대서 체크한 경우만 처방
        If Trim(CStr(saveGubun)) = "1" And UCase(Trim(Claim.Cherbang)) = "Y" Then
            ' Printing needs saveGubun 1, Cherbang "Y" and a setting whose first character is "Y";
            ' all three must hold.
            If UCase(Strings.Left(WSREC.ChurbangPrtProg, 1)) = "Y" Then
                ChPrint(Ymd)
            End If
        End If


        ' Runs only after a successful save, when Setup206 is "Y".
        If UCase(WSREC.Setup206) = "Y" Then
            JrSet(Claim.Chart, Claim.Yuhyung, Claim.Jinchal, Claim.Ymd, "", "", "", "", "", "", "", 0, "", "00", 0, 0, False, False)
        End If

        Saving = False
        SaveRtn = True
        '2021.11.16 수정 끝 #####################################################################################################################

NextProcess:


    End Function

    '2021.11.10: 추가
    Private Function userSmartCheck(ByVal tUser As String) As Boolean
        ' Returns False when no member row matches the user id with both user_etc1 and user_etc2
        ' non-empty; otherwise it keeps the True set on the next line. The id is passed through
        ' SqlStr before it is placed in the query.
        Dim tmpDt As New DataTable, tmpSql As String
        userSmartCheck = True
        tmpSql = ""
        tmpSql = tmpSql & vbLf & "SELECT * FROM member "
        tmpSql = tmpSql & vbLf & "WHERE user_id = '" & modCommon.SqlStr(tUser, 0) & "' "
        tmpSql = tmpSql & vbLf & "  AND user_etc1 <> '' "
        tmpSql = tmpSql & vbLf & "  AND user_etc2 <> '' "
        If My_SELECT(myCon, tmpSql, WSREC.DBDir).Rows.Count = 0 Then Return False
    End Function

#Region "..진료의뢰"

    Public Function JinryoSave(ByVal JR As jrRecord, Jinchal As String, _
            Optional ByVal saveGubun As Integer = 0, Optional ByVal daegiYn As Boolean = False) As Boolean

        JinryoSave = False
        ' The tab tag is also passed into JrSaveDto, so JrSave receives the same tag that picks
        ' the branch below.
        Dim jdTabTag As String = Trim(Me.JinryoMainForm.Tab_Main.SelectedTab.Tag)
        '자료의 2단계 처리
        '1단계 프로세스에서 월말자료처리 시 다른달 자료를 처리하는것을 방지하기위해 2010.10.26
        If Trim(Me.JinryoMainForm.Tab_Main.SelectedTab.Tag) = "ACTING" Then
            ' On the "ACTING" tab only ActingSave runs; JrSave and PulvSave are skipped.
            JinryoSave = frmPrescription.ActingSave(JR, AdmissionRecord)
        Else
            '2018.10.24: 진료상황저장, 보험환자자료 대기 호출처리
            JinryoSave = frmPrescription.JrSave(durClient, durPres, durRltSet, JR,
                New JrSaveDto() With {.Js = JsRecords, .Ymd = Format(Schedule, "yyyyMMdd"), .Jinchal = Jinchal, .Pulv = If(Me.chkPulv.Checked, "1", ""),
                                      .SaveGubun = saveGubun, .DaegiYn = daegiYn, .JdTabTag = jdTabTag})
            '2018.10.24: 진료상황저장, 보험환자자료 대기 호출처리
            PulvSave(AdmissionRecord.Chart, AdmissionRecord.Ibymd, IIf(Me.chkPulv.Checked, "1", "0"))
        End If
        '2010.10.26
        If JinryoSave Then
            ' The memo and checklist are written only after the prescription save reports success,
            ' so a failed save leaves both unchanged.
            SjcSave(JR.Chart)

            Dim mSql As String
            '2010.10.26
            Dim argList As New List(Of String) From {
                If(Me.chk_chkList0.Checked, "1", "0"),
                If(Me.chk_chkList1.Checked, "1", "0"),
                If(Me.chk_chkList2.Checked, "1", "0"),
                If(Me.chk_chkList3.Checked, "1", "0"),
                If(Me.chk_chkList4.Checked, "1", "0"),
                If(Me.chk_chkList5.Checked, "1", "0")}

            ' ps_value packs the six checkboxes in order as one string. With boxes 0 and 2 ticked
            ' it becomes "101000". REPLACE overwrites any existing row with the same key.
            mSql = " REPLACE patientstate SET "
            mSql = mSql & " ps_chart = '" & modCommon.SqlStr(JR.Chart, 0) & "' "
            mSql = mSql & ",ps_ibymd = '" & modCommon.SqlStr(AdmissionRecord.Ibymd, 0) & "' "
            mSql = mSql & ",ps_ymd = '" & modCommon.SqlStr(JR.Ymd, 0) & "' "
            mSql = mSql & ",ps_value = '" & Join(argList.ToArray(), "") & "' "

            My_EXECUTE(myCon, mSql, WSREC.DBDir)
            '2010.10.26
        End If
    End Function

    ''' <summary>The ward memo of the chart (sjc/hsjc index 1), inserted or updated.</summary>
    Private Sub SjcSave(ByVal Chart As String)
        ' The plain memo goes through GetStr and then SqlStr; the RTF form is only passed through
        ' SqlStr. Both are stored side by side.
        Dim mMemo As String = modCommon.SqlStr(modCommon.GetStr(RTrim(Me.txt_WardMemo.Text), 0), 0)
        Dim mRtf As String = modCommon.SqlStr(Me.txt_WardMemo.Rtf, 0)

        Dim tmpTable As String
        ' HANBANG selects the hsjc table; otherwise the sjc table is used. Both use the same
        ' column names.
        tmpTable = IIf(HANBANG, "hsjc", "sjc")

        Dim mSql As String
        mSql = "SELECT sjc_chart FROM " & tmpTable
        mSql = mSql & " WHERE sjc_index = '1' "
        mSql = mSql & " AND sjc_chart = '" & modCommon.SqlStr(Chart, 0) & "'   "
        ' Inserts when no index-1 row exists for the chart and updates otherwise, so each chart
        ' keeps one index-1 memo row.
        If My_SELECT(myCon, mSql, WSREC.DBDir).Rows.Count = 0 Then
            mSql = " REPLACE INTO " & tmpTable
            mSql = mSql & " ( sjc_index, sjc_chart, sjc_jc, sjc_rtf, sjc_etc1, sjc_etc2, sjc_etc3 ) "
            mSql = mSql & " VALUES "
            mSql = mSql & " ( '1', '" & modCommon.SqlStr(Chart, 0) & "' , '" & mMemo & "', '" & mRtf & "', '', '', '' ) "
            My_EXECUTE(myCon, mSql, WSREC.DBDir)
        Else
            mSql = "UPDATE " & tmpTable & " SET "
            mSql = mSql & " sjc_jc = '" & mMemo & "', "
            mSql = mSql & " sjc_rtf = '" & mRtf & "' "
            mSql = mSql & " WHERE sjc_index = '1' "
            mSql = mSql & " AND sjc_chart = '" & modCommon.SqlStr(Chart, 0) & "' "
            My_EXECUTE(myCon, mSql, WSREC.DBDir)
        End If
    End Sub

    Public Function jrRecordSetting(ByRef ojrR As jrRecord, Ymd As String, Jinchal As String, ByRef Gigan As Integer _
            , ByVal saveGubun As Integer, ByVal daegiYn As Boolean) As Boolean
        Dim mSql As String = ""

        ' The result stays False unless every step runs; the required-field check exits early with
        ' False.
        jrRecordSetting = False

        ojrR.Jinchal = Jinchal
        ojrR.Jr5 = ""
        ojrR.Jr6 = ""

        ' Jr5 and Jr6 are reset and then passed to JinchalCheck2. Saup is taken from characters
        ' 2–3 of its result and Kwamok from characters 4–5.
        mSql = JinchalCheck2(ojrR.Jinchal, Ymd, ojrR.Jr5, ojrR.Jr6, "", "")
        ojrR.Saup = Mid(mSql, 2, 2)
        ojrR.Kwamok = Mid(mSql, 4, 2)

        ' Saup is derived just above, so an unmatched Jinchal that yields an empty Saup also fails
        ' here.
        If Trim(ojrR.Saup) = "" Or Trim(ojrR.Weibgu) = "" Or Trim(ojrR.Yuhyung) = "" _
            Or Trim(ojrR.Chart) = "" Or Trim(ojrR.Chojae) = "" Or Trim(ojrR.Jinchal) = "" Then
            Msg("자료가 정확하지 않습니다.!!!(진찰실, 외래입원구분, 차트번호,유형,초재진구분누락)", MessageBoxButtons.OK, 1, "")
            Call txt_Chart.Focus()
            Exit Function
        End If

        ' Colons and spaces are removed, so "09:30" becomes "0930". A blank field falls back to
        ' the current time in HHmm.
        If Replace(Replace(txt_tdbTime.Text, ":", ""), " ", "") <> "" Then
            ojrR.Time = Replace(Replace(txt_tdbTime.Text, ":", ""), " ", "")
        Else
            ojrR.Time = Format(Now, "HHmm")
        End If

        ojrR.Yewe = Trim(txt_Yewe.Text)
        ojrR.Gongsang = AdmissionRecord.Gongsang
        ojrR.Gongje = IIf(chk_Pregnant.Checked = True, "1", "0")
        ojrR.Toyak = IIf(chk_NotIbwon.Checked = True, 1, 0)

        ' Gigan is ByRef and reaches the caller's Claim.Gigan; non-numeric text gives 0.
        If IsNumeric(Trim(txt_Gigan.Text)) Then Gigan = CInt(txt_Gigan.Text) Else Gigan = 0

        If Trim(ojrR.Username) = "" Then ojrR.Username = CurrentUser.ID
        '2021.12.01 수정. 계단이면서 1회진료가 아닌경우 계단이면서 1회 진료인건 수정
        If saveGubun = 1 And daegiYn = False Then
            '2022.08.02: 대기자에서 계단방식으로 진료시작했을때, 1회진료 체크되지 않는부분 수정
            ojrR.ChkTime = "1"
        Else
            '2021.12.01 수정 끝 #########################################################################################################################

            '2021.02.26: 20줄 수정 05줄 삭제 jychk_P 010, JR.chktime 수정
            If UCase(Trim(ojrR.ChkTime)) <> "1" Then ojrR.ChkTime = "0" '물리 혹은 사전점검 사용시 사용함
        End If
        ' The birth date is derived from Jumin instead of being entered on the form.
        ojrR.birthDay = birthDaySeek(ojrR.Jumin)
        '심사과성명
        ojrR.skCode = ""
        ojrR.skKwamok = ""
        ojrR.Vcode = ""

        'NTBC 설정
        ojrR.notInfectSupervision = If(chk감염X.Checked, "1", "0")

        ' JsRecords is read from index 1, and only when its upper bound is above 0. Dots are
        ' removed from skCode, so "A1.2" becomes "A12".
        If UBound(JsRecords, 1) > 0 Then
            ojrR.skCode = Replace(JsRecords(1).skCode, ".", "")
            ojrR.Vcode = JsRecords(1).SpecialCode
            ojrR.skKwamok = JsRecords(1).Kwamok

        End If

        ' Etc8 is reset to "0" before it is passed to bohunGubunSeek when Setup122 is on.
        ojrR.Etc8 = "0"
        ojrR.bohunGubun = ""

        '2017.08.21 보훈대상 유형 변경으로 인한 수정
        '보훈적용 설정확인
        If UCase(WSREC.Setup122) = "Y" Then
            '2018.04.01 보훈확장기능 추가
            ojrR.bohunGubun = bohunGubunSeek(ojrR.Weibgu, ojrR.Yuhyung, ojrR.Ymd, ojrR.Gongsang, ojrR.Etc8, AccidentRecord.Wj12, ojrR.Age, AdmissionRecord.It18, AdmissionRecord.Jaboyn)
        End If

        If HANBANG = False Then
            ojrR.Etc7 = com_ExamIndex.SelectedValue
            ' Etc15 is "1" only for a Ymd on or after the cutoff string, compared as text, with
            ' the request box checked. Chojae "3" or "4" then forces it back to "0".
            ojrR.Etc15 = IIf(Trim(ojrR.Ymd) >= "20150715" And chk_Request.Checked = True, "1", "0")

            Select Case ojrR.Chojae
                Case "3", "4"
                    ojrR.Etc15 = "0"
            End Select
        Else
            ' 2020년 1월 1일 이후 진료의뢰관련
            ojrR.Etc15 = If(JinryoRequest2020 AndAlso chk_Request.Checked, "1", "0")

        End If
        jrRecordSetting = True
    End Function

    ''' <summary>
    ''' Reads the number before the colon, or the whole text when there is no colon.
    ''' </summary>
    Private Function gyobuSeekFromCombo(ByVal Saup As String, ByVal Ymd As String) As Integer

        Dim tmpGyobu As Integer

        Dim tmpStr As String = Trim(com_Gyobu.Text)
        If InStr(tmpStr, ":") = 0 Then
            tmpGyobu = myVal(tmpStr)
        Else
            tmpGyobu = myVal(Split(tmpStr, ":")(0))
        End If

        ' A zero number is replaced by MaxGyobuQuery on KBTABLE suffixed with the first six
        ' characters of Ymd (year and month). The combo is rewritten as "n:0".
        If tmpGyobu = 0 Then
            tmpGyobu = MaxGyobuQuery(DBNAME, KBTABLE & Mid(Ymd, 1, 6), Saup, Ymd)
            com_Gyobu.Text = tmpGyobu & ":" & 0
        End If

        Return tmpGyobu

    End Function

    Public Function CherbangIlsu(ByVal sGyobu As Integer) As Integer
        ' Delegates to modByEntry, passing this form's combo together with the number.
        Return modByEntry.CherbangIlsu(Me.com_Gyobu, sGyobu)
    End Function

#End Region

    ''' <summary>
    ''' Returns True only when the user answers No to the overlap warning.
    ''' </summary>
    Public Function medDuplicate(wJr As clsCalculateStructure.jrRecord, ByVal tJy() As clsCalculateStructure.jyRecord, ByVal Ymd As String) As Boolean
        medDuplicate = False

        Dim i As Integer
        Dim tDup As Boolean = False
        Dim medDup As Boolean = True

        ' Only items with hCode "03", mCode "10", an empty Wecode and a non-empty Sungbun are
        ' checked. Characters 1–4 and character 7 of Sungbun are passed on.
        For i = 1 To UBound(tJy)
            With tJy(i)
                If Trim(.hCode) = "03" And Trim(.mCode) = "10" And Trim(.Wecode) = "" _
                    And Trim(.Sungbun) <> "" Then
                    If medDuplicateCheck(wJr, Ymd, .yCode, .Myung, Mid(.Sungbun, 1, 4), Mid(.Sungbun, 7, 1), "") = False Then
                        ' The first item whose check returns False ends the loop and suppresses
                        ' the warning for the whole list.
                        medDup = False
                        Exit For
                    End If

                    tDup = True
                End If
            End With
        Next

        ' The warning appears only if at least one item was checked and every check returned True.
        If tDup = True And medDup = True Then
            If Msg(Format(myVal(wJr.Ymd), "0000년 00월 00일") & " 의 원외처방 의약품중 내복약이 처방일수가 중복되었습니다.!!" & vbCrLf & _
                "그래도 계속 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                medDuplicate = True
            Else
                ' Answering Yes opens the reference form preselected on "CT001", and the result
                ' stays False.
                With frmChamgo
                    .com_Chamgo.SelectedValue = "CT001"
                    .Visible = True
                End With
            End If
        End If

    End Function

End Class
