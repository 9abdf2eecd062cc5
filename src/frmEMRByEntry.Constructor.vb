' Builds and configures this entry form: the constructor creates the form's child forms, sets the
' starting tabs and the program name, and then shows or hides buttons and fixed-form rows
' according to the WSREC and BaseListR setup flags. The fixed-form buttons follow a set order.
' AddButtonItems_MakeFixedForm runs first and returns the extra buttons it adds to the common-form
' menu. SetVisible_CommonForm then applies visibility to those buttons and to the built-in ones.
' SetVisibleFixedFormInBaseInfo hides the matching sheet rows. The read-only properties combine
' patient, admission and setup values into flags and table names.
Imports System.ComponentModel
Imports ComPublic
Imports pelnodexCalculateStructure
Imports pelnodexModels
Imports FarPoint.Win.Spread
Imports DevComponents.AdvTree
Imports pelnodexControls
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModComSpread.modComSpread
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports ComPublic.modPublicFunction
Imports ComPublic.modPublicDoctor



Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain, ComPublic.IPublicMainBy, IByEntry

#Region "변수 선언부"

    Public WithEvents txt_jungsang As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txt_IbYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txt_tdbTime As DevExpress.XtraEditors.TextEdit
    Public WithEvents txt_WardMemo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Public WithEvents txt_FirstCC As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Public WithEvents Txt_Special As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Public WithEvents chkNRImportant As DevComponents.DotNetBar.Controls.CheckBoxX

#End Region

#Region "변수 선언부"

    ''' <summary>
    ''' The settings flyout opens on a left click with its pointer on top; the constructor later
    ''' gives it its content and target button.
    ''' </summary>
    Private WithEvents FlyOut_Setting As New DevComponents.DotNetBar.Controls.Flyout With {
        .DisplayMode = DevComponents.DotNetBar.Controls.eFlyoutDisplayMode.LeftMouseButtonClick,
        .PointerSide = DevComponents.DotNetBar.Controls.ePointerSide.Top,
        .BackColor = Color.LightSteelBlue
    }

    Private _isToosuk As Boolean = False
#End Region

#Region "속성 정의"

    Protected Overrides Function ProcessMnemonic(charCode As Char) As Boolean

        ' Mnemonics fire only when Alt alone is held, because Alt+Shift or Alt+Ctrl is not equal
        ' to Keys.Alt and returns False.
        If System.Windows.Forms.Control.ModifierKeys <> System.Windows.Forms.Keys.Alt Then Return False

        Return MyBase.ProcessMnemonic(charCode)
    End Function
    Private ReadOnly Property WhanWha As Boolean
        Get
            ' When Hanbang is set, the flag is False whatever the other values are.
            If Hanbang Then
                Return False
            End If
            ' Dates are yyyymmdd strings, so ">=" compares them as text in date order. Because And
            ' binds tighter than Or, the It6 part reads as: Setup104 not "Y" with It6 "1", or
            ' Setup104 "Y" with It6 "9". Unlike AndAlso, And evaluates every operand.
            Return [Trim](Patient.Ymd) >= "20150715" And UCase(WSREC.Setup238) = "Y" And [Trim](Patient.Weibgu) = "1" And [Trim](Admission.It5) = "1" And _
                    (UCase(WSREC.Setup104) <> "Y" And [Trim](Admission.It6) = "1" Or UCase(WSREC.Setup104) = "Y" And [Trim](Admission.It6) = "9")


        End Get
    End Property

    Private ReadOnly Property JinryoRequest2020 As Boolean
        Get
            ' WKSREC is indexed by the numeric value of Patient.Saup, so an empty or non-numeric
            ' Saup selects entry 0.
            Return [Trim](Patient.Ymd) >= "20200101" And UCase(WKSREC(Val(Patient.Saup)).kSetup4) = "Y"

        End Get
    End Property

    Private ReadOnly Property Tbl(TableName As String) As String
        Get
            ' For example, Tbl("Order") gives "hOrder" when Hanbang is set and "Order" otherwise.
            Return IIf(Hanbang, "h" & TableName, TableName)
        End Get
    End Property

#End Region

