' Drives a ward-entry form: it builds its child forms and docked panels, resets calculation
' records, flags a day's jd rows as in progress and back, and lays out the record panels by window
' width. New builds the nurse panels, the shift combo, the patient-state checkboxes, the tooltip
' and the tab mover. FirstSetting then loads environment, controls and settings, and outside
' HANBANG mode calls User_Setting, which resolves tables, clears data and reopens the chart held
' in Claim. FormLoadChk is shared by Load, Resize and Size_Record, so Resize acts only once Load
' has set it. Closing releases the chart when Setup107 is "Y", then writes either the batch
' signature list or the logout log.
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports pelnodexCalculateStructure
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ComPublic

Partial Public Class frmByEntry
    Inherits OfficeForm
    Implements ComPublic.IPublicMain
    Implements ComPublic.IPublicMainBy
    Implements IByEntry

#Region ""
    ''' <summary>
    ''' Overwrites every field named below with an empty string or zero. The parameter is ByVal, so
    ''' the caller sees the reset only if jyRecord is a reference type.
    ''' </summary>
    Public Sub jyRecordClear(ByVal ojyR As clsCalculateStructure.jyRecord)

        ojyR.Auto = 0
        ojyR.oAuto = 0
        ojyR.jrAuto = 0
        ojyR.Saup = ""
        ojyR.Weibgu = ""
        ojyR.Chart = ""
        ojyR.Yuhyung = ""
        ojyR.Jinchal = ""
        ojyR.Dd = ""
        ojyR.Ymd = ""
        ojyR.Dup = 0
        ojyR.mcAuto = 0
        ojyR.ysCode = ""
        ojyR.Myung = ""
        ojyR.Gu = ""
        ojyR.Wecode = ""
        ojyR.Danga = 0
        ojyR.Jumsu = 0
        ojyR.Ilto = 0
        ojyR.Haesu = 0
        ojyR.Chongto = 0
        ojyR.Htoyak = 0
        ojyR.Yongbup = ""
        ojyR.Simya = ""
        ojyR.Changeymd = ""
        ojyR.Extendcode = ""
        ojyR.Gyobu = 0
        ojyR.Kumak = 0
        ojyR.hCode = ""
        ojyR.mCode = ""
        ojyR.Yakgu = ""
        ojyR.Sutakgu = ""
        ojyR.Yoyangno = ""
        ojyR.Gumsaymd = ""
        ojyR.Gasan = ""
        ojyR.Yewe = ""
        ojyR.dCode = ""
        ojyR.Amp = ""
        ojyR.yCode = ""
        ojyR.Tejang = 0
        ojyR.ghChk = ""
        ojyR.smChk = ""
        ojyR.naiChk = ""
        ojyR.xrayChk = ""
        ojyR.maChk = ""
        ojyR.ycodeChk = ""
        ojyR.noinChk = ""
        ojyR.gsChk = ""
        ojyR.weChk = ""
        ojyR.AddPct = 0
        ojyR.MinusPct = 0
        ojyR.Send = ""
        ojyR.bCode = ""
        ojyR.jCode = ""
        ojyR.Dur = ""
        ojyR.Age = ""
        ojyR.AgeDanwi = ""
        ojyR.Sungbun = ""
        ojyR.NotLDRG = ""
        ojyR.Bigup = ""
        ojyR.Bohoon = ""
        ojyR.NotJumsu = ""
        ojyR.spCode = ""
        ojyR.Giwang = ""
        ojyR.dpGubun = ""
        ojyR.dpCode = ""
        ojyR.SutakKiho = ""
        ojyR.Chamgo = ""
        ojyR.BaseIlto = 0
        ojyR.Bs = ""
        ojyR.rIlto = 0
        ojyR.mIlto = 0
        ojyR.lIlto = 0
        ojyR.dIlto = 0
        ojyR.bIlto = 0
        ojyR.ybChasu = ""
        ojyR.mcCode = ""
        ojyR.OldJy = 0
        ojyR.OldJyAuto = 0
        ojyR.Jy1 = ""
        ojyR.Jy2 = ""
        ojyR.Jy3 = ""
        ojyR.Jy4 = ""
        ojyR.Jy5 = ""
        ojyR.Jy6 = ""
        ojyR.Jy7 = ""
        ojyR.Jy8 = ""
        ojyR.Jy9 = ""
        ojyR.Jy10 = ""
        ojyR.Username = ""
        ojyR.Gonghyu = ""
        ojyR.Stat = ""

        ' The p-prefixed group mirrors a subset of the base fields (Gu, Wecode, Ilto, Haesu,
        ' Chongto, Yongbup and so on) and is cleared along with them.
        ojyR.pGu = ""
        ojyR.pWecode = ""
        ojyR.pIlto = 0
        ojyR.pHaesu = 0
        ojyR.pChongto = 0
        ojyR.pYongbup = ""
        ojyR.pSimya = ""
        ojyR.pGonghyu = ""
        ojyR.pStat = ""
        ojyR.pGsChk = ""
        ojyR.pExtendcode = ""
        ojyR.pChamgo = ""
        ojyR.pGiwang = ""
        ojyR.pdpGubun = ""
        ojyR.pdpCode = ""
        ojyR.pSend = ""

        ' The o-prefixed group repeats the same subset as the p-prefixed one, so a field added to
        ' one group needs adding here as well.
        ojyR.oGu = ""
        ojyR.oWecode = ""
        ojyR.oIlto = 0
        ojyR.oHaesu = 0
        ojyR.oChongto = 0
        ojyR.oYongbup = ""
        ojyR.oSimya = ""
        ojyR.oGonghyu = ""
        ojyR.oStat = ""
        ojyR.oGsChk = ""
        ojyR.oExtendcode = ""
        ojyR.oChamgo = ""
        ojyR.oGiwang = ""
        ojyR.odpGubun = ""
        ojyR.odpCode = ""
        ojyR.oSend = ""

        '2003.06.08 추가
        ojyR.Changed = ""          '삭제 추가
        ojyR.DC = ""                  '2004.01.13 추가
        ojyR.OrderDay = ""    '2004.04.26 추가
        ojyR.OrderChongto = 0 '2004.04.26 추가
        ojyR.TewonYak = ""

        ojyR.docDate = ""
        ojyR.dcDate = ""
        ojyR.puDate = ""
        ojyR.actDate = ""

        ojyR.docUser = ""
        ojyR.upUser = ""
        ojyR.dcUser = ""
        ojyR.puUser = ""
        ojyR.actUser = ""

        ojyR.inSign = ""
        ojyR.docSign = ""
        ojyR.upSign = ""
        ojyR.dcSign = ""
        ' puSign and actSign are assigned 0, while the other sign fields get an empty string; keep
        ' the same kind of literal when editing these two.
        ojyR.puSign = 0
        ojyR.actSign = 0

        ojyR.inCert = ""
        ojyR.docCert = ""
        ojyR.upCert = ""
        ojyR.dcCert = ""
        ojyR.puCert = ""
        ojyR.actCert = ""

        ojyR.Etc1 = ""
        ojyR.Etc2 = ""
        ojyR.Etc3 = ""
        ojyR.Etc4 = ""
        ojyR.Etc5 = ""
        ojyR.Etc6 = ""
        ojyR.Etc7 = ""
        ojyR.Etc8 = ""
        ojyR.Etc9 = ""
        ojyR.Etc10 = ""
        ojyR.Etc11 = ""
        ojyR.Etc12 = ""
        ojyR.Etc13 = ""
        ojyR.Etc14 = ""
        ojyR.Etc15 = ""
        ojyR.Jy11 = ""
        ojyR.Jy12 = ""
        ojyR.Jy13 = ""
        ojyR.Jy14 = ""
        ojyR.Jy15 = ""
        ojyR.Jy16 = ""
        ojyR.Jy17 = ""
        ojyR.Jy18 = ""
        ojyR.Jy19 = ""
        ojyR.Jy20 = ""
        ojyR.Jy21 = ""
        ojyR.Jy22 = ""
        ojyR.Jy23 = ""
        ojyR.Jy24 = ""
        ojyR.Jy25 = ""
        ojyR.Jy26 = ""
        ojyR.Jy27 = ""
        ojyR.Jy28 = ""
        ojyR.Jy29 = ""
        ojyR.Jy30 = ""
        ojyR.Jy31 = ""
        ojyR.Jy32 = ""
        ojyR.Jy33 = ""
        ojyR.Jy34 = ""
        ojyR.Jy35 = ""
        ojyR.Jy36 = ""
        ojyR.Jy37 = ""
        ojyR.Jy38 = ""
        ojyR.Jy39 = ""
        ojyR.Jy40 = ""
        ojyR.durType = ""
        ojyR.durReason = ""
        ojyR.inJinchal = ""
        ojyR.docKind = ""
        ojyR.docMeonheo = ""
        ojyR.dcReason = ""
        ojyR.hyMediCheck = ""
        ojyR.erUse = ""
        ojyR.accoutCheck = ""
        ojyR.orderNumber = ""
        ojyR.durNumber = ""
        ojyR.jyEtc1 = ""
        ojyR.jyEtc2 = ""
        ojyR.jyEtc3 = ""
        ojyR.jyEtc4 = ""
        ojyR.jyEtc5 = ""
        ojyR.jyEtc6 = ""
        ojyR.jyEtc7 = ""
        ojyR.jyEtc8 = ""
        ojyR.jyEtc9 = ""
        ojyR.jyEtc10 = ""

    End Sub

    ''' <summary>
    ''' Same reset pattern as jyRecordClear, applied to the smaller jnRecord; every field is set to
    ''' an empty string.
    ''' </summary>
    Public Sub jnRecordClear(ByVal ojnR As clsCalculateStructure.jnRecord)

        ojnR.Saup = ""
        ojnR.Weibgu = ""
        ojnR.Chart = ""
        ojnR.Yuhyung = ""
        ojnR.Jinchal = ""
        ojnR.SaupKiho = ""
        ojnR.Suname = ""
        ojnR.Jumin = ""
        ojnR.Jungno = ""
        ojnR.Piboname = ""
        ojnR.Jongbl = ""
        ojnR.Gongje = ""
        ojnR.Gongsang = ""
        ojnR.Username = ""
        ojnR.Jn1 = ""
        ojnR.Jn2 = ""
        ojnR.Jn3 = ""
        ojnR.Jn4 = ""
        ojnR.Jn5 = ""

    End Sub

    ''' <summary>
    ''' Doubles backslashes and then single quotes, so a value such as a'b\c comes out as a''b\\c
    ''' before it is spliced between quotes in the UPDATE text.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Moves rows for the given date and Jinchal from jd_check '3' back to '0' across every chart,
    ''' because chart and type are not filtered here, unlike JinryoIng. Rows in any other state are
    ''' left alone.
    ''' </summary>
    Public Sub JinryoIngClear(ByVal Jinchal As String, ByVal Ymd As String)
        Dim SQL As String = ""

        SQL += vbLf + "UPDATE jd SET "
        SQL += vbLf + "       jd_check = '0'  "
        SQL += vbLf + "WHERE jd_ymd = '" & SqlLiteral(Ymd) & "' "
        SQL += vbLf + "  AND jd_jinchal = '" & SqlLiteral(Jinchal) & "' "
        SQL += vbLf + "  AND jd_check = '3' "

        ' The statement goes through My_EXECUTE on the form's myCon with WSREC.DBDir; its result
        ' is not examined here.
        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub
    ''' <summary>
    ''' Marks exactly one chart, type, Jinchal and date as in progress by moving jd_check from '0'
    ''' to '3'. A blank chart, type or Jinchal returns before any SQL is built. Ymd is not checked
    ''' for blanks.
    ''' </summary>
    Public Sub JinryoIng(ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String)
        If Trim(Chart) = "" Or Trim(Yuhyung) = "" Or Trim(Jinchal) = "" Then
            Exit Sub
        End If

        Dim SQL As String = ""

        SQL += vbLf + "UPDATE jd SET "
        SQL += vbLf + "jd_check = '3' "
        SQL += vbLf + "WHERE jd_ymd = '" & SqlLiteral(Ymd) & "' "
        SQL += vbLf + "  AND jd_chart = '" & SqlLiteral(Chart) & "' "
        SQL += vbLf + "  AND jd_yuhyung = '" & SqlLiteral(Yuhyung) & "' "
        SQL += vbLf + "  AND jd_jinchal = '" & SqlLiteral(Jinchal) & "' "
        ' The jd_check = '0' condition means rows that are already '3', or in any other state, are
        ' not rewritten.
        SQL += vbLf + "  AND jd_check = '0' "

        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Gives the HANBANG-mode variant of a table name: Tbl("jy") yields "hjy" when HANBANG is True
    ''' and "jy" otherwise.
    ''' </summary>
    Private ReadOnly Property Tbl(ByVal TableName As String) As String
        Get
            Return IIf(HANBANG, "h" & TableName, TableName)
        End Get
    End Property

    '차트 정보 보이기
    Private Sub TitleSet()
        ' With HANBANG True the title becomes "한방병동등록 [id] name"; otherwise the prefix is dropped.
        Me.Text = IIf(HANBANG, "한방", "") & "병동등록 [" & CurrentUser.ID & "] " & CurrentUser.Name
    End Sub

    ''' <summary>
    ''' If the ward user has a signature certificate, the batch signature list runs instead of the
    ''' logout log. frmChamgo is closed and the tooltip disposed either way.
    ''' </summary>
    Private Sub frmByEntry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If UCase(WSREC.Setup107) = "Y" AndAlso Trim(Claim.Chart) <> "" Then ChartUsingDelete(Claim.Saup, Claim.Weibgu, Claim.Chart, Claim.Yuhyung, Claim.Jinchal, Claim.Ymd) ' exit releases the chart lock JrSet took
        If clsCert.certExistSeek(CurrentUser, "02", CurrentUser.Jinchal) = True Then '병동 사용자 전자서명 체크
            batchCertList(CurrentUser, PGNAME, HANBANG, False)
        Else
            Call LoginLogInsert_Out(logAuto, CurrentUser, PGNAME)
        End If
        If frmChamgo IsNot Nothing Then
            frmChamgo.Close()
        End If

        ' tipInfo is created in New, so disposing it here pairs with that construction.
        tipInfo.Dispose()
    End Sub
#End Region

    '간호기록
    '간호처치

    '간호분류 콤보
    Private com_gubun As New ComboBoxEx
    '검사분류 콤보
    Private com_bydong As New ComboBoxEx
    '환자 선택 콤보
    Private com_bydong2 As New ComboBoxEx
    ''' <summary>
    ''' These child forms are created as field initializers, so they already exist when New's body
    ''' runs.
    ''' </summary>
    Public JinryoMainForm As New frmJdIb
    '진료과거력 
    Public frmHistory As New frmHistorys
    Public frmNHistory As New frmHistorys
    '상병코드
    Public frmCodeBR As New frmCodeSearch With {.Name = "frmCodeBR"}
    '수술코드
    Public frmCodeSK As New frmCodeSearch With {.Name = "frmCodeSK"}
    '약품코드
    Public frmCodeMC As New frmCodeSearch With {.Name = "frmCodeMC"}
    '유사병명
    Public frmYscode As New frmYscodes
    '달력
    Public frmCalendar As New ComPublic.frmCalendar

    ''' <summary>
    ''' WithEvents lets this class bind handlers to the child form's events with Handles clauses.
    ''' </summary>
    Public WithEvents frmHsubOrder As New ComPublic.frmHsubOrder

    ''' <summary>
    ''' Dock Fill makes each embedded form take up whichever panel it is added to.
    ''' </summary>
    Public WithEvents frmSkcodes As New frmSkCodes With {.Dock = DockStyle.Fill}
    Public WithEvents frmfood As New frmFoods With {.Dock = DockStyle.Fill}
    Public WithEvents frmPrescription As New frmPrescriptions With {.Dock = DockStyle.Fill}
    Public WithEvents frmVital As New ComPublic.frmVital With {.Dock = DockStyle.Fill}

    Public WithEvents frmTreatment As New ComPublic.frmTreatment With {.Dock = DockStyle.Fill}
    Public WithEvents frmTPR As New ComPublic.frmTPR With {.Dock = DockStyle.Fill}

    '20210913 프로그램 정리 #4 Start
    Public WithEvents frmDoctorRecord As New frmDoctorRecords With {.Dock = DockStyle.Fill, .Name = "frmDoctorRecord"}
    ''' <summary>
    ''' Two instances of the same form type, told apart only by Name; Size_Record moves both between
    ''' the wide and narrow layouts.
    ''' </summary>
    Public WithEvents frmElapsedRecord As New frmDoctorRecords With {.Dock = DockStyle.Fill, .Name = "frmElapsedRecord"}
    '20210913 프로그램 정리 End
    Public WithEvents frmNsDrg As frmNsDRG

    Public WithEvents frmIOSheet As New ComPublic.frmIOSheet With {.Dock = DockStyle.Fill}
    Public WithEvents frmPsyList As New ComPublic.frmPsyList With {.Dock = DockStyle.Fill}
    Public WithEvents frmPTresult As New ComPublic.frmPTresult
    Public WithEvents frmJinryoImage As New ComPublic.frmJinryoImage

    Public WithEvents frmChamgo As New frmConsultation

#Region "[Form Variables]"
    ''' <summary>
    ''' Selects the HANBANG variant in Tbl, TitleSet, FirstSetting and User_Setting.
    ''' </summary>
    Public HANBANG As Boolean = False   ' 한방 구분 : True = 한방 , False = 양방
    Private Saving As Boolean = False
    Public EMRSignFile As String = ""
    Public EMRSignAuto As String = ""
    Public EMRDocSignAuto As String = ""
    Public PGNAME As String = "병동등록"
    Private SAUP As String = ""
    Private SPGroup As String = ""
    Public Station As String = ""
    Private JINSU As Boolean = True

    Public PJINCHAL As String = ""

    Private AdmissionType As String = "1"
    Private JungjiCode As String = ""

    Private FromEntry As Boolean = False '외래등록

    '-- Setting Value
    Private JinChFlag As Boolean = False

    Public DBNAME As String = ""
    Private JITEM As String = "" '컬럼 구문
    Private JRTABLE As String = "" '테이블
    Private JYTABLE As String = "" '테이블
    Private JSTABLE As String = "" '테이블
    Private JCTABLE As String = "" '테이블
    Private JITABLE As String = "" '테이블
    Private JNTABLE As String = "" '테이블
    Private KBTABLE As String = "" '테이블
    Private SYTABLE As String = ""
    Private CHTABLE As String = ""
    Private LATABLE As String = ""
    Private SNTABLE As String = ""
    Public logAuto As Double = 0


    ''' <summary>
    ''' Gates frmByEntry_Resize. Load sets it after the first Size_Record, FirstSetting clears it,
    ''' and Size_Record toggles it around its reload.
    ''' </summary>
    Private FormLoadChk As Boolean = False

    Private itemValueChanged As Boolean = False     '외부에서 콤보에 값 변경동작 때문에 처리는 하지 않도록 설정

    '양식지/기본영양 때문에 추가
    Private FirstCC_Str As String = ""
    Private FirstCC_Rtf As String = ""
    Private WardMemo_Str As String = ""
    Private WardMemo_Rtf As String = ""
    Private Special_Str As String = ""
    Private Special_Rtf As String = ""
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls, such as com_nShift, exist.
    ''' frmNsDRG receives com_nShift before nShiftComboset fills it.
    ''' </summary>
    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        '획득 초기화 '2010.10.04
        Dim vNur As String = Microsoft.VisualBasic.Left$(WSREC.GanhoGubun, 1)
        ' vNur is the first character of WSREC.GanhoGubun and Val turns it into a number, so "1"
        ' gives 1 and an empty setting gives 0.
        frmNurseRecord = New ComPublic.frmNurseRecords(Val(vNur)) With {.Dock = DockStyle.Fill}
        frmNuresCode = New ComPublic.frmNurseCode(Val(vNur), False) With {.Dock = DockStyle.Fill}

        frmNsDrg = New ComPublic.frmNsDRG(com_nShift) With {.Dock = DockStyle.Fill}

        nShiftComboset()

        '환자상태
        pStateLoad()

        ' btnCC is hidden only when that first character is exactly "1".
        Me.btnCC.Visible = If(vNur = "1", False, True)

        Me.btnTop_일괄전자서명.Visible = (UCase(WSREC.Setup30) = "Y")

        ' Reads key "142" of section "0002" from SuClient.ini under BasePath.
        cSetup142 = IniFile_Read(BasePath & "\SuClient.ini", "0002", "142")

        '[20200709] farPoint 툴팁 기능
        tipInfo = New ToolTip
        ' The tooltip shows after 100 ms and stays up for 20 seconds.
        tipInfo.InitialDelay = 100
        tipInfo.AutoPopDelay = 20000
        tipInfo.ToolTipTitle = "인적사항 정보"

        ' The tab mover gets the main tab strip, the prescription tab and ShowTabMainSubItems as
        ' its callback. The callback is also invoked directly at the end of New.
        tabMoving = New TabMoving(Me, Me.sTab_Main, {Me.sTabi_Prescription}, AddressOf ShowTabMainSubItems)

        SettingLoad_TabMoving()

        ShowTabMainSubItems()
    End Sub

    ''' <summary>
    ''' Hides the 정신치료내역 tab before delegating to tabMoving.Hide_Tab.
    ''' </summary>
    Private Sub ShowTabMainSubItems()
        sTabi_정신치료내역.Visible = False
        tabMoving.Hide_Tab()
    End Sub

    Private Sub pStateLoad()
        ' Index 0 is Nothing so positions 1 to 6 line up with PStateColors(i) and MypStateArr(i);
        ' Get_PStateArr must return at least seven entries.
        Dim mycheckBoxlist() As DevComponents.DotNetBar.Controls.CheckBoxX = New DevComponents.DotNetBar.Controls.CheckBoxX() {Nothing, chk_chkList0, chk_chkList1, chk_chkList2, chk_chkList3, chk_chkList4, chk_chkList5}
        Dim mycheckBoxlist2() As DevComponents.DotNetBar.Controls.CheckBoxX = New DevComponents.DotNetBar.Controls.CheckBoxX() {Nothing, chk_spglist0, chk_spglist1, chk_spglist2, chk_spglist3, chk_spglist4, chk_spglist5}

        Dim MypStateArr() As String = Get_PStateArr()

        For i = 1 To 6
            Dim fcolor As Color = pelnodexModCommon.modCommon.BaseListR.PStateColors(i)     '모듈함수로 가리켜야 할 항목의 번호
            Dim fstr As String = MypStateArr(i)     '해당번호의 문자열정보를 구한다.

            mycheckBoxlist(i).TextColor = fcolor
            mycheckBoxlist2(i).TextColor = fcolor

            ' A blank state label hides both matching checkboxes; otherwise both get the same text
            ' and colour.
            If Trim(fstr) = "" Then
                mycheckBoxlist(i).Visible = False
                mycheckBoxlist2(i).Visible = False

            Else
                mycheckBoxlist(i).Text = fstr
                mycheckBoxlist(i).Visible = True

                mycheckBoxlist2(i).Text = fstr
                mycheckBoxlist2(i).Visible = True

            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the four shift items each time it runs and selects index 1, "D Day", as the default.
    ''' </summary>
    Private Sub nShiftComboset()
        Me.com_nShift.Items.Add("M Midnight")
        Me.com_nShift.Items.Add("D Day")
        Me.com_nShift.Items.Add("E Evening")
        Me.com_nShift.Items.Add("N Night")

        Me.com_nShift.SelectedIndex = 1
    End Sub

