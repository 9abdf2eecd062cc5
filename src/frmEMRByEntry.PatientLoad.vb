' Loads one patient's day into the ward entry form and builds the title-bar summary. JrSet is the
' entry point: it checks registration through wjRead and the exam room through JinchalCheck2,
' fills Admission from the it table and Patient from the day's jr row or from defaults, then calls
' the loaders in a fixed order. patient_main, patient_sub, Gan_Load and InjukInformation all read
' the shared Patient, Admission and Accident structures, so they only give correct results after
' JrSet has filled them. Accident is only read in this code, never assigned.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports ComPublic
Imports pelnodexModComRecord.mdlComRecord
Imports pelnodexModels.mdlMain
Imports MySql.Data.MySqlClient

Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Each optional field becomes a labelled segment that ends in a space, or an empty string, so
    ''' the segments can be joined at the end without separators. When TitleInfoSetting is off, the
    ''' sub exits and the form title is left unchanged.
    ''' </summary>
    Public Sub InjukInformation()
        If Not WSREC.TitleInfoSetting Then
            Exit Sub
        End If

        Dim JUMIN As String
        Dim SAUPKIHO As String
        Dim SAUPMYUNG As String
        Dim JUNGNO As String
        Dim PIBONAME As String

        Dim RESULT_JONGBL As String
        Dim JongblName As String = ""

        Dim Yosi As String
        Dim UPCHEMYUNG As String = ""
        Dim SAGOYMD As String = ""
        Dim OKYMD As String = ""
        Dim TAGAKNAME As String = ""  '// 보험만 해당됨

        Dim Chart As String = ""
        Dim YuhyungName As String = ""

        ' 유형명칭 추가
        Select Case Trim(Patient.Yuhyung)
            ' Only codes 04 to 09 get a label. Any other code leaves YuhyungName empty, so the
            ' title shows the chart, then "-", then a space before the name.
            Case "04" : YuhyungName = "보험"
            Case "05" : YuhyungName = "의급"
            Case "06" : YuhyungName = "일반"
            Case "07" : YuhyungName = "자보"
            Case "08" : YuhyungName = "산재"
            Case "09" : YuhyungName = "100%"
        End Select

        Yosi = IIf(Trim(Accident.Wj4) <> "", "휴대폰번호:" & Trim(Accident.Wj4) & " ", "")

        ' Val drops leading zeros and the format pattern puts them back. For example, "0101013..."
        ' gives Val 101013, which formats as "010101-3", and then "******" is appended. A
        ' non-numeric value gives "000000-0".
        JUMIN = "주민번호:" & Format(Val(Strings.Left(Patient.Jumin, 7)), "000000-0") & "****** "

        SAUPKIHO = IIf(Trim(Patient.SaupKiho) <> "", "사업기호:" & Trim(Patient.SaupKiho) & " ", "")

        SAUPMYUNG = IIf(Trim(Accident.Saupmyung) <> "", "사업명칭:" & Trim(Accident.Saupmyung) & " ", "")

        JUNGNO = IIf(Trim(Patient.Jungno) <> "", "증번호:" & Trim(Patient.Jungno) & " ", "")

        PIBONAME = IIf(Trim(Accident.Piboname) <> "", "피보성명:" & Trim(Accident.Piboname) & " ", "")

        ' Jongbl labels are added only for Yuhyung "05". Any Jongbl value other than 1, 2, 4, 7 or
        ' 9 yields a single space, which the LTrim in the final join removes.
        If Trim(Patient.Yuhyung) = "05" And Trim(Patient.Jongbl) <> "" And Trim(Patient.Jongbl) > "0" Then
            RESULT_JONGBL = Patient.Jongbl
            If RESULT_JONGBL = "1" Then
                JongblName = "종별:1 종 "
            ElseIf RESULT_JONGBL = "2" Then
                JongblName = "종별:2 종 "
            ElseIf RESULT_JONGBL = "4" Then
                JongblName = "종별:행려 "
            ElseIf RESULT_JONGBL = "7" Then
                JongblName = "종별:장애 "
            ElseIf RESULT_JONGBL = "9" Then
                JongblName = "종별:노숙자및외국인 "
            Else
                JongblName = " "
            End If
        End If

        ' For "07" and "08" the same four variables carry different labelled fields. For "08",
        ' TAGAKNAME holds Accident.SaupKiho. An empty source gives " ", which is trimmed away
        ' later. Any other Yuhyung leaves all four empty.
        Select Case Trim(Patient.Yuhyung)
            Case "07"
                UPCHEMYUNG = IIf(Trim(Accident.Upchemyung) <> "", "차량번호:" & Trim(Accident.Upchemyung) & " ", " ")
                TAGAKNAME = IIf(Trim(Accident.Sungkiho) <> "", "가해자명:" & Trim(Accident.Sungkiho) & " ", " ")
                SAGOYMD = IIf(Trim(Accident.Sagoymd) <> "", "사고일자:" & Trim(Accident.Sagoymd) & " ", " ")
                OKYMD = IIf(Trim(Accident.Okymd) <> "", "사고시각: " & Trim(Accident.Okymd) & " ", " ")
            Case "08" '산재
                TAGAKNAME = IIf(Trim(Accident.SaupKiho) <> "", "성립기호:" & Trim(Accident.SaupKiho) & " ", " ")
                UPCHEMYUNG = IIf(Trim(Accident.Upchemyung) <> "", "업 체 명:" & Trim(Accident.Upchemyung) & " ", " ")
                SAGOYMD = IIf(Trim(Accident.Sagoymd) <> "", "발생일자:" & Trim(Accident.Sagoymd) & " ", " ")
                OKYMD = IIf(Trim(Accident.Okymd) <> "", "승인일자:" & Trim(Accident.Okymd) & " ", " ")
        End Select


        ' LTrim on each segment removes the lone-space placeholders, so empty fields leave no
        ' gaps. Patient.Sex and Patient.Age are joined as "Sex/Age".
        Chart = Trim(Patient.Chart) & "-" & YuhyungName & " " & Trim(Patient.Suname) & " " & LTrim(Patient.Sex) & "/" & LTrim(Patient.Age) & " " & LTrim(JUMIN) & LTrim(Yosi) & LTrim(JUNGNO) & LTrim(JongblName) & LTrim(SAUPKIHO) & LTrim(SAUPMYUNG) & LTrim(PIBONAME) & LTrim(TAGAKNAME) & LTrim(UPCHEMYUNG) & LTrim(SAGOYMD) & LTrim(OKYMD)

        ' The prefix depends on Hanbang, and the user ID is shown in brackets before the user name
        ' and the summary.
        Me.Text = IIf(Hanbang = False, "병동등록", "한방병동등록") & "[" & CurrentUser.ID & "] " & CurrentUser.Name & " " & Chart
    End Sub

    ''' <summary>
    ''' A new GanhoSummary is created on every call, so nothing carries over from the previous
    ''' patient. Ibymd comes from Admission.It10, which JrSet fills from it_it10 or, when that is
    ''' empty, from it_ibymd.
    ''' </summary>
    Public Sub Gan_Load()
        GanhoSummary = New frmByEntry.GanhoRec

        With GanhoSummary
            .Saup = Patient.Saup
            .Chart = Patient.Chart
            .Suname = Patient.Suname
            .Sex = Patient.Sex
            .Nai = Patient.Age
            .Jinchal = Patient.Jinchal
            .Ibymd = Admission.It10
            .Teymd = Admission.Teymd
            .bsCode = Admission.Bscode '20011116
            .Ymd = Patient.Ymd

            .Kwamok = Patient.Kwamok
            .Yuhyung = Patient.Yuhyung

            ' When no stay or visit date is known, both dates default to today in yyyyMMdd form.
            If .Ibymd = "" Then .Ibymd = Format(Date.Now, "yyyyMMdd")
            If .Ymd = "" Then .Ymd = Format(Date.Now, "yyyyMMdd")
        End With
    End Sub

    Private Sub patient_main()
        ' The boxes are cleared first so that a patient with no po row does not show the previous
        ' patient's values.
        Me.Txt_Special.Text = "" '//원내특이사항

        Me.txt_Operation.Text = ""
        Me.txt_Diagnosis.Text = ""
        Me.dt_Opymd.Value = Date.Now

        Dim myDt As DataTable
        Dim mySql As String

        If Accident.Rtf <> "" Then
            Try
                ' Assigning Rtf throws when the stored text is not valid RTF. In that case the
                ' plain Chamgo text is shown instead.
                Me.Txt_Special.Rtf = Accident.Rtf
            Catch ex As Exception
                Me.Txt_Special.Text = Accident.Chamgo
            End Try
        Else

            Me.Txt_Special.Text = Accident.Chamgo
        End If

        '/ The Next SQl 은 아직까지 수술과 수술명 변경을 위한 방법임
        mySql = " SELECT * FROM po "
        mySql = mySql & " WHERE po_chart = '" & SqlText(Patient.Chart) & "' "
        mySql = mySql & " AND po_ibymd = '" & SqlText(Admission.Ibymd) & "' "
        ' Newest po_ymd comes first, and only row 0 is used, so the latest operation entry for
        ' this chart and stay wins.
        mySql = mySql & " ORDER BY po_ymd DESC "

        myDt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If myDt.Rows.Count > 0 Then
            Me.txt_Operation.Text = myDt.Rows(0).Item("po_operation") & ""
            Me.txt_Diagnosis.Text = myDt.Rows(0).Item("po_remark") & ""
            Me.dt_Opymd.Text = Dtrim(myDt.Rows(0).Item("po_susulymd"))
            ' The Tag keeps the row's po_ymd next to the displayed operation date.
            Me.dt_Opymd.Tag = Trim(myDt.Rows(0).Item("po_ymd") & "")
            ' POD is the number of whole calendar days from the surgery date to now; a surgery
            ' five days ago gives 5. It is only filled when Dtrim yields a valid date, otherwise
            ' the box keeps its earlier value.
            If IsDate(Dtrim(myDt.Rows(0).Item("po_susulymd"))) Then
                Me.txt_POD.Text = DateDiff("d", Dtrim(myDt.Rows(0).Item("po_susulymd")), DateTime.Now)
            End If
        End If

        myDt = Nothing

    End Sub

    Private Sub patient_sub()

        ' Both boxes are cleared first because a chart may have no sjc rows, or rows for only one
        ' index.
        Me.txt_FirstCC.Text = "" '//주소
        Me.txt_WardMemo.Text = "" '//수간호사

        '수간호사
        Dim myDt As DataTable

        Dim mySql As String

        Dim sjc_Index As String, sjc_JC As String, sjc_Rtf As String

        mySql = " SELECT sjc_index, sjc_jc, sjc_rtf FROM " & Tbl("sjc")
        mySql = mySql & " WHERE sjc_chart = '" & SqlText(Patient.Chart) & "'    "

        ' Rows with sjc_index "0" fill txt_FirstCC and rows with "1" fill txt_WardMemo; other
        ' indexes are ignored. If several rows share an index, the last one read overwrites the
        ' earlier ones.
        myDt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If myDt.Rows.Count > 0 Then
            For Each row As DataRow In myDt.Rows
                sjc_Rtf = Trim(row("sjc_rtf") & "")
                ' Only trailing spaces are removed from the plain text, so its leading indentation
                ' is kept.
                sjc_JC = RTrim(row("sjc_jc") & "")
                sjc_Index = Trim(row("sjc_index") & "")
                Select Case sjc_Index
                    Case "0"
                        If sjc_Rtf <> "" Then
                            Try
                                Me.txt_FirstCC.Rtf = sjc_Rtf
                            Catch ex As Exception
                                Me.txt_FirstCC.Text = sjc_JC
                            End Try
                        Else
                            Me.txt_FirstCC.Text = sjc_JC
                        End If
                    Case "1"
                        If sjc_Rtf <> "" Then
                            Try
                                Me.txt_WardMemo.Rtf = sjc_Rtf
                            Catch ex As Exception
                                Me.txt_WardMemo.Text = sjc_JC
                            End Try
                        Else
                            Me.txt_WardMemo.Text = sjc_JC
                        End If
                End Select
            Next
        End If

        myDt = Nothing

        ' The visit-kind list is filled before its value is selected, so Patient.Chojae can match
        ' an entry in it.
        ChojaeSetting()
        Me.com_Chojae.SelectedValue = Patient.Chojae
    End Sub

    ''' <summary>
    ''' Only rows for this date and exam room whose jd_check is '3' are reset to '0'. Rows with any
    ''' other check value are not touched.
    ''' </summary>
    Public Sub JinryoIngClear(Jinchal As String, Ymd As String)
        Dim mySql As String

        mySql = " UPDATE jd SET jd_check = '0'  "
        mySql = mySql & " WHERE jd_ymd = '" & SqlText(Ymd) & "' "
        mySql = mySql & "   AND jd_jinchal = '" & SqlText(Jinchal) & "' "
        mySql = mySql & "   AND jd_check = '3' "
        My_EXECUTE(myCon, mySql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Escapes the value for use inside the single-quoted SQL literals built by the string queries
    ''' in this class.
    ''' </summary>
    Private Function SqlText(value As Object) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function

    Private Sub ReadJc(ymd As String, Optional isSelfLoaded As Boolean = False)
        Try
            ' The table name is JCTABLE plus the first six characters of ymd (year and month), so
            ' each month's notes are read from their own table.
            Methods.JcStructRead(ChartSections, Patient, DBNAME, JCTABLE & Mid(ymd, 1, 6), frmChamgo, frmPrescription, txt_Joje, txt_FirstCC, isSelfLoaded)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads one patient's day: registration (wj/bh), the stay (it), the day's jr row when one was
    ''' saved, then the header, memos, issue numbers and orders. A chart that cannot be read leaves
    ''' the chart box empty, which the callers take as "nothing loaded".
    ''' </summary>
    Public Sub JrSet(Chart As String, Yuhyung As String, Jinchal As String, Ymd As String, Chojae As String, tdbTime As String,
                     Ibymd As String, Yewe As String, Etc1 As String, Etc2 As String, Etc3 As String, Gyobu As Integer,
                     Etc4 As String, Dd As String, Itauto As Integer, Chauto As Integer,
                     Optional Daegi As Boolean = False, Optional ddTextReset As Boolean = False)
        If Trim(Chart) = "" Then txt_Chart.Text = "" : Exit Sub

        Dim wjMsg As String = wjRead(Chart, Yuhyung, Ymd)
        ' The message text starts at the third character of wjMsg. A first character of "N" stops
        ' the load after the message is shown.
        If wjMsg <> "" Then Msg(Mid(wjMsg, 3), MessageBoxButtons.OK, 1, "")
        If Mid(wjMsg, 1, 1) = "N" Then txt_Chart.Text = "" : Exit Sub
        ' An empty type or exam room falls back to the values in Accident. For the exam room, the
        ' combo box selection is used when Accident has none.
        If Trim(Yuhyung) = "" Then Yuhyung = Accident.Yuhyung
        If Trim(Jinchal) = "" Then Jinchal = IIf(Accident.Jinchal <> "", Accident.Jinchal, com_Jinchal.SelectedValue & "")
        ' JinchalCheck2 returns "N" first when the room is not registered. Otherwise characters
        ' 2–3 give Saup and 4–5 give Kwamok, as used when Patient is filled below.
        Dim sJinchal As String = JinchalCheck2(Jinchal, Ymd, "", "")
        If Mid(sJinchal, 1, 1) = "N" Then
            Msg("기초자료 => 의사등록에서 진찰실을 등록하세요.!!!", MessageBoxButtons.OK, 1, "") : txt_Chart.Text = "" : Exit Sub
        End If

        ' The stay of Ibymd, or else the latest one begun by Ymd.
        Dim cmd As New MySqlCommand("SELECT * FROM " & WSREC.DBDir & ".it WHERE it_chart = @chart AND it_ibymd <= @ymd" &
                                    If(Trim(Ibymd) <> "", " AND it_ibymd = @ibymd", "") & " ORDER BY it_ibymd DESC LIMIT 1", myCon)
        cmd.Parameters.AddWithValue("@chart", Chart)
        cmd.Parameters.AddWithValue("@ymd", Ymd)
        ' @ibymd is always added, but the query only uses it when Ibymd was given. Without it, the
        ' latest stay begun on or before Ymd is chosen.
        cmd.Parameters.AddWithValue("@ibymd", Trim(Ibymd))
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        ' Admission is reset before reading, so when no stay is found every field stays at its
        ' initialized value.
        Admission.Initialize()
        If dt.Rows.Count > 0 Then
            Dim r As DataRow = dt.Rows(0)
            Admission.itAuto = Val(Col(r, "it_auto"))
            Admission.Chart = Chart : Admission.Saup = Col(r, "it_saup") : Admission.Yuhyung = Col(r, "it_yuhyung")
            Admission.Jinchal = Col(r, "it_jinchal") : Admission.Ibymd = Col(r, "it_ibymd") : Admission.Teymd = Col(r, "it_teymd")
            Admission.Gubun = Col(r, "it_gubun") : Admission.Byungsil = Col(r, "it_byungsil") : Admission.Bscode = Col(r, "it_bscode")
            Admission.Chungymd = Col(r, "it_chungymd") : Admission.Gongsang = Col(r, "it_gongsang") : Admission.Chojae = Col(r, "it_chojae")
            Admission.It5 = Col(r, "it_it5") : Admission.It6 = Col(r, "it_it6") : Admission.It18 = Col(r, "it_it18")
            ' It10 falls back to the stay's Ibymd when it_it10 is empty.
            Admission.It10 = IIf(Col(r, "it_it10") <> "", Col(r, "it_it10"), Admission.Ibymd)
            Admission.FIbymd = Col(r, "it_fibymd") : Admission.lastRoom = Col(r, "it_lastroom") : Admission.Jaboyn = Col(r, "it_jaboyn")
            Admission.Sex = Col(r, "it_sex")
        End If

        Patient.Initialize()
        With Patient
            .Saup = Mid(sJinchal, 2, 2) : .Kwamok = Mid(sJinchal, 4, 2) : .Weibgu = Weibgu
            .Chart = Chart : .Yuhyung = Yuhyung : .Jinchal = Jinchal : .Ymd = Ymd : .ibymd = Admission.Ibymd
            .Suname = Accident.Suname : .Jumin = Accident.Jumin : .SaupKiho = Accident.SaupKiho
            .Jungno = Accident.Jungno : .Piboname = Accident.Piboname : .Jongbl = Accident.Jongbl
            ' An odd 7th Jumin character gives "M". Anything else, including an empty or missing
            ' character, gives "F".
            .Sex = IIf(Mid(.Jumin, 7, 1) <> "" AndAlso InStr("13579", Mid(.Jumin, 7, 1)) > 0, "M", "F")
            Dim birth As String = birthDaySeek(.Jumin)
            If IsDate(Dtrim(birth)) And IsDate(Dtrim(Ymd)) Then
                ' The month count is reduced by one when the Ymd day comes before the birth day.
                ' For example, born on the 15th with Ymd on the 10th and 480 calendar months apart
                ' gives 479 months, so Age 39 and Gaewol "11".
                Dim months As Integer = DateDiff("m", CDate(Dtrim(birth)), CDate(Dtrim(Ymd))) - IIf(Mid(Ymd, 7, 2) < Mid(birth, 7, 2), 1, 0)
                .Age = months \ 12 : .Gaewol = CStr(months Mod 12)
            End If
        End With

        ' The day's saved row, if there is one, gives the visit's own values.
        TableCreate(myCon, JITEM, DBNAME & Patient.Saup, JRTABLE & Mid(Ymd, 1, 6))
        ' The jr table is per month in the site's database and is created first by TableCreate.
        ' Rows with jr_dc '1' are excluded.
        cmd = New MySqlCommand("SELECT * FROM " & DBNAME & Patient.Saup & "." & JRTABLE & Mid(Ymd, 1, 6) &
                               " WHERE jr_saup = @saup AND jr_weibgu = @weibgu AND jr_chart = @chart AND jr_yuhyung = @yuhyung AND jr_ymd = @ymd AND jr_dc <> '1'", myCon)
        cmd.Parameters.AddWithValue("@saup", Patient.Saup)
        cmd.Parameters.AddWithValue("@weibgu", Patient.Weibgu)
        cmd.Parameters.AddWithValue("@chart", Chart)
        cmd.Parameters.AddWithValue("@yuhyung", Yuhyung)
        cmd.Parameters.AddWithValue("@ymd", Ymd)
        dt = New DataTable
        dt.Load(cmd.ExecuteReader())
        If dt.Rows.Count > 0 Then
            Dim r As DataRow = dt.Rows(0)
            Patient.Auto = Val(Col(r, "jr_auto")) : Patient.Chojae = Col(r, "jr_chojae") : Patient.Time = Col(r, "jr_time")
            Patient.Yewe = Col(r, "jr_yewe") : Patient.Gongje = Col(r, "jr_gongje") : Patient.Toyak = Val(Col(r, "jr_toyak"))
            Patient.Pulv = Col(r, "jr_pulv") : Patient.Etc7 = Col(r, "jr_etc7") : Patient.Etc15 = Col(r, "jr_etc15")
            Patient.Username = Col(r, "jr_username") : Patient.ChkTime = Col(r, "jr_chktime") : Patient.Gigan = Val(Col(r, "jr_gigan"))
        Else
            ' A new day starts on the first visit kind the site offers for this stay.
            Dim dic = GetDic_Chojae(Hanbang, Ymd, Patient.Weibgu, Chart, Admission.It5, Admission.It6)
            ' A new day takes the first key of the visit-kind dictionary. If the dictionary is
            ' empty, Chojae keeps its initialized value.
            If dic.Count > 0 Then Patient.Chojae = dic.Keys.First
        End If
        ' Non-empty arguments override both the saved row and the defaults.
        If Trim(Chojae) <> "" Then Patient.Chojae = Chojae
        If Trim(tdbTime) <> "" Then Patient.Time = tdbTime
        If Trim(Yewe) <> "" Then Patient.Yewe = Yewe

        ' The chart box is set before the loaders run, because an empty chart box is what signals
        ' that nothing was loaded.
        txt_Chart.Text = Chart
        Call SutakJungji()
        Call InjukSetting()
        Call patient_main()
        Call patient_sub()
        ' GyobuQuery receives whatever MaxGyobuQuery returns for this month's KBTABLE table and
        ' site.
        Call GyobuQuery(MaxGyobuQuery(DBNAME, KBTABLE & Mid(Ymd, 1, 6), Patient.Saup, Ymd))
        Call Gan_Load()
        Call ReadJc(Ymd)
        ' The title is built last among the loaders, after Patient has been fully set.
        Call InjukInformation()
        ' When Setup107 is "Y" in any letter case, ChartUsing runs, and any message it returns is
        ' shown without stopping the load.
        If UCase(WSREC.Setup107) = "Y" Then
            Dim usingMsg As String = ChartUsing(Patient.Saup, Patient.Weibgu, Patient.Chart, Patient.Suname, Patient.Yuhyung, Patient.Jinchal, Ymd, CurrentUser.ID)
            If usingMsg <> "" Then Msg(usingMsg, MessageBoxButtons.OK, 1, "")
        End If
        Call SheetSearch(Ymd, False, ddTextReset)
    End Sub

    ''' <summary>
    ''' Returns "" for a column missing from the row's table, so the SELECT * reads above do not
    ''' throw when a column is absent. Values are trimmed, and null values become "".
    ''' </summary>
    Private Shared Function Col(r As DataRow, name As String) As String
        Return If(r.Table.Columns.Contains(name), Trim(r(name) & ""), "")
    End Function

End Class