#Region " Windows Form 디자이너에 필요합니다. "

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' This must follow InitializeComponent, which is where txt_WardMemo is created.
        Call pelnodexModCommon.ControlEvent.TextBoxMouseRightClick_BaseEvent(txt_WardMemo)

        Call SpreadSetCursor(Me)

        BaseListDataRead()

        ' Only the first character of GanhoGubun is used. Val of an empty string is 0, which the
        ' nurse forms below receive.
        Dim ConfigGubun As String = Strings.Left(WSREC.GanhoGubun, 1)

        PGNAME = "병동등록"

        Weibgu = "1"

        Schedule = Now()

        stab_Main.SelectedTabIndex = 0
        stab_Ns.SelectedTabIndex = 0

        stab_History.SelectedTab = stabi_History

        ' Layout is suspended while the child forms are created and buttons are toggled, and
        ' resumed at the end of the constructor.
        SuspendLayout()

        frmCalendar = New frmCalendar
        frmJd_ib = New frmJdIb
        frmJd_ib.NewBs = True
        frmChamgo = New frmConsultation
        frmPrescription = New frmPrescriptions
        frmPrescription.NewBs = True
        frmPrescription.sprCb.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always  '/////////////////////////////////////////////////////////// 스프레드시트 Visible = False 환경에서는 실행시 TopMargin 에러 반환
        frmSkcodes = New frmSkCodes
        frmTreatment = New frmTreatment
        frmHistory = New frmHistorys
        frmfood = New frmFoods

        frmDoctorRecord = New frmDoctorRecords With {.Name = "frmDoctorRecord"}
        frmElapsedRecord = New frmDoctorRecords With {.Name = "frmElapsedRecord"}

        frmNurseRecord = New frmNurseRecords(Val(ConfigGubun))
        frmNuresCode = New frmNurseCode(Val(ConfigGubun), False)

        frmCodeSearch_Bunryu = New ComPublic.frmCodeSearch With {.Name = "frmCodeSearch_Bunryu"}

        frmCodeSearch_McCode = New ComPublic.frmCodeSearch With {.Name = "frmCodeSearch_McCode"}

        frmCodeSearch_Skcode = New ComPublic.frmCodeSearch With {.Name = "frmCodeSearch_Skcode"}
        frmYscode = New frmYscodes
        frmJinryoImage = New frmJinryoImage
        frmVital = New frmVital
        frmTPR = New frmTPR
        frmIOSheet = New frmIOSheet
        frmPTresult = New frmPTresult
        frmNsDRG = New frmNsDRG(com_nShift)
        frmNsBatchAdd = New frmNsBatchAdd
        frmInsulinData = New frmInsulinData(False)
        frmDementia = New frmDementia
        frmPsyList = New frmPsyList
        frmTsProgressNote = New frmTsProg With {.Dock = DockStyle.Fill}

        Dim BatchList As List(Of DevComponents.DotNetBar.ButtonItem)
        ' An empty Setup191 also evaluates to 0, so frmHbA1c is created in that case too.
        Select Case Val(WSREC.Setup191)
            Case 0, 2
                frmHbA1c = New frmHbA1c
        End Select

        If WSREC.HanbangYn Then frmHsubOrder = New frmHsubOrder

        tipInfo = New ToolTip With {
         .InitialDelay = 100,
         .AutoPopDelay = 20000,
         .ToolTipTitle = "인적사항 정보"
    }
        History_ListVisible(False)
        nShiftComboset()
        pStateLoad()

        Me.btnMMSE.Text = BaseListR.FixedForm_MMSEName

        FlyOut_Setting.Content = Me.SettingControl1
        FlyOut_Setting.TargetControl = Me.btn_Setting

        ' These three nurse buttons are hidden only when the config character is "1".
        btnNsSave.Visible = ConfigGubun <> "1"
        btnNsDelete.Visible = ConfigGubun <> "1"
        btnCC.Visible = ConfigGubun <> "1"

        btnTop_안과검사.Visible = WSREC.JuyoKwamok = "1" AndAlso BaseListR.검안실.안과검사환자연동
        btnTop_일괄전자서명.Visible = UCase(WSREC.Setup30) = "Y"

        If WSREC.Setup191 = "2" Then
            btnDeDiaper.Visible = True
        End If

        ' BatchList is Nothing when common forms are off, and SetVisible_CommonForm accepts that.
        BatchList = AddButtonItems_MakeFixedForm()
        SetVisible_CommonForm(BatchList)
        SetVisibleFixedFormInBaseInfo()

        ' tabMoving must exist before SettingControl1.SetVariables receives it.
        ' ShowTabMainSubItems is passed as the callback and is also called once directly below to
        ' set the first state.
        tabMoving = New pelnodexModCommon.TabMoving(Me, stab_Main, New Object() {stabi_Main_ALL, stabi_Main_Order}, New pelnodexModCommon.TabMoving.DelegateTabVisibleFunction(AddressOf ShowTabMainSubItems))
        SettingControl1.SetVariables(Me, tabMoving)

        ShowTabMainSubItems()

        ResumeLayout()

    End Sub
    Private Sub SetVisibleFixedFormInBaseInfo()
        ' Each row is found by its string key and hidden when the matching BaseListR flag is
        ' False.
        Dim sheet As SheetView = sprFixedForm.Sheets(0)
        Dim use As BaseListRecord.CfUseForm = BaseListR.공통서식사용여부

        sheet.Cells("낙상").Row.Visible = use.Use낙상위험도평가도구
        sheet.Cells("욕창").Row.Visible = use.Use욕창위험도평가기록지
        sheet.Cells("통증").Row.Visible = use.Use통증평가기록지
        sheet.Cells("MMSE").Row.Visible = use.UseMMSE
        sheet.Cells("GDS").Row.Visible = use.UseGDS
        sheet.Cells("CDR").Row.Visible = use.UseCDR
    End Sub
    Private Function AddButtonItems_MakeFixedForm() As List(Of DevComponents.DotNetBar.ButtonItem)
        ' Returns Nothing rather than an empty list when common forms are off, so callers must
        ' allow for Nothing.
        If WSREC.UseCommonForm = False Then Return Nothing

        Dim bm As New MakeFormButtonManager(Me)
        Dim btns As List(Of DevComponents.DotNetBar.ButtonItem) = bm.GetButtons

        ' The null-conditional guards against GetButtons returning Nothing. Each returned button
        ' becomes a submenu item of btnCommonForm.
        btns?.ForEach(Sub(button As ButtonItem)
                          btnCommonForm.SubItems.Add(button)
                      End Sub)
        Return btns
    End Function
    Private Sub SetVisible_CommonForm(ByVal btnItems As List(Of DevComponents.DotNetBar.ButtonItem))
        btnCommonForm.Visible = WSREC.UseCommonForm
        sprFixedForm.Visible = WSREC.UseCommonForm

        ' When common forms are off, only the menu and the sheet are hidden; the individual
        ' buttons keep their current visibility.
        If WSREC.UseCommonForm = False Then Return

        Dim bf As Dictionary(Of ButtonItem, Boolean)
        Dim use As BaseListRecord.CfUseForm = BaseListR.공통서식사용여부

        bf = New Dictionary(Of ButtonItem, Boolean) From {
            {btnFall, use.Use낙상위험도평가도구},
            {btnFall2, use.Use낙상사고발생보고서},
            {btnAche, use.Use통증평가기록지},
            {btnBed, use.Use욕창위험도평가기록지},
            {btnMMSE, use.UseMMSE},
            {btnGDS, use.UseGDS},
            {btnCDR, use.UseCDR},
            {btnJJD, use.Use중증도판정도구}
        }

        ' If btnItems is Nothing, the comparison yields Nothing, which If treats as False.
        ' Dictionary.Add throws if a generated button is already a key.
        If btnItems?.Count > 0 Then
            btnItems.ForEach(Sub(b) bf.Add(b, True))
        End If

        ' The first visible button met in the loop gets BeginGroup, which places a group separator
        ' before it. Later buttons are left unchanged.
        Dim hasGroup As Boolean = False
        For Each bi As DevComponents.DotNetBar.ButtonItem In bf.Keys
            bi.Visible = bf(bi)

            If hasGroup = False AndAlso bi.Visible Then
                bi.BeginGroup = True

                hasGroup = True
            End If
        Next
    End Sub
#End Region
End Class
