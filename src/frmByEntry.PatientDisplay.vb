' Fills the ward-entry form from the current patient's Claim, AccidentRecord and AdmissionRecord
' structures. InjukSetting copies their fields into the controls and runs MySQL lookups on myCon
' for the doctor and the address. It also restores checklist states and ends by calling
' InjukInformation, which rebuilds the window caption from the same records. patient_main and
' patient_sub load notes, the latest operation row and memo boxes. patient_main keys its query on
' whatever txt_Chart and AdmissionDatePicker currently show, so those must already be filled, for
' example by InjukSetting.
Imports ComPublic.CommonConst
Imports ComPublic.CommonProc
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModComRecord.clsSPREAD
Imports MySql.Data.MySqlClient

''' <summary>
''' 환자정보로드, 관련 변수 처리 등
''' </summary>
''' <remarks></remarks>
Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Shown and set only for non-oriental inpatients past a fixed claim date on sites whose
    ''' kSetup4 is "Y"; otherwise InjukSetting hides it.
    ''' </summary>
    Public WithEvents chk감염X As DevComponents.DotNetBar.Controls.CheckBoxX

#Region "공통함수"

    ''' <summary>
    ''' Builds the caption summary from Claim and AccidentRecord only, not from the controls, and
    ''' does nothing when WSREC.TitleInfoSetting is off. Each optional part is either "label:value "
    ''' or a lone placeholder space.
    ''' </summary>
    Public Sub InjukInformation()
        If WSREC.TitleInfoSetting = False Then Exit Sub
        Dim Tmp0 As String
        Dim Tmp1 As String
        Dim Tmp2 As String
        Dim Tmp3 As String = ""
        Dim Tmp4 As String = ""
        Dim Tmp5 As String = ""
        Dim InfoTitle As String = ""
        Dim Tmp6 As String
        Dim Tmp7 As String = ""
        Dim Tmp8 As String = ""
        Dim Tmp9 As String = ""
        Dim Tmp10 As String = ""
        Dim Tmp11 As String = ""
        ' Val drops everything after the first 7 characters and Format puts back the leading zeros
        ' and the dash, so "0501013…" becomes "050101-3" followed by the mask.
        Tmp0 = "주민번호:" & Format(Val(Strings.Left(Claim.Jumin, 7)), "000000-0") & "****** "
        If Trim(Claim.SaupKiho) <> "" Then
            Tmp1 = "사업기호:" & Trim(Claim.SaupKiho) & " "
        Else
            Tmp1 = " "
        End If
        If Trim(AccidentRecord.Saupmyung) <> "" Then
            Tmp2 = "사업명칭:" & Trim(AccidentRecord.Saupmyung) & " "
        Else
            Tmp2 = " "
        End If

        If Trim(Claim.Jungno) <> "" Then
            Tmp3 = "증번호:" & Trim(Claim.Jungno) & " "
        Else
            Tmp3 = " "
        End If
        ' Codes outside 04–09 leave Tmp7 empty, and the caption then reads "chart- name".
        Select Case Trim(Claim.Yuhyung)
            Case "04"
                Tmp7 = "보험"
            Case "05"
                Tmp7 = "의급"
            Case "06"
                Tmp7 = "일반"
            Case "07"
                Tmp7 = "자보"
            Case "08"
                Tmp7 = "산재"
            Case "09"
                Tmp7 = "100%"
                '2018-03-19
        End Select
        '20200629 휴대폰 번호
        If Trim(AccidentRecord.Wj4) <> "" Then
            Tmp6 = "휴대폰번호:" & Trim(AccidentRecord.Wj4) & " "
        Else
            Tmp6 = ""
        End If
        ' Grade is shown only for code "05" with a non-blank grade above "0" by string comparison.
        ' Select Case converts Jongbl to a number, so an unlisted grade such as "3" yields only a
        ' placeholder space.
        If Trim(Claim.Yuhyung) = "05" And Trim(Claim.Jongbl) <> "" And Trim(Claim.Jongbl) > "0" Then
            Select Case Claim.Jongbl
                Case 1
                    Tmp4 = "종별:1 종 "
                Case 2
                    Tmp4 = "종별:2 종 "
                Case 4
                    Tmp4 = "종별:행려 "
                Case 7
                    Tmp4 = "종별:장애 "
                Case 9
                    Tmp4 = "종별:노숙자및외국인 "
                Case Else
                    Tmp4 = " "
            End Select
        End If


        If Trim(AccidentRecord.Piboname) <> "" Then
            Tmp5 = "피보성명:" & Trim(AccidentRecord.Piboname) & " "
        Else
            Tmp5 = " "
        End If

        ' Types 07 and 08 reuse the same AccidentRecord fields under different labels. Upchemyung
        ' is a vehicle number for 07 and a company name for 08. Tmp8 comes from Sungkiho for 07
        ' and from SaupKiho for 08.
        Select Case Trim(Claim.Yuhyung)
            Case "07"
                If Trim(AccidentRecord.Upchemyung) <> "" Then
                    Tmp9 = "차량번호:" & Trim(AccidentRecord.Upchemyung) & " "
                Else
                    Tmp9 = " "
                End If
                If Trim(AccidentRecord.Sungkiho) <> "" Then
                    Tmp8 = "가해자명:" & Trim(AccidentRecord.Sungkiho) & " "
                Else
                    Tmp8 = " "
                End If
                If Trim(AccidentRecord.Sagoymd) <> "" Then
                    Tmp10 = "사고일자:" & Trim(AccidentRecord.Sagoymd) & " "
                Else
                    Tmp10 = " "
                End If
                If Trim(AccidentRecord.Okymd) <> "" Then
                    Tmp11 = "사고시각: " & Trim(AccidentRecord.Okymd) & " "
                Else
                    Tmp11 = " "
                End If
            Case "08"
                If Trim(AccidentRecord.SaupKiho) <> "" Then
                    Tmp8 = "성립기호:" & Trim(AccidentRecord.SaupKiho) & " "
                Else
                    Tmp8 = " "
                End If
                If Trim(AccidentRecord.Upchemyung) <> "" Then
                    Tmp9 = "업 체 명:" & Trim(AccidentRecord.Upchemyung) & " "
                Else
                    Tmp9 = " "
                End If
                If Trim(AccidentRecord.Sagoymd) <> "" Then
                    Tmp10 = "발생일자:" & Trim(AccidentRecord.Sagoymd) & " "
                Else
                    Tmp10 = " "
                End If
                If Trim(AccidentRecord.Okymd) <> "" Then
                    Tmp11 = "승인일자:" & Trim(AccidentRecord.Okymd) & " "
                Else
                    Tmp11 = " "
                End If
        End Select

        ' LTrim strips the placeholder spaces, so absent fields add nothing, while present ones
        ' keep their trailing space as the separator.
        InfoTitle = Trim(Claim.Chart) & "-" & Tmp7 & " " & Trim(Claim.Suname) & " " & LTrim(Claim.Sex) & "/" & LTrim(Claim.Age) & " " & LTrim(Tmp0) & LTrim(Tmp6) & LTrim(Tmp3) & LTrim(Tmp4) & LTrim(Tmp1) & LTrim(Tmp2) & LTrim(Tmp5) & LTrim(Tmp8) & LTrim(Tmp9) & LTrim(Tmp10) & LTrim(Tmp11)

        ' The prefix depends on HANBANG, followed by the logged-in user ID in brackets and then
        ' the summary.
        Text = IIf(HANBANG = False, "병동등록", "한방병동등록") & "[" & CurrentUser.ID & "] " & InfoTitle
        '2018-10-17 사용자ID부여
    End Sub
    ''' <summary>
    ''' An index past the array's upper bound returns "" instead of raising an exception.
    ''' </summary>
    Friend Function ArrReturn(ByVal StrArr As String(), Index As Integer) As String
        If UBound(StrArr) >= Index Then
            ArrReturn = StrArr(Index)
        Else
            ArrReturn = ""
        End If
    End Function
    ''' <summary>
    ''' Pushes the loaded records into the controls and then refreshes the caption. It assumes
    ''' Claim, AccidentRecord, AdmissionRecord and Schedule are already populated.
    ''' </summary>
    Public Sub InjukSetting()
        Dim Tmp7 As String
        Dim Tmp8 As String
        Dim Tmp9 As Integer
        Dim Dic_ChkList As Generic.Dictionary(Of Integer, String)

        ' Tmp7 first holds the schedule date as yyyyMMdd for the doctor and day-count checks, and
        ' is later reused for the address text.
        Tmp7 = Format(Schedule, "yyyyMMdd")
        com_Chojae.SelectedValue = Claim.Chojae
        txt_Suname.Text = Trim(Claim.Suname)
        ' Under age 8 the months are appended, e.g. sex "M", Age 5, Gaewol 3 gives "M/5세3개월".
        txt_SexAge.Text = IIf(Claim.Age < 8, Claim.Sex & "/" & Claim.Age & "세" & Claim.Gaewol & "개월", Claim.Sex & "/" & Claim.Age) ''2020-06-23

        '' 2021-07-22 8세 미만 화면 배경색 나타냄
        txt_Suname.BackColor = IIf(Claim.Age < 8, Color.FromArgb(255, 255, 192), Color.White)

        txt_tdbTime.Text = IIf(Trim(Claim.Time) = "", Format(Date.Now, "HHmm"), Claim.Time)
        txt_Yewe.Text = Claim.Yewe

        '2018-10-10 담당의사 퇴사시에도 분류될 수 있도록 수정
        Dim strSELECT As String
        Dim RecordSet2 As DataTable
        ' Matches the doctor if active on the schedule date (no stop date and start on or before
        ' it) or stopped on or after it, so a doctor who left later still qualifies. The latest
        ' start date comes first.
        strSELECT = " SELECT doctor_myung FROM doctor "
        strSELECT = strSELECT & " WHERE doctor_code = '" & MySqlHelper.EscapeString(Claim.Jinchal & "") & "' "
        strSELECT = strSELECT & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & Tmp7 & "' ) "
        strSELECT = strSELECT & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Tmp7 & "'" & " AND doctor_jungji >= '" & Tmp7 & "' )) "
        strSELECT = strSELECT & " ORDER BY doctor_ymd DESC "

        RecordSet2 = My_SELECT(myCon, strSELECT, WSREC.DBDir)
        ' With no matching doctor the combo keeps its value, and the next check falls back to the
        ' first item when nothing is selected.
        If RecordSet2.Rows.Count > 0 Then
            com_Jinchal.SelectedValue = Claim.Jinchal
        End If
        '2018-10-10 퇴사직원에도 자동 선택됨
        If com_Jinchal.SelectedValue = Nothing And com_Jinchal.Items.Count > 0 Then
            com_Jinchal.SelectedIndex = 0
        End If
        RecordSet2 = Nothing

        ' Runs only for inpatients (Weibgu "1") whose 8-digit admission date formats into a valid
        ' date. The day count is inclusive: admission two days before the schedule date gives 2 +
        ' 1 = 3. The Tag keeps the discharge date.
        If Trim(Claim.Weibgu) = "1" AndAlso IsDate(Format(Val(AdmissionRecord.Ibymd), "0000-00-00")) Then
            AdmissionDatePicker.Text = Format(Val(AdmissionRecord.Ibymd), "0000-00-00")
            AdmissionDatePicker.Tag = AdmissionRecord.Teymd
            Tmp9 = DateDiff("d", Format(Val(AdmissionRecord.Ibymd), "0000-00-00"), Format(Val(Tmp7), "0000-00-00")) + 1
            txt_HD.Text = Tmp9
        End If

        Claim.Jr7 = clsCommon.GonghyuCheck(Claim.Ymd)  ''2021-10-05
        chk_Pregnant.Checked = IIf(Trim(Claim.Gongje) = "1", True, False) ''2021-10-05
        chk_NotIbwon.Checked = IIf(Claim.Toyak = 1, True, False) ''2020-08-12

        ' The request checkbox appears if either flag is set, but the exam-index combo is enabled
        ' only under WhanWha, where Etc7 "1" selects 1 and anything else selects 0. With neither
        ' flag both controls are hidden or cleared.
        If WhanWha Or JinryoRequest2020 Then
            chk_Request.Visible = True
            If Trim(Claim.Etc15) = "1" Then chk_Request.Checked = True

            If WhanWha Then
                com_ExamIndex.Enabled = True
                Select Case Trim(Claim.Etc7)
                    Case "1"
                        com_ExamIndex.SelectedValue = 1
                    Case Else
                        com_ExamIndex.SelectedValue = 0
                End Select
            End If

        Else
            chk_Request.Visible = False
            com_ExamIndex.SelectedIndex = -1
            com_ExamIndex.Enabled = False
        End If


        If Claim.Time = "" Then
            txt_tdbTime.Text = Format(Date.Now, "HHmm")
        Else
            txt_tdbTime.Text = Claim.Time
        End If

        txt_Yewe.Text = Claim.Yewe
        com_Jinchal.SelectedValue = Claim.Jinchal
        InsuranceTypeCombo.SelectedValue = Claim.Yuhyung

        ' Only a non-blank admission date overwrites the picker, so an earlier value stays
        ' otherwise.
        If AdmissionRecord.Ibymd <> "" Then
            AdmissionDatePicker.Value = Dtrim(AdmissionRecord.Ibymd) ''2020-02-20
            AdmissionDatePicker.Tag = Dtrim(AdmissionRecord.Teymd)
        End If
        If AdmissionRecord.Byungsil <> "" Then
            txt_bysil.Text = modByEntry.Bstrim(AdmissionRecord.Byungsil, 0)
        End If


        ' When the stored address is blank, it is rebuilt from the pt row matching the postal code
        ' plus Bunji. If no row matches, the label stays blank.
        Tmp7 = Trim(AccidentRecord.Wj15)

        '2022-05-24 위주정보 주소공백/휴대폰 자동입력
        If Trim(Tmp7) = "" Then
            strSELECT = "SELECT pt_myung FROM pt "
            strSELECT = strSELECT & " WHERE pt_post = '" & MySqlHelper.EscapeString(AccidentRecord.Post & "") & "' "
            RecordSet2 = My_SELECT(myCon, strSELECT, WSREC.DBDir)
            If RecordSet2.Rows.Count > 0 Then
                Tmp7 = Trim(RecordSet2.Rows(0).Item("pt_myung") & "") & " " & AccidentRecord.Bunji
            End If
            RecordSet2 = Nothing
        End If
        PhoneLabel.Text = AccidentRecord.Tel
        lbl_Juso.Text = Tmp7
        ' Same 7-character masking as the caption, taken from AccidentRecord rather than Claim.
        lbl_Jumin.Text = Format(Val(Mid(AccidentRecord.Jumin, 1, 7)), "000000-0") & "******" ''2020-05-19
        EmployerCodeLabel.Text = AccidentRecord.SaupKiho
        lbl_Saupmyung.Text = AccidentRecord.Saupmyung
        lbl_Piboname.Text = AccidentRecord.Piboname
        lbl_Jongbl.Text = AccidentRecord.Jongbl
        CertificateNoLabel.Text = AccidentRecord.Jungno
        lbl_XrayNo.Text = AccidentRecord.Xray
        lblHptel.Text = AccidentRecord.Wj4

        '2015-06-03 건강보험시스템의 전산참조텀 항목설정 적용
        If Trim(Claim.Weibgu) = "1" And UCase(Claim.Jr8) = "Y" Then
            LdrgLabel.Text = Claim.Jr9
            lbl_LDRGName.Text = modDataSeek.ysNameSeek(Claim.Jr9, HANBANG)
        End If

        ' The tooltip is built from the address resolved above, so it must run after the
        ' postal-code lookup.
        Tmp8 = clsCommon.GetChartInfoString(AccidentRecord, Claim, Schedule, Tmp7)
        tipInfo.SetToolTip(lblChart, Tmp8)

        '' 2016-08-08
        Dic_ChkList = GetDic_PState(Claim.Chart, AdmissionRecord.Ibymd, Claim.Ymd)
        If Dic_ChkList.Count > 0 Then
            For Each key In Dic_ChkList.Keys
                Dim _chk As DevComponents.DotNetBar.Controls.CheckBoxX = pnlPState.Controls($"chk_chkList{key - 1}")
                If _chk IsNot Nothing Then
                    _chk.Checked = Dic_ChkList(key) = "1"

                End If
            Next
        End If

        '' 2021-01-13 코로나바이러스감염증-19 관련 전파차단 비급여 조치 요청((헌법재판소 판결) 입원환자는 감염관리실의 결정에따라 선별급여 건강보험으로 변경처리)
        '' 감염관리실에서 비급여건에 대해서 급여변경을 할 수 있다
        If HANBANG = False AndAlso Trim(Claim.Weibgu) = "1" And Trim(Claim.Ymd) >= "20210104" And UCase(WKSREC(Claim.Saup).kSetup4) = "Y" Then
            chk감염X.Visible = True
            chk감염X.Checked = Claim.notInfectSupervision = "1"
        Else
            chk감염X.Visible = False
        End If

        Call InjukInformation()

        '' 2021-08-05 물리치료
        chkPulv.Checked = IIf(Claim.Pulv = "1", True, False)

    End Sub

