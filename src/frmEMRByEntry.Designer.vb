Partial Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMRByEntry))
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.btn_Setting = New DevComponents.DotNetBar.ButtonX()
        Me.btnNhic = New DevComponents.DotNetBar.ButtonItem()
        Me.subNhic = New DevComponents.DotNetBar.ButtonItem()
        Me.btnTop환자안전사고보고 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnTop_안과검사 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCommonForm = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCommonFormMain = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFall = New DevComponents.DotNetBar.ButtonItem()
        Me.btnFall2 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBed = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAche = New DevComponents.DotNetBar.ButtonItem()
        Me.btnMMSE = New DevComponents.DotNetBar.ButtonItem()
        Me.btnGDS = New DevComponents.DotNetBar.ButtonItem()
        Me.btnCDR = New DevComponents.DotNetBar.ButtonItem()
        Me.btnJJD = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Viewer = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Gumsa = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Xray = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Pandok = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_bloodIn = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSelf = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_WardRecord = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Field = New DevComponents.DotNetBar.ButtonItem()
        Me.btnChojinChart = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem8 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBatchNs = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBatchToyak = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBatchVital = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBatchPrescription = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBatchBesik = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBatchDementia = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNsPsy = New DevComponents.DotNetBar.ButtonItem()
        Me.btnTop_일괄전자서명 = New DevComponents.DotNetBar.ButtonItem()
        Me.btnPickUp = New DevComponents.DotNetBar.ButtonItem()
        Me.btnActing = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_LtcDRG = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBST = New DevComponents.DotNetBar.ButtonItem()
        Me.btnBesik = New DevComponents.DotNetBar.ButtonItem()
        Me.btnTop_참고 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mSave = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_reSave = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Barcode = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_HyangPrint = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.bBtn원내약전체출력 = New DevComponents.DotNetBar.ButtonItem()
        Me.bBtn원내역전체출력미리보기 = New DevComponents.DotNetBar.ButtonItem()
        Me.itemContainer = New DevComponents.DotNetBar.ItemContainer()
        Me.bBtn원내약퇴원약출력 = New DevComponents.DotNetBar.ButtonItem()
        Me.bBtn당일퇴원약미리보기 = New DevComponents.DotNetBar.ButtonItem()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.bBtn원내약주사출력 = New DevComponents.DotNetBar.ButtonItem()
        Me.bBtn원내약주사출력미리보기 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mCancel = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.btn_mExit = New DevComponents.DotNetBar.ButtonItem()
        Me.pnl_History = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_History = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlJd_Ib = New System.Windows.Forms.Panel()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.pnlTopRight = New System.Windows.Forms.Panel()
        Me.stab_Etc = New DevComponents.DotNetBar.TabControl()
        Me.pnl_Etc_Memo = New DevComponents.DotNetBar.TabControlPanel()
        Me.pnlWardMemo = New DevExpress.XtraEditors.PanelControl()
        Me.txt_WardMemo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter9 = New System.Windows.Forms.Splitter()
        Me.pnlFirstCC = New DevExpress.XtraEditors.PanelControl()
        Me.txt_FirstCC = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter8 = New System.Windows.Forms.Splitter()
        Me.pnlSpecial = New DevExpress.XtraEditors.PanelControl()
        Me.Txt_Special = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSave_stab_etc_Memo = New DevComponents.DotNetBar.ButtonX()
        Me.cpbtn_Font = New DevComponents.DotNetBar.ColorPickerButton()
        Me.btn_Font_S = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Font_U = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Font_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Font_B = New DevComponents.DotNetBar.ButtonX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbFontStyle = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.iiFontSize = New DevComponents.Editors.IntegerInput()
        Me.stabi_Etc_Memo = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_Etc_HbA1c = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_Etc_HbA1c = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_Etc_Dementia = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_Etc_Dementia = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_Etc_Susul = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_Operation = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_Diagnosis = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSave_stab_Etc_Jindan = New DevComponents.DotNetBar.ButtonX()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dt_Opymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_POD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.stabi_Etc_Susul = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_Etc_Skcode = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_Etc_SkCode = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.pnlFood = New System.Windows.Forms.Panel()
        Me.btnDeDiaper = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlSave = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.pnlTopLeft = New System.Windows.Forms.Panel()
        Me.pnlCalendar = New System.Windows.Forms.Panel()
        Me.txt_jungsang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.com_Gyobu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chk_Pregnant = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txt_Yewe = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_SmartCheck = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_Joje = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_Gigan = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chk_NotIbwon = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.tab_MainInfo = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.txt_tdbTime = New DevExpress.XtraEditors.TextEdit()
        Me.btn장기요양등급 = New DevComponents.DotNetBar.ButtonX()
        Me.btn화재대피유형 = New DevComponents.DotNetBar.ButtonX()
        Me.chkPulv = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk감염X = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sprFixedForm = New FarPoint.Win.Spread.FpSpread()
        Me.sprFixedForm_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.chk_Request = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sprPState = New FarPoint.Win.Spread.FpSpread()
        Me.sprPState_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.com_ExamIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.com_Chojae = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_bySil = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_HD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_IbYmd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_SexAge = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_Suname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.com_Yuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblChart = New System.Windows.Forms.Label()
        Me.txt_Chart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TabItem14 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel()
        Me.txt_LDRGName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_LDRG = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_juso = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_HPTel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_XrayNo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_JungNo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_jongbl = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_Tel = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_SaupMyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Saupkiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_Piboname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_Jumin = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmsJuminOpen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.주민번호보이기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabItem20 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.stab_Main = New DevComponents.DotNetBar.TabControl()
        Me.pnlNs = New DevComponents.DotNetBar.TabControlPanel()
        Me.btnNsNextSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnNsDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnNsSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnCC = New DevComponents.DotNetBar.ButtonX()
        Me.com_nShift = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.stab_Ns = New DevComponents.DotNetBar.TabControl()
        Me.pnlNurseRecord = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabiNs = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.chkNRImportant = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlNsDRG = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem16 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem5 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlPrescription = New DevComponents.DotNetBar.TabControlPanel()
        Me.SettingControl1 = New dradeLor.SettingControl()
        Me.stabi_Main_ALL = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabPl_TProgressNote = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_투석실경과기록 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlInsulin = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem10 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_Main_NsBatch = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_Main_AllNs = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.UserInput1 = New pelnodexControls.userInput()
        Me.stabi_검안결과 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlPsyList = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_정신치료내역 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlJinryoImage = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem6 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlPrescription2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_Main_Order = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlPT = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem9 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlIOSheet = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlNTPR = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem8 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlTreatment = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlVital = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem3 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Splitter7 = New System.Windows.Forms.Splitter()
        Me.sTab_Records = New DevComponents.DotNetBar.TabControl()
        Me.pnlElapsedRecord = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabiElapsedRecord = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlDoctorRecord = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabiDoctorRecord = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.stab_History = New DevComponents.DotNetBar.TabControl()
        Me.pnl_History_Ganho = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_History_Ganho = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlHistorySk = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabiHistorySk = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_History_McCode = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_History_McCode = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_History_Bunryu = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_History_Bunryu = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_History_YsCode = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_History_Yscode = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnl_History_Order = New DevComponents.DotNetBar.TabControlPanel()
        Me.stabi_History_Order = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.pnlBody = New System.Windows.Forms.Panel()
        Me.Menu1 = New dradeLor.Menu()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.tClickCaller = New pelnodexControls.TClickCaller(Me.components)
        Me.ItemPanel1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlTopRight.SuspendLayout()
        CType(Me.stab_Etc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stab_Etc.SuspendLayout()
        Me.pnl_Etc_Memo.SuspendLayout()
        CType(Me.pnlWardMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWardMemo.SuspendLayout()
        CType(Me.pnlFirstCC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFirstCC.SuspendLayout()
        CType(Me.pnlSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSpecial.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.iiFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Etc_Susul.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dt_Opymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFood.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.pnlTopLeft.SuspendLayout()
        Me.pnlCalendar.SuspendLayout()
        CType(Me.tab_MainInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_MainInfo.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.txt_tdbTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFixedForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFixedForm_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPState_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel6.SuspendLayout()
        Me.cmsJuminOpen.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.stab_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stab_Main.SuspendLayout()
        Me.pnlNs.SuspendLayout()
        CType(Me.stab_Ns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stab_Ns.SuspendLayout()
        Me.pnlPrescription.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        CType(Me.sTab_Records, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sTab_Records.SuspendLayout()
        CType(Me.stab_History, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stab_History.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ItemPanel1.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ItemPanel1.BackgroundStyle.BackColorGradientType = DevComponents.DotNetBar.eGradientType.Radial
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.btn_Setting)
        Me.ItemPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Right
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnNhic, Me.btnTop환자안전사고보고, Me.btnTop_안과검사, Me.btnCommonForm, Me.btn_Viewer, Me.btn_Gumsa, Me.btn_Xray, Me.btn_Pandok, Me.btn_bloodIn, Me.btnSelf, Me.btn_WardRecord, Me.btn_Field, Me.btnChojinChart, Me.ButtonItem8, Me.btnPickUp, Me.btnActing, Me.btn_LtcDRG, Me.btnBST, Me.btnBesik, Me.btnTop_참고, Me.btn_mSave, Me.btn_reSave, Me.btn_mPrint, Me.btn_mCancel, Me.ControlContainerItem1, Me.btn_mExit})
        Me.ItemPanel1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.ItemPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1904, 27)
        Me.ItemPanel1.TabIndex = 0
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'btn_Setting
        '
        Me.btn_Setting.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Setting.BackColor = System.Drawing.Color.Transparent
        Me.btn_Setting.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Setting.Location = New System.Drawing.Point(1774, 4)
        Me.btn_Setting.Name = "btn_Setting"
        Me.btn_Setting.Size = New System.Drawing.Size(64, 23)
        Me.btn_Setting.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Setting.Symbol = ChrW(&HF013)
        Me.btn_Setting.SymbolSize = 14.0!
        Me.btn_Setting.TabIndex = 165
        Me.btn_Setting.Text = "설정"
        '
        'btnNhic
        '
        Me.btnNhic.BeginGroup = True
        Me.btnNhic.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnNhic.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnNhic.Name = "btnNhic"
        Me.btnNhic.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.subNhic})
        Me.btnNhic.Symbol = ChrW(&HF007)
        Me.btnNhic.SymbolSize = 14.0!
        Me.btnNhic.Text = "공단연계"
        Me.btnNhic.Visible = False
        '
        'subNhic
        '
        Me.subNhic.Name = "subNhic"
        Me.subNhic.Text = "건강보험공단_입퇴원환자종합조회"
        '
        'btnTop환자안전사고보고
        '
        Me.btnTop환자안전사고보고.Name = "btnTop환자안전사고보고"
        Me.btnTop환자안전사고보고.Text = "환자안전 사고보고"
        '
        'btnTop_안과검사
        '
        Me.btnTop_안과검사.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnTop_안과검사.ForeColor = System.Drawing.Color.Black
        Me.btnTop_안과검사.Name = "btnTop_안과검사"
        Me.btnTop_안과검사.Text = "안과검사"
        '
        'btnCommonForm
        '
        Me.btnCommonForm.AutoExpandOnClick = True
        Me.btnCommonForm.BeginGroup = True
        Me.btnCommonForm.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnCommonForm.Name = "btnCommonForm"
        Me.btnCommonForm.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnCommonFormMain, Me.btnFall, Me.btnFall2, Me.btnBed, Me.btnAche, Me.btnMMSE, Me.btnGDS, Me.btnCDR, Me.btnJJD})
        Me.btnCommonForm.Text = "공통서식"
        '
        'btnCommonFormMain
        '
        Me.btnCommonFormMain.Name = "btnCommonFormMain"
        Me.btnCommonFormMain.Text = "서식메인"
        '
        'btnFall
        '
        Me.btnFall.BeginGroup = True
        Me.btnFall.Name = "btnFall"
        Me.btnFall.Text = "낙상"
        '
        'btnFall2
        '
        Me.btnFall2.Name = "btnFall2"
        Me.btnFall2.Text = "낙상사고"
        '
        'btnBed
        '
        Me.btnBed.Name = "btnBed"
        Me.btnBed.Text = "욕창"
        '
        'btnAche
        '
        Me.btnAche.Name = "btnAche"
        Me.btnAche.Text = "통증"
        '
        'btnMMSE
        '
        Me.btnMMSE.Name = "btnMMSE"
        Me.btnMMSE.Text = "MMSE-K"
        '
        'btnGDS
        '
        Me.btnGDS.Name = "btnGDS"
        Me.btnGDS.Text = "GDS"
        '
        'btnCDR
        '
        Me.btnCDR.Name = "btnCDR"
        Me.btnCDR.Text = "CDR"
        '
        'btnJJD
        '
        Me.btnJJD.Name = "btnJJD"
        Me.btnJJD.Text = "폐렴중증도"
        '
        'btn_Viewer
        '
        Me.btn_Viewer.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Viewer.Name = "btn_Viewer"
        Me.btn_Viewer.Text = "EMR뷰어"
        '
        'btn_Gumsa
        '
        Me.btn_Gumsa.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Gumsa.Name = "btn_Gumsa"
        Me.btn_Gumsa.Text = "검사"
        '
        'btn_Xray
        '
        Me.btn_Xray.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Xray.Name = "btn_Xray"
        Me.btn_Xray.Text = "방사"
        '
        'btn_Pandok
        '
        Me.btn_Pandok.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Pandok.Name = "btn_Pandok"
        Me.btn_Pandok.Text = "판독"
        '
        'btn_bloodIn
        '
        Me.btn_bloodIn.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_bloodIn.Name = "btn_bloodIn"
        Me.btn_bloodIn.Text = "수혈"
        '
        'btnSelf
        '
        Me.btnSelf.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSelf.Name = "btnSelf"
        Me.btnSelf.Text = "지참약"
        '
        'btn_WardRecord
        '
        Me.btn_WardRecord.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_WardRecord.Name = "btn_WardRecord"
        Me.btn_WardRecord.Text = "기록지"
        '
        'btn_Field
        '
        Me.btn_Field.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Field.Name = "btn_Field"
        Me.btn_Field.Text = "서식관리"
        '
        'btnChojinChart
        '
        Me.btnChojinChart.Name = "btnChojinChart"
        Me.btnChojinChart.Text = "초진차트"
        '
        'ButtonItem8
        '
        Me.ButtonItem8.AutoExpandOnClick = True
        Me.ButtonItem8.BeginGroup = True
        Me.ButtonItem8.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem8.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonItem8.Name = "ButtonItem8"
        Me.ButtonItem8.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnBatchNs, Me.btnBatchToyak, Me.btnBatchVital, Me.btnBatchPrescription, Me.btnBatchBesik, Me.btnBatchDementia, Me.btnNsPsy, Me.btnTop_일괄전자서명})
        Me.ButtonItem8.Symbol = ChrW(&HF019)
        Me.ButtonItem8.SymbolSize = 14.0!
        Me.ButtonItem8.Text = "일괄처리"
        '
        'btnBatchNs
        '
        Me.btnBatchNs.Name = "btnBatchNs"
        Me.btnBatchNs.Text = "간호기록지"
        '
        'btnBatchToyak
        '
        Me.btnBatchToyak.Name = "btnBatchToyak"
        Me.btnBatchToyak.Text = "투약기록지"
        '
        'btnBatchVital
        '
        Me.btnBatchVital.Name = "btnBatchVital"
        Me.btnBatchVital.Text = "Vital Sign"
        '
        'btnBatchPrescription
        '
        Me.btnBatchPrescription.Name = "btnBatchPrescription"
        Me.btnBatchPrescription.Text = "처방일괄입력"
        '
        'btnBatchBesik
        '
        Me.btnBatchBesik.Name = "btnBatchBesik"
        Me.btnBatchBesik.Text = "배식일괄입력"
        '
        'btnBatchDementia
        '
        Me.btnBatchDementia.Name = "btnBatchDementia"
        Me.btnBatchDementia.Text = "병동별치매검사등록"
        '
        'btnNsPsy
        '
        Me.btnNsPsy.BeginGroup = True
        Me.btnNsPsy.Name = "btnNsPsy"
        Me.btnNsPsy.Text = "전송간호기록확인"
        '
        'btnTop_일괄전자서명
        '
        Me.btnTop_일괄전자서명.BeginGroup = True
        Me.btnTop_일괄전자서명.Name = "btnTop_일괄전자서명"
        Me.btnTop_일괄전자서명.Text = "일괄전자서명"
        '
        'btnPickUp
        '
        Me.btnPickUp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnPickUp.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnPickUp.Name = "btnPickUp"
        Me.btnPickUp.Symbol = ChrW(&HF0FA)
        Me.btnPickUp.SymbolSize = 14.0!
        Me.btnPickUp.Text = "PickUp"
        '
        'btnActing
        '
        Me.btnActing.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnActing.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnActing.Name = "btnActing"
        Me.btnActing.Symbol = ChrW(&HF0F9)
        Me.btnActing.SymbolSize = 14.0!
        Me.btnActing.Text = "Acting"
        '
        'btn_LtcDRG
        '
        Me.btn_LtcDRG.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_LtcDRG.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_LtcDRG.Name = "btn_LtcDRG"
        Me.btn_LtcDRG.Symbol = ChrW(&HF109)
        Me.btn_LtcDRG.SymbolSize = 14.0!
        Me.btn_LtcDRG.Text = "장기요양점검표"
        '
        'btnBST
        '
        Me.btnBST.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnBST.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnBST.Name = "btnBST"
        Me.btnBST.Symbol = ChrW(&HF0F1)
        Me.btnBST.SymbolSize = 14.0!
        Me.btnBST.Text = "BST"
        '
        'btnBesik
        '
        Me.btnBesik.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnBesik.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnBesik.Name = "btnBesik"
        Me.btnBesik.Symbol = ChrW(&HF0F5)
        Me.btnBesik.SymbolSize = 14.0!
        Me.btnBesik.Text = "식이"
        '
        'btnTop_참고
        '
        Me.btnTop_참고.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btnTop_참고.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnTop_참고.Name = "btnTop_참고"
        Me.btnTop_참고.Symbol = ChrW(&HF044)
        Me.btnTop_참고.SymbolSize = 14.0!
        Me.btnTop_참고.Text = "참고"
        '
        'btn_mSave
        '
        Me.btn_mSave.BeginGroup = True
        Me.btn_mSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_mSave.Name = "btn_mSave"
        Me.btn_mSave.Symbol = ChrW(&HF0C7)
        Me.btn_mSave.SymbolSize = 14.0!
        Me.btn_mSave.Text = "저장(&S)"
        '
        'btn_reSave
        '
        Me.btn_reSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_reSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_reSave.Name = "btn_reSave"
        Me.btn_reSave.Symbol = ChrW(&HF0C7)
        Me.btn_reSave.SymbolSize = 14.0!
        Me.btn_reSave.Text = "재저장"
        '
        'btn_mPrint
        '
        Me.btn_mPrint.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_mPrint.Name = "btn_mPrint"
        Me.btn_mPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Barcode, Me.btn_HyangPrint, Me.ItemContainer1, Me.itemContainer, Me.ItemContainer2})
        Me.btn_mPrint.Symbol = ChrW(&HF02F)
        Me.btn_mPrint.SymbolSize = 14.0!
        Me.btn_mPrint.Text = "출력"
        '
        'btn_Barcode
        '
        Me.btn_Barcode.Name = "btn_Barcode"
        Me.btn_Barcode.Text = "처방바코드 출력"
        '
        'btn_HyangPrint
        '
        Me.btn_HyangPrint.Name = "btn_HyangPrint"
        Me.btn_HyangPrint.Text = "마약/향정 출력"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBtn원내약전체출력, Me.bBtn원내역전체출력미리보기})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'bBtn원내약전체출력
        '
        Me.bBtn원내약전체출력.BeginGroup = True
        Me.bBtn원내약전체출력.FixedSize = New System.Drawing.Size(160, 20)
        Me.bBtn원내약전체출력.Name = "bBtn원내약전체출력"
        Me.bBtn원내약전체출력.Text = "당일 원내 약 출력"
        '
        'bBtn원내역전체출력미리보기
        '
        Me.bBtn원내역전체출력미리보기.ForeColor = System.Drawing.Color.DodgerBlue
        Me.bBtn원내역전체출력미리보기.Name = "bBtn원내역전체출력미리보기"
        Me.bBtn원내역전체출력미리보기.Text = "미리보기"
        '
        'itemContainer
        '
        Me.itemContainer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.itemContainer.Name = "itemContainer"
        Me.itemContainer.ResizeItemsToFit = False
        Me.itemContainer.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBtn원내약퇴원약출력, Me.bBtn당일퇴원약미리보기})
        Me.itemContainer.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'bBtn원내약퇴원약출력
        '
        Me.bBtn원내약퇴원약출력.FixedSize = New System.Drawing.Size(160, 20)
        Me.bBtn원내약퇴원약출력.Name = "bBtn원내약퇴원약출력"
        Me.bBtn원내약퇴원약출력.Text = "당일 원내 퇴원약 출력"
        '
        'bBtn당일퇴원약미리보기
        '
        Me.bBtn당일퇴원약미리보기.ForeColor = System.Drawing.Color.DodgerBlue
        Me.bBtn당일퇴원약미리보기.Name = "bBtn당일퇴원약미리보기"
        Me.bBtn당일퇴원약미리보기.Text = "미리보기"
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.bBtn원내약주사출력, Me.bBtn원내약주사출력미리보기})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'bBtn원내약주사출력
        '
        Me.bBtn원내약주사출력.BeginGroup = True
        Me.bBtn원내약주사출력.FixedSize = New System.Drawing.Size(160, 20)
        Me.bBtn원내약주사출력.Name = "bBtn원내약주사출력"
        Me.bBtn원내약주사출력.Text = "당일 원내 약+주사 출력"
        '
        'bBtn원내약주사출력미리보기
        '
        Me.bBtn원내약주사출력미리보기.ForeColor = System.Drawing.Color.DodgerBlue
        Me.bBtn원내약주사출력미리보기.Name = "bBtn원내약주사출력미리보기"
        Me.bBtn원내약주사출력미리보기.Text = "미리보기"
        '
        'btn_mCancel
        '
        Me.btn_mCancel.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_mCancel.Name = "btn_mCancel"
        Me.btn_mCancel.Symbol = ChrW(&HF01E)
        Me.btn_mCancel.SymbolSize = 14.0!
        Me.btn_mCancel.Text = "취소"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.btn_Setting
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'btn_mExit
        '
        Me.btn_mExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_mExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_mExit.Name = "btn_mExit"
        Me.btn_mExit.Symbol = ChrW(&HF011)
        Me.btn_mExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_mExit.SymbolSize = 14.0!
        Me.btn_mExit.Text = "종료"
        '
        'pnl_History
        '
        Me.pnl_History.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_History.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_History.Location = New System.Drawing.Point(0, 25)
        Me.pnl_History.Name = "pnl_History"
        Me.pnl_History.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_History.Size = New System.Drawing.Size(368, 589)
        '
        '
        '
        Me.pnl_History.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_History.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_History.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_History.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_History.Style.GradientAngle = 90
        Me.pnl_History.TabIndex = 5
        Me.pnl_History.TabItem = Me.stabi_History
        '
        'stabi_History
        '
        Me.stabi_History.AttachedControl = Me.pnl_History
        Me.stabi_History.Name = "stabi_History"
        Me.stabi_History.Text = "과거력"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.pnlJd_Ib)
        Me.pnlTop.Controls.Add(Me.Splitter5)
        Me.pnlTop.Controls.Add(Me.pnlTopRight)
        Me.pnlTop.Controls.Add(Me.Splitter3)
        Me.pnlTop.Controls.Add(Me.pnlTopLeft)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1873, 368)
        Me.pnlTop.TabIndex = 0
        '
        'pnlJd_Ib
        '
        Me.pnlJd_Ib.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlJd_Ib.Location = New System.Drawing.Point(371, 0)
        Me.pnlJd_Ib.Name = "pnlJd_Ib"
        Me.pnlJd_Ib.Size = New System.Drawing.Size(1086, 368)
        Me.pnlJd_Ib.TabIndex = 13
        '
        'Splitter5
        '
        Me.Splitter5.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter5.Location = New System.Drawing.Point(1457, 0)
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.Size = New System.Drawing.Size(2, 368)
        Me.Splitter5.TabIndex = 3
        Me.Splitter5.TabStop = False
        '
        'pnlTopRight
        '
        Me.pnlTopRight.Controls.Add(Me.stab_Etc)
        Me.pnlTopRight.Controls.Add(Me.Splitter4)
        Me.pnlTopRight.Controls.Add(Me.pnlFood)
        Me.pnlTopRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTopRight.Location = New System.Drawing.Point(1459, 0)
        Me.pnlTopRight.Name = "pnlTopRight"
        Me.pnlTopRight.Size = New System.Drawing.Size(414, 368)
        Me.pnlTopRight.TabIndex = 2
        '
        'stab_Etc
        '
        Me.stab_Etc.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.stab_Etc.CanReorderTabs = False
        Me.stab_Etc.Controls.Add(Me.pnl_Etc_Memo)
        Me.stab_Etc.Controls.Add(Me.pnl_Etc_HbA1c)
        Me.stab_Etc.Controls.Add(Me.pnl_Etc_Dementia)
        Me.stab_Etc.Controls.Add(Me.pnl_Etc_Susul)
        Me.stab_Etc.Controls.Add(Me.pnl_Etc_Skcode)
        Me.stab_Etc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.stab_Etc.Location = New System.Drawing.Point(0, 0)
        Me.stab_Etc.Name = "stab_Etc"
        Me.stab_Etc.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stab_Etc.SelectedTabIndex = 5
        Me.stab_Etc.Size = New System.Drawing.Size(414, 239)
        Me.stab_Etc.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Dock
        Me.stab_Etc.TabIndex = 14
        Me.stab_Etc.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.stab_Etc.Tabs.Add(Me.stabi_Etc_Memo)
        Me.stab_Etc.Tabs.Add(Me.stabi_Etc_SkCode)
        Me.stab_Etc.Tabs.Add(Me.stabi_Etc_Susul)
        Me.stab_Etc.Tabs.Add(Me.stabi_Etc_Dementia)
        Me.stab_Etc.Tabs.Add(Me.stabi_Etc_HbA1c)
        '
        'pnl_Etc_Memo
        '
        Me.pnl_Etc_Memo.Controls.Add(Me.pnlWardMemo)
        Me.pnl_Etc_Memo.Controls.Add(Me.Splitter9)
        Me.pnl_Etc_Memo.Controls.Add(Me.pnlFirstCC)
        Me.pnl_Etc_Memo.Controls.Add(Me.Splitter8)
        Me.pnl_Etc_Memo.Controls.Add(Me.pnlSpecial)
        Me.pnl_Etc_Memo.Controls.Add(Me.Panel2)
        Me.pnl_Etc_Memo.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Etc_Memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Etc_Memo.Location = New System.Drawing.Point(0, 25)
        Me.pnl_Etc_Memo.Name = "pnl_Etc_Memo"
        Me.pnl_Etc_Memo.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_Etc_Memo.Size = New System.Drawing.Size(414, 214)
        '
        '
        '
        Me.pnl_Etc_Memo.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_Etc_Memo.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Etc_Memo.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_Etc_Memo.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_Etc_Memo.Style.GradientAngle = 90
        Me.pnl_Etc_Memo.TabIndex = 1
        Me.pnl_Etc_Memo.TabItem = Me.stabi_Etc_Memo
        '
        'pnlWardMemo
        '
        Me.pnlWardMemo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlWardMemo.Controls.Add(Me.txt_WardMemo)
        Me.pnlWardMemo.Controls.Add(Me.LabelX3)
        Me.pnlWardMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWardMemo.Location = New System.Drawing.Point(277, 28)
        Me.pnlWardMemo.Name = "pnlWardMemo"
        Me.pnlWardMemo.Size = New System.Drawing.Size(136, 185)
        Me.pnlWardMemo.TabIndex = 19
        '
        'txt_WardMemo
        '
        Me.txt_WardMemo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txt_WardMemo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_WardMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_WardMemo.Location = New System.Drawing.Point(0, 19)
        Me.txt_WardMemo.Name = "txt_WardMemo"
        Me.txt_WardMemo.Rtf = resources.GetString("txt_WardMemo.Rtf")
        Me.txt_WardMemo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txt_WardMemo.Size = New System.Drawing.Size(136, 166)
        Me.txt_WardMemo.TabIndex = 102
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX3.Location = New System.Drawing.Point(0, 0)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(136, 19)
        Me.LabelX3.Symbol = ChrW(&HF006)
        Me.LabelX3.SymbolSize = 13.0!
        Me.LabelX3.TabIndex = 2
        Me.LabelX3.Text = "병동메모"
        '
        'Splitter9
        '
        Me.Splitter9.Location = New System.Drawing.Point(275, 28)
        Me.Splitter9.Name = "Splitter9"
        Me.Splitter9.Size = New System.Drawing.Size(2, 185)
        Me.Splitter9.TabIndex = 18
        Me.Splitter9.TabStop = False
        '
        'pnlFirstCC
        '
        Me.pnlFirstCC.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlFirstCC.Controls.Add(Me.txt_FirstCC)
        Me.pnlFirstCC.Controls.Add(Me.LabelX2)
        Me.pnlFirstCC.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlFirstCC.Location = New System.Drawing.Point(139, 28)
        Me.pnlFirstCC.Name = "pnlFirstCC"
        Me.pnlFirstCC.Size = New System.Drawing.Size(136, 185)
        Me.pnlFirstCC.TabIndex = 17
        '
        'txt_FirstCC
        '
        Me.txt_FirstCC.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txt_FirstCC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_FirstCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_FirstCC.Location = New System.Drawing.Point(0, 19)
        Me.txt_FirstCC.Name = "txt_FirstCC"
        Me.txt_FirstCC.ReadOnly = True
        Me.txt_FirstCC.Rtf = resources.GetString("txt_FirstCC.Rtf")
        Me.txt_FirstCC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txt_FirstCC.Size = New System.Drawing.Size(136, 166)
        Me.txt_FirstCC.TabIndex = 101
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX2.Location = New System.Drawing.Point(0, 0)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(136, 19)
        Me.LabelX2.Symbol = ChrW(&HF006)
        Me.LabelX2.SymbolSize = 13.0!
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "주요증상"
        '
        'Splitter8
        '
        Me.Splitter8.Location = New System.Drawing.Point(137, 28)
        Me.Splitter8.Name = "Splitter8"
        Me.Splitter8.Size = New System.Drawing.Size(2, 185)
        Me.Splitter8.TabIndex = 16
        Me.Splitter8.TabStop = False
        '
        'pnlSpecial
        '
        Me.pnlSpecial.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlSpecial.Controls.Add(Me.Txt_Special)
        Me.pnlSpecial.Controls.Add(Me.LabelX1)
        Me.pnlSpecial.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSpecial.Location = New System.Drawing.Point(1, 28)
        Me.pnlSpecial.Name = "pnlSpecial"
        Me.pnlSpecial.Size = New System.Drawing.Size(136, 185)
        Me.pnlSpecial.TabIndex = 15
        '
        'Txt_Special
        '
        Me.Txt_Special.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.Txt_Special.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Txt_Special.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt_Special.Location = New System.Drawing.Point(0, 19)
        Me.Txt_Special.Name = "Txt_Special"
        Me.Txt_Special.ReadOnly = True
        Me.Txt_Special.Rtf = resources.GetString("Txt_Special.Rtf")
        Me.Txt_Special.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.Txt_Special.Size = New System.Drawing.Size(136, 166)
        Me.Txt_Special.TabIndex = 100
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(136, 19)
        Me.LabelX1.Symbol = ChrW(&HF006)
        Me.LabelX1.SymbolSize = 13.0!
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "특이사항"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnSave_stab_etc_Memo)
        Me.Panel2.Controls.Add(Me.cpbtn_Font)
        Me.Panel2.Controls.Add(Me.btn_Font_S)
        Me.Panel2.Controls.Add(Me.btn_Font_U)
        Me.Panel2.Controls.Add(Me.btn_Font_I)
        Me.Panel2.Controls.Add(Me.btn_Font_B)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(412, 27)
        Me.Panel2.TabIndex = 14
        '
        'btnSave_stab_etc_Memo
        '
        Me.btnSave_stab_etc_Memo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave_stab_etc_Memo.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnSave_stab_etc_Memo.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSave_stab_etc_Memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave_stab_etc_Memo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSave_stab_etc_Memo.Location = New System.Drawing.Point(335, 0)
        Me.btnSave_stab_etc_Memo.Name = "btnSave_stab_etc_Memo"
        Me.btnSave_stab_etc_Memo.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSave_stab_etc_Memo.Size = New System.Drawing.Size(75, 25)
        Me.btnSave_stab_etc_Memo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave_stab_etc_Memo.TabIndex = 62
        Me.btnSave_stab_etc_Memo.Text = "저장"
        Me.btnSave_stab_etc_Memo.TextColor = System.Drawing.Color.White
        '
        'cpbtn_Font
        '
        Me.cpbtn_Font.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cpbtn_Font.AutoExpandOnClick = True
        Me.cpbtn_Font.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.cpbtn_Font.Dock = System.Windows.Forms.DockStyle.Left
        Me.cpbtn_Font.Image = CType(resources.GetObject("cpbtn_Font.Image"), System.Drawing.Image)
        Me.cpbtn_Font.Location = New System.Drawing.Point(295, 0)
        Me.cpbtn_Font.Name = "cpbtn_Font"
        Me.cpbtn_Font.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.cpbtn_Font.Size = New System.Drawing.Size(40, 25)
        Me.cpbtn_Font.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cpbtn_Font.Symbol = ChrW(&HF1FC)
        Me.cpbtn_Font.SymbolSize = 12.0!
        Me.cpbtn_Font.TabIndex = 16
        '
        'btn_Font_S
        '
        Me.btn_Font_S.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_S.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Font_S.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_S.Location = New System.Drawing.Point(270, 0)
        Me.btn_Font_S.Name = "btn_Font_S"
        Me.btn_Font_S.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_S.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Font_S.Symbol = ChrW(&HF0CC)
        Me.btn_Font_S.SymbolSize = 12.0!
        Me.btn_Font_S.TabIndex = 15
        '
        'btn_Font_U
        '
        Me.btn_Font_U.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_U.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Font_U.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_U.Location = New System.Drawing.Point(245, 0)
        Me.btn_Font_U.Name = "btn_Font_U"
        Me.btn_Font_U.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_U.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
