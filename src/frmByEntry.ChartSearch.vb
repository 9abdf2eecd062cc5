' Loads a patient's day record into the entry form and then fills whichever main tab is selected.
' mSearch and Ac_mSearch both call JrSet, which checks registration and the treatment room and
' reads the latest stay into AdmissionRecord. JrSet then builds Claim, finds or opens the day's jr
' row, runs the header loads and ends in SheetSearch, which hands Claim and AdmissionRecord to the
' sub-form of the selected tab. Table_Name picks the database and table prefixes from FromEntry,
' HANBANG and setup flags, and Kicho_DbSetting copies the current values into the sub-forms.
' JinryoImage and chartFormShow read client setting 0002/120 to choose a chart viewer.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain, ComPublic.IPublicMainBy, IByEntry

    '테이블정의

    Public WithEvents com_nShift As DevComponents.DotNetBar.ComboBoxItem

    ''' <summary>
    ''' Picks the database and item by HANBANG, settles the treatment-room code and its saup, then
    ''' makes sure this month's tables exist. Eight tables go under DBNAME &amp; SAUP and two go
    ''' under WSREC.DBDir.
    ''' </summary>
    Private Sub Table_Create()
        Dim YMD As String = Format(Schedule, "yyyyMMdd")
        Dim Jincode As String = ""
        Dim SaupRtn As String = ""

        If HANBANG = False Then
            DBNAME = DBNAME
            JITEM = "jinryo"

            ' The result of JinchalKwamokSeek is compared as a string, so "79" sorts below "80".
            ' Below "80", or a blank code, falls back to the combo's treatment room here; the
            ' HANBANG branch uses the opposite test.
            If JinchalKwamokSeek(Jincode, YMD) < "80" Or Trim(Jincode) = "" Then
                Jincode = com_Jinchal.SelectedValue
            End If

        Else
            DBNAME = WSREC.MisDir
            JITEM = "hjinryo"

            If JinchalKwamokSeek(Jincode, YMD) >= "80" Or Trim(Jincode) = "" Then
                Jincode = com_Jinchal.SelectedValue
            End If
        End If
        ' SaupRead reports failure with a leading "N" followed by the message text. On any other
        ' first character, characters 2-3 are the saup code, so "Y01" gives SAUP "01".
        SaupRtn = SaupRead(Jincode, YMD)
        If Mid(SaupRtn, 1, 1) = "N" Then
            Msg(Mid(SaupRtn, 2), MessageBoxButtons.OK, 1, "")
            Exit Sub
        Else
            SAUP = Mid(SaupRtn, 2, 2)
        End If

        ' Each table name is a prefix plus the first six characters of YMD (year and month), so
        ' every month has its own set of tables.
        TableCreate(myCon, JITEM, DBNAME & SAUP, "jr" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "jy" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "js" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "jc" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "ji" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "jn" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "kb" & Mid(YMD, 1, 6))
        TableCreate(myCon, JITEM, DBNAME & SAUP, "sy" & Mid(YMD, 1, 6))

        ' The support tables sit under WSREC.DBDir with no saup suffix, unlike the eight above.
        TableCreate(myCon, "support", WSREC.DBDir, "ch" & Mid(YMD, 1, 6))
        TableCreate(myCon, "support", WSREC.DBDir, "la" & Mid(YMD, 1, 6))

    End Sub

    ''' <summary>
    ''' Copies DBNAME, JITEM and table prefixes into the dependent sub-forms as they stand at call
    ''' time. A later Table_Name change reaches them only when this runs again.
    ''' </summary>
    Public Sub Kicho_DbSetting() Implements ComPublic.IPublicMain.Kicho_DbSetting

        With frmChamgo

            .DBNAME = DBNAME
            .JITEM = JITEM
            .JCTABLE = JCTABLE
            .JRTABLE = JRTABLE

        End With
        '달력
        frmCalendar.DBNAME = DBNAME
        frmCalendar.JITEM = JITEM
        ' The calendar, main, code and treatment forms get the literal "jr"/"jy"/"js" here,
        ' whatever JRTABLE or JYTABLE currently hold.
        frmCalendar.JRTABLE = "jr"

        'ijb
        JinryoMainForm.DBNAME = DBNAME
        JinryoMainForm.JITEM = JITEM
        JinryoMainForm.JRTABLE = "jr"
        JinryoMainForm.JYTABLE = "jy"
        '처방OCS
        frmPrescription.BaseSetting()

        With frmSkcodes
            .DBNAME = DBNAME
            .JITEM = JITEM
            .JRTABLE = "jr"
            .JSTABLE = "js"
        End With
        '간호처치
        frmTreatment.DBNAME = DBNAME
        frmTreatment.JRTABLE = "jr"
        frmTreatment.JYTABLE = "jy"
    End Sub

    '테이블네임셋....

    Public Sub Table_Name() Implements ComPublic.IPublicMain.Table_Name

        ' The plain record path uses "jinryo" with JinryoDir, or "hjinryo" with MisDir when
        ' HANBANG is set. With FromEntry and Setup4 "Y", the "c"-prefixed claim tables and a disk
        ' directory are used instead.
        If FromEntry = False Then
            If HANBANG = False Then
                JITEM = "jinryo"
                JRTABLE = "jr"
                JYTABLE = "jy"
                JSTABLE = "js"
                JNTABLE = "jn"
                JCTABLE = "jc"
                KBTABLE = "kb"
                DBNAME = WSREC.JinryoDir
            Else
                JITEM = "hjinryo"
                JRTABLE = "jr"
                JYTABLE = "jy"
                JSTABLE = "js"
                JNTABLE = "jn"
                JCTABLE = "jc"
                KBTABLE = "kb"
                DBNAME = WSREC.MisDir
            End If

        ElseIf FromEntry = True Then
            If UCase(WSREC.Setup4) = "Y" Then
                JITEM = "chung"
                JRTABLE = "cjr"
                JYTABLE = "cjy"
                If UCase(WSREC.JungmyungPrt) = "Y" Then
                    ' Only the js table depends on JungmyungPrt; all the other claim tables are
                    ' always "c"-prefixed in this branch.
                    JSTABLE = "cjs"
                Else
                    JSTABLE = "js"
                End If

                JCTABLE = "cjc"
                JNTABLE = "cjn"
                KBTABLE = "ckb"
                ' AdmissionType "2" reads from GdiskDir, and every other value reads from DiskDir.
                If Trim(AdmissionType) = "2" Then
                    DBNAME = WSREC.GdiskDir
                Else
                    DBNAME = WSREC.DiskDir
                End If

            Else
                '일반의무기록을 조회할경우....
                JITEM = "jinryo"
                JRTABLE = "jr"
                JYTABLE = "jy"
                JSTABLE = "js"
                JNTABLE = "jn"
                JCTABLE = "jc"
                KBTABLE = "kb"
                DBNAME = WSREC.JinryoDir
            End If
        End If
        ' These five prefixes are set the same way on every path.
        JITABLE = "ji"
        SYTABLE = "sy"
        CHTABLE = "ch"
        LATABLE = "la"
        SNTABLE = "sn"
    End Sub
#Region " Change Chart Setup "


    ''' <summary>
    ''' Builds ChartImgDir &amp; saup &amp; year (the first four characters of Yy) with no separator
    ''' inserted. The saup folder therefore nests under ChartImgDir only when that setting ends with
    ''' a path separator.
    ''' </summary>
    Private Sub MakeDir(ByVal Yy As String)
        Dim Directory As String = ""

        If Not System.IO.Directory.Exists(WSREC.ChartImgDir) Then
            System.IO.Directory.CreateDirectory(WSREC.ChartImgDir)
        End If
        Directory = Trim(WSREC.ChartImgDir) & Claim.Saup & Mid(Yy, 1, 4) & "\"

        If Not System.IO.Directory.Exists(Directory) Then
            System.IO.Directory.CreateDirectory(Directory)
        End If
    End Sub

    ''' <summary>
    ''' Reads client setting 0002/120: character 1 is the mode, character 3 is the display and
    ''' characters 5 onward are the tablet file name. Modes Y, T, F and C open a viewer and return
    ''' True. Otherwise ByungAllPrt "Y" behaves like Y, and with no viewer the result is the
    ''' negation of notShow.
    ''' </summary>
    Private Function JinryoImage(Optional ByVal notShow As Boolean = False, Optional ByVal ctAuto As Double = 0) As Boolean
        Dim PrtStat As String = ""
        Dim PrtDisp As String = ""
        Dim TabletFileName As String = ""
        Dim ClientSetVal As String = pelnodexModCommon.modCommon.clientSetupRead("0002", "120")
        PrtStat = Mid(ClientSetVal, 1, 1)
        PrtDisp = Mid(ClientSetVal, 3, 1)
        TabletFileName = Trim(Mid(ClientSetVal, 5))

        ' Modes other than Y, T and C force the display to "0", so the file-name check below can
        ' fail only for those three modes.
        If UCase(PrtStat) <> "Y" And UCase(PrtStat) <> "T" And UCase(PrtStat) <> "C" Then PrtDisp = 0
        If Trim(PrtDisp) <> "1" And Trim(PrtDisp) <> "2" Then PrtDisp = 0
        ' For example, a setting of "T 2" with nothing after it gives display "2" and an empty
        ' file name, so the message shows and False is returned before any viewer opens.
        If Trim(PrtDisp) = "2" And Trim(TabletFileName) = "" Then
            Msg("환경설정(클라이언트 120번)을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        ElseIf UCase(PrtStat) = "Y" Then
            EMRNewChartShow(ctAuto)
            Return True
        ElseIf UCase(PrtStat) = "T" Then
            EMRFormTabletShow(PrtDisp, TabletFileName)
            Return True
        ElseIf UCase(PrtStat) = "F" Then
            EMRFormChartShow()
            Return True
        ElseIf UCase(PrtStat) = "C" Then
            EMRChartTabletShow(ctAuto, PrtDisp, TabletFileName)
            Return True
        ElseIf UCase(WSREC.ByungAllPrt) = "Y" Then
            EMRNewChartShow(ctAuto)
            Return True
        Else
            If notShow = False Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Works like JinryoImage, except that when no mode applies and notShow is False it opens the
    ''' built-in chart form rather than only returning True.
    ''' </summary>
    Private Function chartFormShow(Optional ByVal notShow As Boolean = False, Optional ByVal ctAuto As Double = 0) As Boolean
        Dim PrtStat As String = ""
        Dim PrtDisp As String = ""
        Dim TabletFileName As String = ""
        Dim ClientSetVal As String = pelnodexModCommon.modCommon.clientSetupRead("0002", "120")
        PrtStat = Mid(ClientSetVal, 1, 1)
        PrtDisp = Mid(ClientSetVal, 3, 1)
        TabletFileName = Trim(Mid(ClientSetVal, 5))

        If UCase(PrtStat) <> "Y" And UCase(PrtStat) <> "T" And UCase(PrtStat) <> "C" Then PrtDisp = 0
        If Trim(PrtDisp) <> "1" And Trim(PrtDisp) <> "2" Then PrtDisp = 0
        If Trim(PrtDisp) = "2" And Trim(TabletFileName) = "" Then
            Msg("환경설정(클라이언트 120번)을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        ElseIf UCase(PrtStat) = "Y" Then
            EMRNewChartShow(ctAuto)
            Return True
        ElseIf UCase(PrtStat) = "T" Then
            EMRFormTabletShow(PrtDisp, TabletFileName)
            Return True
        ElseIf UCase(PrtStat) = "F" Then
            EMRFormChartShow()
            Return True
        ElseIf UCase(PrtStat) = "C" Then
            EMRChartTabletShow(ctAuto, PrtDisp, TabletFileName)
            Return True
        ElseIf UCase(WSREC.ByungAllPrt) = "Y" Then
            EMRNewChartShow(ctAuto)
            Return True
        Else
            If notShow = False Then

                'A5, A4
                '차트 이미지 전달
                Dim frm차트 As New ComPublic.frmJinryoChart With {.Public_Main = Me}

                ' The chart form is given Me as Public_Main and configured before it is shown.
                frm차트.Environment_Setting(0)
                frm차트.Show()

                Return True
            Else
                Return False
            End If
        End If

    End Function

    Private Sub EMRNewChartShow(Optional ByVal ctAuto As Double = 0)
        Dim testConst As New Object

    End Sub

#End Region

    '<환자검색> 화면에서 호출할 함수
    Public Sub mSearch(ByVal Chart As String,
                       ByVal Yuhyung As String,
                       ByVal Jinchal As String,
                       ByVal Ymd As String,
                       Optional ByVal Ibymd As String = "",
                       Optional ByVal Teymd As String = "",
                       Optional ByVal Itauto As Integer = 0,
                       Optional ByVal Chauto As Integer = 0,
                       Optional ByVal ddTextReset As Boolean = False)

        ' Passes Ibymd, Itauto and Chauto through to JrSet. The other JrSet options are blank or
        ' default, with bohunGubun "00" and entryInput False.
        JrSet(Chart, Yuhyung, Jinchal, Ymd, "", "", Ibymd, "", "", "", "", 0, "", "00", Itauto, Chauto, False, ddTextReset)

        ' JrSet blanks txt_Chart at its start and refills it only after a successful load, so an
        ' empty box means the load stopped early.
        If Trim(txt_Chart.Text) = "" Then txt_Chart.Focus() : Exit Sub

        '2014.11.17 퇴원예정환자체크
        Methods.퇴원예정환자체크(Claim.Ymd, Claim.Chart, Claim.Weibgu, AdmissionRecord.Ibymd)

        ' With EntryFix "Y" the prescription grid is not refocused.
        If WSREC.EntryFix = "Y" Then
        Else
            frmPrescription.LastFocus(Nothing, True)
        End If

    End Sub

    '문진, 처방 데이타 Load
    Private Sub SheetSearch(Optional ByVal Ymd As String = "")

        ' Dispatches on the selected tab's caption text, so these literals must match the tab
        ' captions exactly. Most branches also set whether sw_btnslp is visible.
        If sTab_Main.SelectedTab.Text = "처방내역" Then
            frmPrescription.mSearch(Claim, KBYS, Ymd, "", "")
            ' The history dropdown's index is passed as HistoryAfterNow. The history search uses
            ' the Schedule date, not the Ymd argument.
            Dim SearchHistoryAfterNow As Integer = cmbHistorySet.SelectedIndex

            frmHistory.mSearch(New pelnodexModCommon.ComPublicMSearchArgs With {
                                   .Ymd = Format(Schedule, "yyyyMMdd"),
                                   .FormClear = True,
                                   .HistoryAfterNow = SearchHistoryAfterNow})

            sw_btnslp.Value = False
            sw_btnslp.Visible = True
            sPnl_History.IsOpen = False
        ElseIf sTab_Main.SelectedTab.Text = "간호기록" Then
            Select Case stab_Ns.SelectedTab.Text

                Case "간호기록"
                    ' The nurse record is rebuilt from the current Claim and AdmissionRecord
                    ' before searching, so JrSet must already have filled both.
                    frmNurseRecord.Environment_Setting(False, CurrentUser, EMRSIGN, EMRSignFile, EMRSignAuto, com_nShift, Claim.Saup, Claim.Weibgu, Claim.Chart, Claim.Suname, Claim.Yuhyung, Claim.Ymd, Claim.Jinchal, Claim.Sex, Claim.Age, AdmissionRecord.Ibymd, AdmissionRecord.Teymd, AdmissionRecord.Bscode, Claim.Jumin, JinryoMainForm)
                    frmNurseRecord.mSearch()
                    sw_btnslp.Value = False
                    sw_btnslp.Visible = True
                    sPnl_NurseCode.IsOpen = False
                Case "점검기록"
                    frmNsDrg.mCancel()

            End Select

        ElseIf sTab_Main.SelectedTab.Text = "진료이미지" Then

            ' JinryoImage(True) returns True when an external viewer handled the chart, and the
            ' local image pane is then disabled. On False, including a settings error, the local
            ' pane loads the day's images.
            If JinryoImage(True) Then
                frmJinryoImage.Enabled = False
            Else
                ' MakeDir runs first so that the saup/year folder exists before the images are
                ' loaded.
                MakeDir(Claim.Ymd)
                frmJinryoImage.Enabled = True
                frmJinryoImage.mCancel(True)
                frmJinryoImage.ImageLoad(Claim.Ymd, True)
            End If
        ElseIf sTab_Main.SelectedTab.Text = "경과기록" Then
            frmElapsedRecord.Environment_Setting()
            frmElapsedRecord.mSearch("A")
        ElseIf sTab_Main.SelectedTab.Text = "의사지시기록" Then
            frmDoctorRecord.Environment_Setting()
            frmDoctorRecord.mSearch("B")
        ElseIf sTab_Main.SelectedTab.Text = "Vital Sign" Then
            sw_btnslp.Visible = False
            frmVital.Environment_Setting(CurrentUser, EMRSIGN, EMRSignAuto, Claim.Saup, Claim.Ymd, Claim.Chart, Claim.Suname, Claim.Yuhyung, Claim.Jinchal, AdmissionRecord.It10, AdmissionRecord.Bscode, Claim.Age, Claim.Sex, PGNAME)
            frmVital.mSearch(True)
        ElseIf sTab_Main.SelectedTab.Text = "간호및처치" Then
            sw_btnslp.Visible = False
            frmTreatment.mSearch()
        ElseIf sTab_Main.SelectedTab.Text = "임상관찰" Then
            sw_btnslp.Visible = False
            frmTPR.mSearch()
        ElseIf sTab_Main.SelectedTab.Text = "한방투약" Then
            ' For the two "한방" tabs, only the toggle is hidden and nothing is searched.
            sw_btnslp.Visible = False

        ElseIf sTab_Main.SelectedTab.Text = "한방간호및처치" Then
            sw_btnslp.Visible = False

        ElseIf sTab_Main.SelectedTab.Text = "I/O Sheet" Then
            sw_btnslp.Visible = False
            frmIOSheet.Environment_Setting(CurrentUser, Claim.Saup, Claim.Ymd, Claim.Chart, Claim.Suname, Claim.Yuhyung, Claim.Jinchal, AdmissionRecord.It10, AdmissionRecord.Bscode, Claim.Age, Claim.Sex, PGNAME)
            frmIOSheet.mSearch()
        ElseIf sTab_Main.SelectedTab.Text = "PT경과기록" Then
            sw_btnslp.Visible = False
            frmPTresult.Environment_Setting()
            frmPTresult.mSearch()
        End If
    End Sub

    ''' <summary>
    ''' Same load as mSearch without the discharge check or the prescription refocus, and with
    ''' ddTextReset always False.
    ''' </summary>
    Public Sub Ac_mSearch(ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, Optional ByVal Ibymd As String = "", Optional ByVal Teymd As String = "", Optional ByVal Itauto As Integer = 0, Optional ByVal Chauto As Integer = 0)

        JrSet(Chart, Yuhyung, Jinchal, Ymd, "", "", Ibymd, "", "", "", "", 0, "", "00", Itauto, Chauto, False, False)

        If Trim(Me.txt_Chart.Text) = "" Then txt_Chart.Focus() : Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the patient of Chart for the day Ymd: registration (wj/bh), the stay (it), the day's
    ''' claim (jr, or a new one), then the header, memos, issue numbers, first/repeat visit and the
    ''' day's orders. A chart that cannot be loaded leaves txt_Chart blank.
    ''' </summary>
    Public Sub JrSet(ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String,
                     Optional ByVal Chojae As String = "", Optional ByVal tTime As String = "", Optional ByVal Ibymd As String = "",
                     Optional ByVal Teymd As String = "", Optional ByVal Yewe As String = "", Optional ByVal Gongje As String = "",
                     Optional ByVal Dd As String = "", Optional ByVal Gigan As Integer = 0, Optional ByVal Cherbang As String = "",
                     Optional ByVal bohunGubun As String = "00", Optional ByVal Itauto As Integer = 0, Optional ByVal Chauto As Integer = 0,
                     Optional ByVal entryInput As Boolean = False, Optional ByVal ddTextReset As Boolean = False)
        txt_Chart.Text = ""
        If Trim(Chart) = "" Then Exit Sub

        ' A non-empty message from wjRead is shown from its third character on. Only a leading "N"
        ' stops the load; any other message is a warning.
        Dim wjMsg As String = wjRead(Chart, Yuhyung, Ymd)
        If wjMsg <> "" Then Msg(Mid(wjMsg, 3), MessageBoxButtons.OK, 1, "")
        If Strings.Left(wjMsg, 1) = "N" Then Exit Sub

        ' The treatment room falls back from the argument to PJINCHAL, then to the combo
        ' selection.
        If Trim(Jinchal) = "" Then Jinchal = If(Trim(PJINCHAL) <> "", PJINCHAL, com_Jinchal.SelectedValue & "")
        Dim sJinchal As String = JinchalCheck2(Jinchal, Ymd, "", "")
        ' JinchalCheck2 must return a leading "Y". Characters 2-3 give Claim.Saup and characters
        ' 4-5 give Claim.Kwamok below.
        If Strings.Left(sJinchal, 1) <> "Y" Then Msg("진료실을 확인하세요.!!!", MessageBoxButtons.OK, 1, "") : Exit Sub

        ' The stay that covers Ymd (or the one given by Itauto / Ibymd).
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM " & WSREC.DBDir & ".it WHERE it_chart = @chart AND it_ibymd <= @ymd " &
            "AND (@ibymd = '' OR it_ibymd = @ibymd) AND (@itauto = 0 OR it_auto = @itauto) ORDER BY it_ibymd DESC LIMIT 1", myCon)
        ' A blank @ibymd or a zero @itauto switches that filter off. DESC with LIMIT 1 keeps the
        ' latest stay starting on or before Ymd, and it_teymd is not filtered.
        cmd.Parameters.AddWithValue("@chart", Chart) : cmd.Parameters.AddWithValue("@ymd", Ymd)
        cmd.Parameters.AddWithValue("@ibymd", Trim(Ibymd)) : cmd.Parameters.AddWithValue("@itauto", Itauto)
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        ' When no stay matches, AdmissionRecord is not reset here and keeps its earlier values.
        If dt.Rows.Count > 0 Then
            Dim r As DataRow = dt.Rows(0)
            With AdmissionRecord
                .Chart = Chart : .Yuhyung = Trim(r("it_yuhyung") & "") : .Ibymd = Trim(r("it_ibymd") & "") : .Teymd = Trim(r("it_teymd") & "")
                .Saup = Trim(r("it_saup") & "") : .Jinchal = Trim(r("it_jinchal") & "") : .Gubun = Trim(r("it_gubun") & "") : .Chungymd = Trim(r("it_chungymd") & "")
                .Byungsil = Trim(r("it_byungsil") & "") : .Bscode = Trim(r("it_bscode") & "") : .Kwamok = Trim(r("it_kwamok") & "")
                .Gongsang = Trim(r("it_gongsang") & "") : .Jaboyn = Trim(r("it_jaboyn") & "")
                .It5 = Trim(r("it_it5") & "") : .It6 = Trim(r("it_it6") & "") : .It18 = Trim(r("it_it18") & "")
                ' A blank it_it10 falls back to the admission date.
                .It10 = If(Trim(r("it_it10") & "") <> "", Trim(r("it_it10") & ""), .Ibymd)
            End With
        End If

        With Claim
            ' Weibgu is always "1" on this path.
            .Saup = Mid(sJinchal, 2, 2) : .Kwamok = Mid(sJinchal, 4, 2) : .Weibgu = "1"
            .Chart = Chart : .Yuhyung = If(Trim(Yuhyung) = "", AccidentRecord.Yuhyung, Yuhyung) : .Jinchal = Jinchal : .Ymd = Ymd
            .Suname = AccidentRecord.Suname : .Jumin = AccidentRecord.Jumin : .SaupKiho = AccidentRecord.SaupKiho : .Jungno = AccidentRecord.Jungno
            .Piboname = AccidentRecord.Piboname : .Jongbl = AccidentRecord.Jongbl : .SisulKiho = AccidentRecord.SisulKiho
            .Gongsang = AdmissionRecord.Gongsang : .Yewe = Yewe : .Gongje = Gongje : .Dd = Dd : .Cherbang = Cherbang
            ' An odd seventh Jumin character gives "M". An even digit gives "F", and so does a
            ' non-digit, because Val returns 0 for it.
            .birthDay = birthDaySeek(.Jumin) : .Sex = If(Val(Mid(.Jumin, 7, 1)) Mod 2 = 1, "M", "F")
            ' When the birthday is not a valid date, Age and Gaewol keep their previous values.
            If IsDate(Dtrim(.birthDay)) Then
                ' Whole months from the birthday to Ymd, counted down when the day is not reached yet.
                Dim nMonth As Integer = DateDiff("m", Dtrim(.birthDay), Dtrim(Ymd)) - If(Strings.Right(Ymd, 2) < Strings.Right(.birthDay, 2), 1, 0)
                .Age = nMonth \ 12 : .Gaewol = nMonth Mod 12
            End If
            ' Makes sure this month's tables exist before jrAutoSeek reads from them.
            jinryoTableCheck(FromEntry, .Saup, Ymd, HANBANG, Chart)
            ' An Auto of 0 means no saved row exists for this day, so the claim is new.
            .Auto = jrAutoSeek(DBNAME, JRTABLE & Strings.Left(Ymd, 6), .Saup, .Weibgu, .Chart, .Yuhyung, .Jinchal, Ymd, .Time, .Jr3, .Jr4, .Jr12, .Chojae, .Jy, bohunGubun, , , .Jr1, .notInfectSupervision)
            If .Auto > 0 Then
                ' The day's saved row gives the header values that jrAutoSeek does not read.
                cmd = New MySql.Data.MySqlClient.MySqlCommand("SELECT * FROM " & DBNAME & .Saup & "." & JRTABLE & Strings.Left(Ymd, 6) & " WHERE jr_auto = @auto", myCon)
                cmd.Parameters.AddWithValue("@auto", .Auto)
                dt = New DataTable
                dt.Load(cmd.ExecuteReader())
                ' Rows(0) assumes the row that jrAutoSeek found is still present.
                Dim r As DataRow = dt.Rows(0)
                ' Yewe and Gongje passed as arguments win over the saved values; the rest of these
                ' fields always come from the row.
                If Trim(Yewe) = "" Then .Yewe = Trim(r("jr_yewe") & "")
                If Trim(Gongje) = "" Then .Gongje = Trim(r("jr_gongje") & "")
                .Toyak = Val(r("jr_toyak") & "") : .ChkTime = Trim(r("jr_chktime") & "") : .Username = Trim(r("jr_username") & "")
            End If
            ' Explicit Chojae and tTime override what jrAutoSeek returned.
            If Trim(Chojae) <> "" Then .Chojae = Chojae
            If Trim(tTime) <> "" Then .Time = tTime
        End With

        ChojaeSetting()
        ' Only a new claim with no first/repeat value is decided by ChojaeCheck, and its result is
        ' then read back from com_Chojae.
        If Claim.Auto = 0 AndAlso Trim(Claim.Chojae) = "" Then
            ChojaeCheck(Ymd, tTime, entryInput)
            Claim.Chojae = com_Chojae.SelectedValue & ""
        End If

        txt_Chart.Text = Chart
        InjukSetting()
        ' txt_Gigan is left unchanged when Gigan is 0 or negative.
        If Gigan > 0 Then txt_Gigan.Text = Gigan
        patient_main()
        patient_sub()
        ' The kb table of Ymd's month and Claim.Saup are used.
        GyobuQuery(MaxGyobuQuery(DBNAME, KBTABLE & Strings.Left(Ymd, 6), Claim.Saup, Ymd))
        SutakJungji()
        Gan_Load()

        ' The chart lock that Clear_IB releases.
        If UCase(WSREC.Setup107) = "Y" Then
            ' Any message from ChartUsing is only shown, and the load carries on.
            Dim usingMsg As String = ChartUsing(Claim.Saup, Claim.Weibgu, Claim.Chart, Claim.Suname, Claim.Yuhyung, Claim.Jinchal, Ymd, CurrentUser.ID)
            If usingMsg <> "" Then Msg(usingMsg, MessageBoxButtons.OK, 1, "")
        End If

        ' Runs last, so the tab's sub-form sees the fully built Claim.
        SheetSearch(Ymd)
    End Sub

    Private Sub EMRFormTabletShow(ByVal PrtDisp As String, ByVal TabletFileName As String)
        ' Shows the form list for the current Claim's chart, date and Weibgu.
        Call New pelnodexControls.EMRFormContextMenuStrip().ShowFormList(CurrentUser, Claim.Chart, Claim.Ymd, Claim.Weibgu)
    End Sub

    Private Sub EMRFormChartShow()
        ' The viewer is loaded by reflection from the named DLL and given the Schedule date rather
        ' than Claim.Ymd.
        DllReflection("cspEMRNewViewer.dll", "clsEMRNewViewer").EMRViewer(CurrentUser, Claim.Chart, Format(Schedule, "yyyyMMdd"))
    End Sub

    Private Sub EMRChartTabletShow(ByVal ctAuto As Double, ByVal PrtDisp As String, ByVal TabletFileName As String)
        ' Mode "C" opens the same tablet form list as mode "T".
        EMRFormTabletShow(PrtDisp, TabletFileName)
    End Sub

End Class