#End Region  ''--<0.0.0. 공통함수>---------------------------------------------

    '' 2021-04-16
    Private Sub patient_main()
        ' Removing dashes from Date.Now's string form yields yyyyMMdd only when the current
        ' culture prints dates as yyyy-MM-dd.
        Dim commonDate As String = ""
        commonDate = Mid(Replace(Date.Now, "-", ""), 1, 8)

        Dim strSelect As String
        Dim dtTbl As New DataTable

        txt_jinryoChamgo.Text = ""

        '' 2016-10-12 의무기록특기사항
        Try
            If AccidentRecord.Rtf <> "" Then
                Txt_Special.Rtf = AccidentRecord.Rtf
            Else
                Txt_Special.Text = AccidentRecord.Chamgo
            End If
        Catch
            Txt_Special.Text = AccidentRecord.Chamgo
        End Try

        strSelect = ""
        ' Selects operation rows for the chart and the admission date shown in the picker, passed
        ' through Mtrim. Rows are sorted newest po_ymd first, and only the first row is used.
        strSelect &= vbCrLf & "SELECT * FROM po "
        strSelect &= vbCrLf & "WHERE po_chart = '" & MySqlHelper.EscapeString(txt_Chart.Text & "") & "' "
        strSelect &= vbCrLf & "  AND po_ibymd = '" & MySqlHelper.EscapeString(Mtrim(AdmissionDatePicker.Text) & "") & "' "
        strSelect &= vbCrLf & "ORDER BY po_ymd DESC "

        dtTbl = My_SELECT(myCon, strSelect, WSREC.DBDir)

        If dtTbl.Rows.Count > 0 Then
            txt_Operation.Text = dtTbl.Rows(0).Item("po_operation")
            txt_Diagnosis.Text = dtTbl.Rows(0).Item("po_remark")
            OpenDateInput.Text = Dtrim(dtTbl.Rows(0).Item("po_susulymd"))
            If IsDate(Dtrim(dtTbl.Rows(0).Item("po_susulymd"))) Then
                ' Unlike the inclusive hospital-day count, post-op days are a plain difference:
                ' surgery three days before today gives 3, and the surgery day gives 0.
                txt_Pod.Text = DateDiff("d", Dtrim(dtTbl.Rows(0).Item("po_susulymd")), Dtrim(commonDate))
            End If
        End If
        dtTbl = Nothing
    End Sub

    '' 2022-10-18
    Private Sub patient_sub()
        Dim dtTbl As DataTable

        Dim strSelect As String
        txt_FirstCC.Text = ""
        txt_WardMemo.Text = ""

        ' Each sjc row for the chart fills a box by sjc_index: "0" fills the first-complaint box
        ' and "1" fills the ward memo. Other indexes are ignored, and a later row with the same
        ' index overwrites an earlier one.
        strSelect = " SELECT sjc_index, sjc_jc, sjc_rtf FROM " & Tbl("sjc")
        strSelect = strSelect & " WHERE sjc_chart = '" & MySqlHelper.EscapeString(Claim.Chart & "") & "'    "

        dtTbl = My_SELECT(myCon, strSelect, WSREC.DBDir)
        If dtTbl.Rows.Count > 0 Then
            For Each rows As DataRow In dtTbl.Rows
                Dim jRTF As String = Trim(rows("sjc_rtf") & "")
                Dim jc As String = RTrim(rows("sjc_jc") & "")
                Dim index As String = Trim(rows("sjc_index") & "")
                Select Case index
                    Case "0"

                        ' Both boxes were cleared above, so invalid RTF, which is swallowed
                        ' silently, leaves the box empty rather than falling back to sjc_jc.
                        If jRTF <> "" Then
                            Try
                                txt_FirstCC.Rtf = jRTF
                            Catch
                            End Try
                        Else
                            txt_FirstCC.Text = jc
                        End If

                    Case "1"
                        If jRTF <> "" Then
                            Try
                                txt_WardMemo.Rtf = jRTF
                            Catch
                            End Try
                        Else
                            txt_WardMemo.Text = jc
                        End If
                End Select
            Next
        End If
        dtTbl = Nothing

        ' The selection is reapplied after ChojaeSetting so the combo ends on Claim.Chojae
        ' whatever that call leaves selected.
        ChojaeSetting() ''2019-05-15
        com_Chojae.SelectedValue = Claim.Chojae '' 2017-11-18 메인화면 초재 기본설정 수정
    End Sub

End Class