#Region "[--- Form Routine ---]"
    Friend Sub FirstSetting()
        Me.SuspendLayout()

        ' With EntryFix "Y", the three category combos start at "00".
        If WSREC.EntryFix = "Y" Then
            com_gubun.Text = "00"
            com_bydong.Text = "00"
            com_bydong2.Text = "00"
        End If

        Dim VBmy As New My.MySettings

        EntrySetting = VBmy.BsNameUse
        EmrJinsuValue = 0
        ' EmrJinsuValue is 1 only when Setup204 is "Y" in any letter case, and 0 otherwise.
        If UCase(WSREC.Setup204) = "Y" Then EmrJinsuValue = 1

        sTab_Main.SelectedTabIndex = 0

        Schedule = System.DateTime.Now
        PJINCHAL = ""
        ' PJINCHAL stays empty unless the user's trimmed Bu is "06", in which case it takes the
        ' user's SeBu.
        If Trim(CurrentUser.Bu) = "06" Then
            PJINCHAL = CurrentUser.SeBu

        End If

        Call ChojaeSetting()

        ' 환경설정
        Environment_Setting()

        '콘트롤 초기화
        ControlsLoad()
        SettingLoad()  '설정값 로딩
        txt_Gigan.Text = myVal(WSREC.Gigan)

        ' In HANBANG mode only the calendar is switched, and User_Setting is not called from here.
        If HANBANG Then
            frmCalendar.SwitchChange(HANBANG) 'ControlsLoad()에서 한방 사용시 달력 표시 갱신
        Else
            User_Setting()

        End If
        ' Clearing the flag makes Resize ignore size changes until Load or Size_Record sets it
        ' again.
        FormLoadChk = False

        ' DUR starts with the schedule date as a yyyyMMdd string and the currently selected
        ' Jinchal.
        DUR_Start(durClient, durPres, durRltSet, FromEntry, HANBANG, Schedule.ToString("yyyyMMdd"), com_Jinchal.SelectedValue, "")

        TitleSet()

        ' btnNsPsy is shown when Setup191 is "3" and is never hidden here.
        If WSREC.Setup191 = "3" Then
            btnNsPsy.Visible = True
        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Searches the selected chart at the form's schedule date, passing the event's ibYmd alongside
    ''' it.
    ''' </summary>
    Private Sub Menu1_IbTewonSelected(ByVal chart As String, ByVal yuhyung As String, ByVal jinchal As String, ByVal ibYmd As String) Handles Menu1.IbTewonSelected
        mSearch(chart, yuhyung, jinchal, Format(Schedule, "yyyyMMdd"), ibYmd, "", 0, 0, False)
    End Sub
    Private Sub frmByEntry_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Menu1.SetView(Me)
        ' Size_Record runs before the flag is set, so the extra widening of sTab_Records is
        ' skipped on this first pass.
        Size_Record()

        FormLoadChk = True          '첫 사이즈 조절 완료

    End Sub

    Private Sub JinchalComboSet()
        ' The flag brackets the doctor-combo refill so that changes made by the code are not
        ' handled as user choices.
        itemValueChanged = True
        MCombox_Doctor(Me.com_Jinchal, Format(Schedule, "yyyyMMdd"), False, HANBANG, False)
        itemValueChanged = False
    End Sub

    ''' <summary>
    ''' The chart and type are read from Claim before the clear calls run, and ChartCheck reopens
    ''' the chart only when both are non-blank.
    ''' </summary>
    Public Sub User_Setting() Implements IPublicMain.User_Setting
        Dim ThisChart As String = Claim.Chart
        Dim ThisYuhyung As String = Claim.Yuhyung

        ' 테이블이름 할당
        Call Table_Name()
        Call Kicho_DbSetting()      '2012.08.28
        ' 담당의 콤보속성세트
        Call JinchalLoad("")
        Call Table_Create()

        ' 데이터 클리어
        Call Clear_IB(False, "")
        Call Clear_Sub()
        Call Clear_Data()

        ' 콤보박스 자동세트
        Call ComBoxSet()

        sw_btnslp.Value = False
        sPnl_History.IsOpen = False
        If Not HANBANG Then
            btnDementia.Visible = True              '20200625
            btnSelf.Visible = True
            Tab_CodeSearch6.Visible = False         '20200625

            ' Val turns a blank Setup191 into 0, so the LTC DRG button also appears when the
            ' setting is empty. Other values leave its visibility unchanged.
            Select Case Val(WSREC.Setup191)         '20200724
                Case 0, 2
                    btn_mMpLtcDRG.Visible = True
            End Select

            Tab_CodeSearch2.Visible = True
            chkPulv.Visible = True
        Else

            btnDementia.Visible = False             '20200625
            btnSelf.Visible = False
            Tab_CodeSearch6.Visible = True          '20200625

            btn_mMpLtcDRG.Visible = False           '20200724
            Tab_CodeSearch2.Visible = False
            ' chkPulv is unchecked before it is hidden, so no hidden tick carries into HANBANG
            ' mode.
            chkPulv.Checked = False
            chkPulv.Visible = False
        End If

        Me.Refresh()
        If Trim(ThisChart) <> "" And Trim(ThisYuhyung) <> "" Then
            Call ChartCheck(ThisChart, ThisYuhyung)
        End If
        JinryoMainForm.mSearch()
        ' Creates the jyreduce table in the database named by DBNAME followed by SAUP.
        TableCreate(myCon, "", DBNAME & SAUP, "jyreduce")

    End Sub

    ''' <summary>
    ''' pnl_sub2 keeps a height of 191 and widens from 485 to 790 when the window is maximized.
    ''' </summary>
    Private Sub frmByEntry_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If FormLoadChk Then '첫 사이즈 조절 완료시부터 동작

            If Me.WindowState = FormWindowState.Maximized Then
                pnl_sub2.Size = New Size(790, 191)
            Else
                pnl_sub2.Size = New Size(485, 191)
            End If

            Size_Record()
        End If
    End Sub

    ''' <summary>
    ''' Above a width of 1600 the two record forms go into a side tab control; at or below it they
    ''' go back into their own panels and tabs.
    ''' </summary>
    Public Sub Size_Record()
        Me.SuspendLayout()
        If Me.Size.Width > 1600 Then
            If FormLoadChk Then
                ' The side panel grows by the width beyond 1600. At 1800 it becomes 275 + 200 =
                ' 475; at 2000 it would be 675, which exceeds 615, so the width is left as it was
                ' rather than clamped.
                Dim nuWidth As Integer = Me.Size.Width - 1600
                If 275 + nuWidth <= 615 Then
                    sTab_Records.Width = 275 + nuWidth
                End If
            End If

            sTab_Records.Visible = True

            ' Adding a control to a new container removes it from its old one, so these calls move
            ' the record forms out of the narrow-layout panels.
            SuperTabControlPanel12.Controls.Add(frmElapsedRecord)
            SuperTabControlPanel14.Controls.Add(frmDoctorRecord)

            ' A still-visible Elapsed tab means the layout is switching from narrow, so the
            ' elapsed record is reloaded. FormLoadChk is cleared meanwhile so Resize cannot
            ' re-enter Size_Record, and it ends True even if it was False on entry.
            If sTabi_Elapsed_Record.Visible Then
                FormLoadChk = False
                sTab_Records.SelectedTabIndex = 0
                frmElapsedRecord.Environment_Setting()
                frmElapsedRecord.mSearch("A")
                FormLoadChk = True
            End If

            sTabi_Elapsed_Record.Visible = False
            sTabi_Doctor_Record.Visible = False


        Else
            sTab_Records.Visible = False

            sTabi_Elapsed_Record.Visible = True
            sTabi_Doctor_Record.Visible = True

            ' In the narrow layout the record forms return to their own panels, and their tabs in
            ' the main strip become visible again.
            Pnl_Elapsed_Record.Controls.Add(frmElapsedRecord)
            Pnl_Doctor_Record.Controls.Add(frmDoctorRecord)
        End If
        Me.ResumeLayout()
    End Sub
#End Region
End Class
