' Loads a selected patient into this EMR entry form's header and keeps the child record forms in
' step with it. Read_IB receives an admission record. On the batch nursing tab it only queues the
' patient with NsBatchAdd; otherwise it clears the form and calls mSearch, which runs JrSet, then
' the discharge check and the first-chart reset. InjukSetting copies the shared Patient, Admission
' and Accident values into the header controls. Along the way it queries the doctor, address,
' pState and fixed-form data. The smaller helpers look up values by chart or code and switch the
' child forms' edit buttons together.
Imports ComPublic
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModels
Imports DevExpress.XtraEditors
Imports pelnodexControls
Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IPublicMain, IPublicMainBy, IByEntry

#Region " 멤버변수 "

#End Region

#Region " 차트상의 기능 "
    ''' <summary>
    ''' Returns wj_jinchal from the first wj row for the chart, or "" when no row matches; the rows
    ''' are not ordered, so with several matches the first one returned wins.
    ''' </summary>
    Private Function JinchalSeekByChart(ByVal Chart As String) As String

        Dim Sql As String
        Dim R As DataTable

        ' Backslashes and single quotes are doubled before the chart is embedded, so a chart such
        ' as A'1 is sent as 'A''1'.
        Sql = String.Format(" SELECT wj_jinchal FROM wj where wj_chart = '{0}' ", Replace(Replace(Chart, "\", "\\"), "'", "''"))

        R = pelnodexModCommon.modCommon.My_SELECT(myCon, Sql, WSREC.DBDir)

        If Not R.Rows.Count = 0 Then
            JinchalSeekByChart = R.Rows(0).Item("wj_jinchal")
        Else
            JinchalSeekByChart = ""
        End If
        R = Nothing
    End Function
#End Region
    ''' <summary>
    ''' Bounds-checked read: with a three-element array (UBound 2), Index 2 returns the last element
    ''' and Index 3 returns "".
    ''' </summary>
    Friend Function ArrReturn(ByVal StrArr() As String, ByVal Index As Integer) As String
        Dim Result As String
        If UBound(StrArr) >= Index Then Result = StrArr(Index) Else Result = ""
        ArrReturn = Result
    End Function
    ''' <summary>
    ''' The batch nursing tab adds the patient to the batch list and leaves the currently loaded
    ''' patient on screen; every other tab replaces the loaded patient.
    ''' </summary>
    Public Sub Read_IB(ByVal jdR As JdIbRecord) Implements IByEntry.Read_IB
        Dim Ymd As String = Format(Schedule, "yyyyMMdd")
        Dim ganho As New frmByEntry.GanhoRec
        With ganho
            .Chart = jdR.Chart
            .Yuhyung = jdR.Yuhyung
            .Suname = jdR.Suname
            .Jinchal = jdR.Jinchal
            .Ibymd = jdR.Ibymd
            .Sex = jdR.Sex
            .Nai = jdR.Nai
            .bsCode = jdR.BsCode
            .Teymd = jdR.Teymd
            .Saup = jdR.Saup

            If stab_Main.SelectedTab.Text = "일괄간호기록" Then
                NsBatchAdd(.Saup, Format(Schedule, "yyyyMMdd"), .Chart, .Suname, .Yuhyung, .Jinchal, .Sex, .Nai, .Ibymd, .Teymd, .bsCode)
            Else
                ' The three clears run before the chart, sex/age and type are written, so mSearch
                ' starts from an empty form instead of the previous patient's data.
                Clear_IB(False, "")
                Clear_Sub()
                Clear_Data()
                txt_Chart.Text = .Chart
                txt_SexAge.Text = .Sex & "/" & .Nai
                com_Yuhyung.SelectedValue = .Yuhyung

                mSearch(.Chart, .Yuhyung, .Jinchal, Ymd, .Ibymd, .Teymd, jdR.itAuto, jdR.ichAuto, jdR.ddTextReset)
            End If

        End With
    End Sub

    ''' <summary>
    ''' A single flag switches editing on or off across every child form and this form's own
    ''' nursing, memo and diagnosis buttons; some forms disable a whole panel rather than individual
    ''' buttons.
    ''' </summary>
    Private Sub ComPublicsBtnEnable(ByVal Gubun As Boolean)
        frmfood.btnSave.Enabled = Gubun

        'dw frmNurseRecords
        frmNurseRecord.Panel1.Enabled = Gubun

        frmNsBatchAdd.btnSave.Enabled = Gubun


        'dw frmJinryoImage
        frmJinryoImage.btnSaveFile.Enabled = Gubun
        frmJinryoImage.btnDeleteFile.Enabled = Gubun

        'dw frmVital
        frmVital.btnSave.Enabled = Gubun
        frmVital.btnDelete.Enabled = Gubun

        'dw frmTPR
        frmTPR.btnSave.Enabled = Gubun
        frmTPR.btnDelete.Enabled = Gubun

        'dw frmIOSheet
        frmIOSheet.btnSave.Enabled = Gubun
        frmIOSheet.btnDelete.Enabled = Gubun

        'dw frmDementia
        frmDementia.btnSave_Dementia.Enabled = Gubun
        frmDementia.btnCancel_Dementia.Enabled = Gubun

        'dw frmInsulinData
        frmInsulinData.pnlTop.Enabled = Gubun

        btnSave_stab_etc_Memo.Enabled = Gubun
        btnSave_stab_Etc_Jindan.Enabled = Gubun

        frmTreatment.btnSave.Enabled = Gubun
        frmTreatment.btnDelete.Enabled = Gubun
        frmNsDRG.btnSave.Enabled = Gubun

        btnNsNextSave.Enabled = Gubun
        btnNsSave.Enabled = Gubun
        btnNsDelete.Enabled = Gubun

        'dw frmPrescription
        frmPrescription.btnSave.Enabled = Gubun

    End Sub

    ''' <summary>
    ''' JrSet runs first, and only the first few values are passed through from the caller; Ibymd,
    ''' the auto flags and ddTextReset are forwarded, while Teymd is accepted but not passed on.
    ''' </summary>
    Public Sub mSearch(ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String,
                       Optional ByVal Ibymd As String = "", Optional ByVal Teymd As String = "",
                       Optional ByVal Itauto As Integer = 0, Optional ByVal Chauto As Integer = 0,
                       Optional ByVal ddTextReset As Boolean = False)


        JrSet(Chart, Yuhyung, Jinchal, Ymd, "", "", Ibymd, "", "", "", "", 0, "", "00", Itauto, Chauto, False, ddTextReset)

        ' A blank chart box after JrSet stops the search here, before the discharge check and the
        ' first-chart reset can run on an empty patient.
        If Trim(txt_Chart.Text) = "" Then

            txt_Chart.Focus()
            Exit Sub

        End If
        Methods.퇴원예정환자체크(Patient.Ymd, Patient.Chart, Patient.Weibgu, Admission.Ibymd)

        Methods.FirstChartLoadByEntryReset(Me, CurrentUser, Patient, PGNAME, EMRSignAuto)
    End Sub

    ''' <summary>
    ''' Picks the stop-code row by setup: "M" selects between two codes by CityYn, and anything else
    ''' uses a third code.
    ''' </summary>
    Sub SutakJungji()
        Dim Sql As String
        Dim R As DataTable

        If Not Hanbang Then
            Dim jungji As String
            If UCase(WKSREC(Val(Patient.Saup)).kSetup10) = "M" Then
                jungji = IIf(WSREC.CityYn, "ZZZ92070", "ZZZ93070")
            Else
                jungji = "ZZZ91070"
            End If

            Sql = " SELECT ys_jungji FROM ys "
            Sql = Sql & " WHERE ys_code = '" & jungji & "' "

            R = pelnodexModCommon.modCommon.My_SELECT(myCon, Sql, WSREC.DBDir)
            ' A missing row or a blank ys_jungji both become "99999999", which as an eight-digit
            ' string sorts after any yyyyMMdd date. When Hanbang is set, SUJUNGJI is left
            ' unchanged.
            If R.Rows.Count = 0 Then
                SUJUNGJI = "99999999"
            Else
                SUJUNGJI = Trim(R.Rows(0).Item("ys_jungji") & "")
                If Trim(SUJUNGJI) = "" Then SUJUNGJI = "99999999"
            End If
            R = Nothing
        End If
    End Sub

    Sub InjukSetting()

        Dim Ymd As String = Format(Me.Schedule, "yyyyMMdd")

        com_Chojae.SelectedValue = Patient.Chojae
        txt_Suname.Text = Trim(Patient.Suname)
        ' Patients under 8 show years and months, so age 3 with 5 months gives "M/3세5개월", and the
        ' name box is tinted to flag a child.
        txt_SexAge.Text = IIf(Patient.Age < 8, Patient.Sex & "/" & Patient.Age & "세" & Patient.Gaewol & "개월", Patient.Sex & "/" & Patient.Age)
        txt_Suname.BackColor = IIf(Patient.Age < 8, Color.FromArgb(255, 255, 192), Color.White)

        ' With no recorded time, the current time is shown as HHmm.
        txt_tdbTime.Text = IIf(Trim(Patient.Time) = "", Format(Date.Now, "HHmm"), Patient.Time)

        txt_Yewe.Text = Patient.Yewe

        Dim Sql As String
        Dim R As DataTable

        ' The query only confirms that the doctor is valid on Ymd. That means a start date on or
        ' before Ymd, plus either no stop date or a stop date on or after Ymd. The name column is
        ' never read; a valid doctor is simply selected in the combo.
        Sql = " SELECT doctor_myung FROM doctor "
        Sql = Sql & " WHERE doctor_code = '" & Replace(Replace(Patient.Jinchal, "\", "\\"), "'", "''") & "' "
        Sql = Sql & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
        Sql = Sql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
        Sql = Sql & " ORDER BY doctor_ymd DESC "

        R = pelnodexModCommon.modCommon.My_SELECT(myCon, Sql, WSREC.DBDir)
        If R.Rows.Count > 0 Then
            com_Jinchal.SelectedValue = Patient.Jinchal
        End If

        ' If nothing is selected afterwards, the first doctor in the list is used as a fallback.
        If com_Jinchal.SelectedValue = Nothing And com_Jinchal.Items.Count > 0 Then
            com_Jinchal.SelectedIndex = 0
        End If

        R = Nothing

        '입원년 입원월 입원일
        If IsDate(Format(Val(Admission.Ibymd), "0000-00-00")) Then

            Me.txt_IbYmd.Text = Format(Val(Admission.Ibymd), "0000-00-00")

            If IsDate(Format(Val(Admission.Ibymd), "0000-00-00")) Then
                Me.txt_IbYmd.Tag = Format(Val(Admission.Ibymd), "0000-00-00")
            Else
                Me.txt_IbYmd.Tag = ""

            End If

            ' The admission day counts as day 1: admitted on Ymd gives 1, and admitted the day
            ' before gives 2.
            Dim Day As Integer = DateDiff("d", Format(Val(Admission.Ibymd), "0000-00-00"), Format(Val(Ymd), "0000-00-00")) + 1

            Me.txt_HD.Text = Day

        End If

        Patient.Jr7 = clsCommon.GonghyuCheck(Patient.Ymd)

        chk_Pregnant.Checked = IIf(Trim(Patient.Gongje) = "1", True, False)
        chk_NotIbwon.Checked = IIf(Patient.Toyak = 1, True, False)
        chkPulv.Checked = IIf(Patient.Pulv = "1", True, False)

        ' Either setting shows the request box, but only WhanWha enables the exam index, set to 1
        ' when Etc7 is "1" and to 0 otherwise.
        If WhanWha Or JinryoRequest2020 Then
            chk_Request.Visible = True
            If Trim(Patient.Etc15) = "1" Then
                chk_Request.Checked = True
            End If

            If WhanWha Then
                com_ExamIndex.Enabled = True
                Dim Etc7 As String = Trim(Patient.Etc7)

                If Etc7 = "1" Then
                    com_ExamIndex.SelectedValue = 1
                Else
                    com_ExamIndex.SelectedValue = 0
                End If
            End If
        Else
            chk_Request.Visible = False
            com_ExamIndex.SelectedIndex = -1
            com_ExamIndex.Enabled = False
        End If

        txt_Yewe.Text = Patient.Yewe

        com_Yuhyung.SelectedValue = Patient.Yuhyung

        If Admission.Byungsil <> "" Then txt_bySil.Text = Bstrim(Admission.Byungsil, 0)

        Dim wj15 As String

        wj15 = Trim(Accident.Wj15)
        ' When Wj15 is blank, the address is rebuilt from the pt name for the postal code plus
        ' Bunji; with no match it stays blank.
        If Trim(wj15) = "" Then
            Sql = "SELECT pt_myung FROM pt "
            Sql = Sql & " WHERE pt_post = '" & Replace(Replace(Accident.Post, "\", "\\"), "'", "''") & "' "
            R = pelnodexModCommon.modCommon.My_SELECT(myCon, Sql, WSREC.DBDir)
            If R.Rows.Count > 0 Then wj15 = Trim(R.Rows(0).Item("pt_myung") & "") & " " & Accident.Bunji
            R = Nothing
        End If

        txt_Tel.Text = Accident.Tel

        txt_juso.Text = wj15

        ' Only the first 7 digits are shown and the rest is masked. Val drops a leading zero, and
        ' the format puts it back: "0123456" gives "012345-6******".
        txt_Jumin.Text = Format(Val(Mid(Accident.Jumin, 1, 7)), "000000-0") & "******"
        txt_Saupkiho.Text = Accident.SaupKiho
        txt_SaupMyung.Text = Accident.Saupmyung
        txt_Piboname.Text = Accident.Piboname
        txt_jongbl.Text = Accident.Jongbl
        txt_JungNo.Text = Accident.Jungno

        txt_XrayNo.Text = Accident.Xray

        txt_HPTel.Text = Accident.Wj4

        'LDRG

        If Trim(Patient.Weibgu) = "1" And UCase(Patient.Jr8) = "Y" Then

            ' Only inpatients (Weibgu "1") with Jr8 "Y" fill the LDRG code and name; otherwise
            ' those boxes keep whatever text they had.
            txt_LDRG.Text = Patient.Jr9
            txt_LDRGName.Text = ysNameSeek(Patient.Jr9, Hanbang)

        End If

        InjukSetting_FixedFormData(Ymd)

        'pState
        Dim DicPstate As Dictionary(Of Integer, String) = GetDic_PState(Patient.Chart, Admission.Ibymd, Patient.Ymd)

        ' Each key maps to the cell tagged "pState" plus the key, and only checkbox cells are set,
        ' checked when the value is "1".
        If DicPstate.Count > 0 Then
            Dim SheetView = sprPState.Sheets(0)
            For Each i In DicPstate.Keys
                Dim Cell = SheetView.GetCellFromTag(Nothing, "pState" & i)
                If Cell IsNot Nothing AndAlso TypeOf Cell.CellType Is FarPoint.Win.Spread.CellType.CheckBoxCellType Then
                    Cell.Value = DicPstate(i) = "1"
                End If
            Next

        End If

        ' The infection box appears only for non-Hanbang inpatients whose Ymd string is on or
        ' after the cutoff and whose site setup kSetup4 is "Y".
        If Not Hanbang And Trim(Patient.Weibgu) = "1" And Trim(Patient.Ymd) >= "20210104" And UCase(WKSREC(CInt(Patient.Saup)).kSetup4) = "Y" Then
            chk감염X.Visible = True
            chk감염X.Checked = Patient.notInfectSupervision = "1"
        Else
            chk감염X.Visible = False
        End If

        Dim 부가정보 As String = clsCommon.GetChartInfoString(Accident, Patient, Schedule, wj15)
        tipInfo.SetToolTip(Me.lblChart, 부가정보)

        Me.InjukInformation()

    End Sub

    ''' <summary>
    ''' Runs only when the common form is enabled and a chart is loaded. The fixed-form table is
    ''' fetched once for this chart and date, then each of the six items is written as grade(score)
    ''' with its colour. Items that return no data keep their previous cell value.
    ''' </summary>
    Private Sub InjukSetting_FixedFormData(ByVal ymd As String)
        If Not WSREC.UseCommonForm Then Exit Sub

        If Patient.Chart = "" Then Exit Sub

        Dim ss As FarPoint.Win.Spread.SheetView
        ss = sprFixedForm.Sheets(0)

        Dim r As DataTable
        r = clsFixedForm.GetDatatable_FixedForm(ymd, {Patient.Chart})

        For Each ITEMS As String In {"낙상", "욕창", "통증", "MMSE", "GDS", "CDR"}
            Dim fc As Color = Nothing
            Dim SUBEON As Integer = 0
            Dim gubun As String = Nothing
            If clsFixedForm.GetData_FixedForm(r, ITEMS, Patient.Chart, ymd, Admission.Ibymd, fc, Nothing, Nothing, SUBEON, gubun, Admission.FIbymd) Then

#Disable Warning IDE0071 ' 식을 간단하게 할 수 있습니다.
                ' The fall threshold depends on FallGubun: 51 when it is "1", 15 otherwise. With
                ' threshold 15, grade "고" and score 12 give "고(12)예", while score 20 gives
                ' "고(20)".
                If BaseListR.FixedForm_FallGubun = "1" Then
                    If ITEMS = "낙상" And SUBEON < 51 And gubun = "고" Then
                        ss.GetCellFromTag(Nothing, ITEMS).Value = $"{gubun}({SUBEON})예"
                    Else
                        ss.GetCellFromTag(Nothing, ITEMS).Value = $"{gubun}({SUBEON})"
                    End If
                Else
                    If ITEMS = "낙상" And SUBEON < 15 And gubun = "고" Then
                        ss.GetCellFromTag(Nothing, ITEMS).Value = $"{gubun}({SUBEON})예"
                    Else
                        ss.GetCellFromTag(Nothing, ITEMS).Value = $"{gubun}({SUBEON})"
                    End If
                End If
#Enable Warning IDE0071 ' 식을 간단하게 할 수 있습니다.
                ' The colour is applied only to items that returned data, so those cells take the
                ' colour GetData_FixedForm supplied.
                ss.GetCellFromTag(Nothing, ITEMS).ForeColor = fc

            End If
        Next
    End Sub

End Class
