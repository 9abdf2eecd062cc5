Partial Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.RichTextBoxEx1 = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.RichTextBoxEx2 = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.SuperTabControlPanel23 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.chk_NotIbwon = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Pregnant = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_Request = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txt_tdbTime = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.txt_Gigan = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_Yewe = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.AdmissionDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.lblChart = New DevComponents.DotNetBar.LabelX()
        Me.txt_bysil = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_SexAge = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_Chart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.com_ExamIndex = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.com_Chojae = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.com_Jinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txt_Suname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip()
        Me.pnl_Top = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx()
        Me.btn_mCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mBatch = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mBatch_ns = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mBatch_Injuk = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mBatch_Vital = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mBatchs_Order = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mBDays_Besik = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mpDementia = New DevComponents.DotNetBar.ButtonItem()
        Me.btnNsPsy = New DevComponents.DotNetBar.ButtonItem()
        Me.btnTop_일괄전자서명 = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mainFood = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mOrderchange = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mMpLtcDRG = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mainBST = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mainActing = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mainPickup = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mSave = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Barcode = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_HyangPint = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mExit = New DevComponents.DotNetBar.ButtonX()
        Me.btnSetting = New DevComponents.DotNetBar.ButtonItem()
        Me.btnEnd = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDispSave = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDispReset = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_mDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mReSave = New DevComponents.DotNetBar.ButtonX()
        Me.tab_MainInfo = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel27 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btn_Font = New DevComponents.DotNetBar.ButtonItem()
        Me.itemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.com_Font = New DevComponents.DotNetBar.ComboBoxItem()
        Me.com_FontSize = New DevComponents.DotNetBar.ComboBoxItem()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.ComboItem3 = New DevComponents.Editors.ComboItem()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.ComboItem7 = New DevComponents.Editors.ComboItem()
        Me.ComboItem8 = New DevComponents.Editors.ComboItem()
        Me.ComboItem9 = New DevComponents.Editors.ComboItem()
        Me.itemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.btn_FontBold = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_FontItalic = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Underline = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_FontStrike = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_TextColor = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.btn_Font_Undo = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Font_Cut = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Font_Copy = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Font_Paste = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Font_All = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Font_Save = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.txt_WardMemo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.Txt_Special = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.chkPulv = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk감염X = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlPState = New System.Windows.Forms.Panel()
        Me.chk_chkList5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_chkList4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_chkList3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_chkList2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_chkList1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_chkList0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.com_Gyobu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.chkAdd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txt_HD = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.btn_Ilsu = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.InsuranceTypeCombo = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel28 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.lblHptel = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.lbl_LDRGName = New DevComponents.DotNetBar.LabelX()
        Me.LdrgLabel = New DevComponents.DotNetBar.LabelX()
        Me.lbl_Saupmyung = New DevComponents.DotNetBar.LabelX()
        Me.lbl_XrayNo = New DevComponents.DotNetBar.LabelX()
        Me.CertificateNoLabel = New DevComponents.DotNetBar.LabelX()
        Me.EmployerCodeLabel = New DevComponents.DotNetBar.LabelX()
        Me.lbl_Jongbl = New DevComponents.DotNetBar.LabelX()
        Me.lbl_Piboname = New DevComponents.DotNetBar.LabelX()
        Me.lbl_Juso = New DevComponents.DotNetBar.LabelX()
        Me.PhoneLabel = New DevComponents.DotNetBar.LabelX()
        Me.lbl_Jumin = New DevComponents.DotNetBar.LabelX()
        Me.CMSJuminOpen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.주민번호보이기ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX29 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX30 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX31 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem8 = New DevComponents.DotNetBar.SuperTabItem()
        Me.txt_SmartCheck = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txt_Joje = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btn_mState = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem31 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem29 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem27 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem28 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem26 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem23 = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.pnl_sub1 = New DevComponents.DotNetBar.PanelEx()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Viewer = New System.Windows.Forms.Button()
        Me.btn_Gumsa = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Xray = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Pandok = New DevComponents.DotNetBar.ButtonX()
        Me.btn_bloodIn = New DevComponents.DotNetBar.ButtonX()
        Me.btnSelf = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WardRecord = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Field = New DevComponents.DotNetBar.ButtonX()
        Me.pnl_SKcode = New DevComponents.DotNetBar.PanelEx()
        Me.txt_Jungsang = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.pnl_sub2 = New DevComponents.DotNetBar.PanelEx()
        Me.pnlSetting = New System.Windows.Forms.Panel()
        Me.pnlHistorySet = New DevExpress.XtraEditors.PanelControl()
        Me.cmbHistorySet = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btnActingTimeSetting = New System.Windows.Forms.Button()
        Me.chkNotSelf = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chkUseBlink = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnSettingSave = New System.Windows.Forms.Button()
        Me.chkBSname = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sTab_etc = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel15 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_FirstCC = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.SuperTabItem16 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel24 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.OpenDateInput = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.btn_sJindanSave = New DevComponents.DotNetBar.ButtonItem()
        Me.txt_Pod = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.txt_Diagnosis = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txt_Operation = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.TabPl_Food = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem17 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel16 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel17 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.btn_Consultation = New DevComponents.DotNetBar.ButtonItem()
        Me.btnDementia = New DevComponents.DotNetBar.ButtonItem()
        Me.btn환자안전사고보고 = New DevComponents.DotNetBar.ButtonItem()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.txt_jinryoChamgo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.pnl_Calendar = New DevComponents.DotNetBar.PanelEx()
        Me.ComboItem10 = New DevComponents.Editors.ComboItem()
        Me.ComboItem11 = New DevComponents.Editors.ComboItem()
        Me.ComboItem12 = New DevComponents.Editors.ComboItem()
        Me.ComboItem13 = New DevComponents.Editors.ComboItem()
        Me.ComboItem14 = New DevComponents.Editors.ComboItem()
        Me.ComboItem15 = New DevComponents.Editors.ComboItem()
        Me.ComboItem16 = New DevComponents.Editors.ComboItem()
        Me.ComboItem17 = New DevComponents.Editors.ComboItem()
        Me.ComboItem18 = New DevComponents.Editors.ComboItem()
        Me.pnl_Form = New DevComponents.DotNetBar.PanelEx()
        Me.pnl_Main = New DevComponents.DotNetBar.PanelEx()
        Me.sTab_Main = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Pnl_NurseRecord = New DevComponents.DotNetBar.PanelEx()
        Me.sPnl_NurseCode = New DevComponents.DotNetBar.Controls.SlidePanel()
        Me.PanelEx9 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx10 = New DevComponents.DotNetBar.PanelEx()
        Me.sTab_Record = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.SuperTabItem6 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx()
        Me.SuperTabItem7 = New DevComponents.DotNetBar.SuperTabItem()
        Me.stab_Ns = New DevComponents.DotNetBar.SuperTabControl()
        Me.chkNRImportant = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlNurseRecord = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.stabiNs = New DevComponents.DotNetBar.SuperTabItem()
        Me.pnlNsDRG = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem3 = New DevComponents.DotNetBar.SuperTabItem()
        Me.com_nShift = New DevComponents.DotNetBar.ComboBoxItem()
        Me.btnCC = New DevComponents.DotNetBar.ButtonItem()
        Me.sTabi_NurseRecord = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.pnl_Prescription = New DevComponents.DotNetBar.PanelEx()
        Me.sPnl_History = New DevComponents.DotNetBar.Controls.SlidePanel()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.sTab_CodeSearch = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel32 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Tab_CodeSearch0 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel19 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Tab_CodeSearch6 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel18 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Tab_CodeSearch5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel37 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Tab_CodeSearch4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel29 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Tab_CodeSearch2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel30 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Tab_CodeSearch1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel13 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel31 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel33 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel35 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel36 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.AdvTree1 = New DevComponents.AdvTree.AdvTree()
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.sTabi_Prescription = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel8 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_TPRvb = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel7 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_Treatment = New DevComponents.DotNetBar.SuperTabItem()
        Me.Pnl_Doctor_Record = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_Doctor_Record = New DevComponents.DotNetBar.SuperTabItem()
        Me.Pnl_Elapsed_Record = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_Elapsed_Record = New DevComponents.DotNetBar.SuperTabItem()
        Me.pnl_Jinryo_Image = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_Jinryo_Image = New DevComponents.DotNetBar.SuperTabItem()
        Me.pnlPsyList = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.stabi_정신치료내역 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel22 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_PTresult = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel11 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_IOSheet = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sTabi_Vital = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabControlPanel21 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sw_btnslp = New DevComponents.DotNetBar.SwitchButtonItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.sTab_Records = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel12 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel14 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.pnl_jd_ib = New DevComponents.DotNetBar.PanelEx()
        Me.btn_Pnlwidth = New DevComponents.DotNetBar.ButtonX()
        Me.pnl_sub_jb = New DevComponents.DotNetBar.PanelEx()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chk_spglist5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_spglist4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_spglist3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_spglist2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_spglist1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_spglist0 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Timer_Reflesh = New System.Windows.Forms.Timer(Me.components)
        Me.Menu1 = New Menu()
        Me.tClickCaller = New pelnodexControls.TClickCaller(Me.components)
        CType(Me.AdmissionDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Top.SuspendLayout()
        Me.PanelEx6.SuspendLayout()
        CType(Me.tab_MainInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_MainInfo.SuspendLayout()
        Me.SuperTabControlPanel27.SuspendLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPState.SuspendLayout()
        Me.SuperTabControlPanel28.SuspendLayout()
        Me.CMSJuminOpen.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        Me.pnl_sub1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnl_SKcode.SuspendLayout()
        Me.pnl_sub2.SuspendLayout()
        Me.pnlSetting.SuspendLayout()
        CType(Me.pnlHistorySet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHistorySet.SuspendLayout()
        CType(Me.cmbHistorySet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sTab_etc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sTab_etc.SuspendLayout()
        Me.SuperTabControlPanel15.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuperTabControlPanel24.SuspendLayout()
        CType(Me.OpenDateInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx4.SuspendLayout()
        Me.pnl_Form.SuspendLayout()
        Me.pnl_Main.SuspendLayout()
        CType(Me.sTab_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sTab_Main.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.Pnl_NurseRecord.SuspendLayout()
        Me.sPnl_NurseCode.SuspendLayout()
        Me.PanelEx9.SuspendLayout()
        Me.PanelEx10.SuspendLayout()
        CType(Me.sTab_Record, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sTab_Record.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        CType(Me.stab_Ns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stab_Ns.SuspendLayout()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.pnl_Prescription.SuspendLayout()
        Me.sPnl_History.SuspendLayout()
        Me.PanelEx5.SuspendLayout()
        CType(Me.sTab_CodeSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sTab_CodeSearch.SuspendLayout()
        Me.SuperTabControlPanel36.SuspendLayout()
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sTab_Records, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sTab_Records.SuspendLayout()
        Me.pnl_jd_ib.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerColorTint = System.Drawing.Color.DarkSlateGray
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Blue
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(43, 87, 154))
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.FontBold = True
        Me.LabelX10.ForeColor = System.Drawing.Color.White
        Me.LabelX10.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.LabelX10.Location = New System.Drawing.Point(182, 5)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(19, 126)
        Me.LabelX10.Symbol = ChrW(&HF0DA)
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 57
        Me.LabelX10.Text = "병" & vbCrLf & vbCrLf & "동" & vbCrLf & vbCrLf & "메" & vbCrLf & vbCrLf & "모"
        '
        'RichTextBoxEx1
        '
        Me.RichTextBoxEx1.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.RichTextBoxEx1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RichTextBoxEx1.Location = New System.Drawing.Point(25, 5)
        Me.RichTextBoxEx1.Name = "RichTextBoxEx1"
        Me.RichTextBoxEx1.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharset129 \'b1\'bc\'b8\'b2;}}" & vbCrLf & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & vbCrLf & "\pard\f0\fs18\lang1042\par" & vbCrLf & "}" & vbCrLf
        Me.RichTextBoxEx1.Size = New System.Drawing.Size(150, 190)
        Me.RichTextBoxEx1.TabIndex = 58
        '
        'RichTextBoxEx2
        '
        Me.RichTextBoxEx2.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.RichTextBoxEx2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RichTextBoxEx2.Location = New System.Drawing.Point(201, 5)
        Me.RichTextBoxEx2.Name = "RichTextBoxEx2"
        Me.RichTextBoxEx2.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\fcharset129 \'b1\'bc\'b8\'b2;}}" & vbCrLf & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & vbCrLf & "\pard\f0\fs18\lang1042\par" & vbCrLf & "}" & vbCrLf
        Me.RichTextBoxEx2.Size = New System.Drawing.Size(150, 190)
        Me.RichTextBoxEx2.TabIndex = 58
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'SuperTabControlPanel23
        '
        Me.SuperTabControlPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel23.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel23.Name = "SuperTabControlPanel23"
        Me.SuperTabControlPanel23.Size = New System.Drawing.Size(485, 191)
        Me.SuperTabControlPanel23.TabIndex = 0
        '
        'chk_NotIbwon
        '
        Me.chk_NotIbwon.AutoSize = True
        Me.chk_NotIbwon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_NotIbwon.Location = New System.Drawing.Point(324, 60)
        Me.chk_NotIbwon.Name = "chk_NotIbwon"
        Me.chk_NotIbwon.Size = New System.Drawing.Size(113, 18)
        Me.chk_NotIbwon.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_NotIbwon.TabIndex = 74
        Me.chk_NotIbwon.Text = "상급병실미적용"
        '
        'chk_Pregnant
        '
        Me.chk_Pregnant.AutoSize = True
        Me.chk_Pregnant.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Pregnant.Location = New System.Drawing.Point(870, 58)
        Me.chk_Pregnant.Name = "chk_Pregnant"
        Me.chk_Pregnant.Size = New System.Drawing.Size(64, 18)
        Me.chk_Pregnant.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Pregnant.TabIndex = 74
        Me.chk_Pregnant.Text = "임산부"
        '
        'chk_Request
        '
        Me.chk_Request.AutoSize = True
        Me.chk_Request.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Request.Location = New System.Drawing.Point(638, 32)
        Me.chk_Request.Name = "chk_Request"
        Me.chk_Request.Size = New System.Drawing.Size(51, 18)
        Me.chk_Request.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Request.TabIndex = 74
        Me.chk_Request.Text = "의뢰"
        Me.chk_Request.Visible = False
        '
        'txt_tdbTime
        '
        Me.txt_tdbTime.BackgroundStyle.Class = "TextBoxBorder"
        Me.txt_tdbTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_tdbTime.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_tdbTime.Location = New System.Drawing.Point(217, 30)
        Me.txt_tdbTime.Mask = "90:90"
        Me.txt_tdbTime.Name = "txt_tdbTime"
        Me.txt_tdbTime.Size = New System.Drawing.Size(35, 23)
        Me.txt_tdbTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.txt_tdbTime.TabIndex = 73
        Me.txt_tdbTime.Text = ""
        Me.txt_tdbTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Gigan
        '
        Me.txt_Gigan.Border.Class = "TextBoxBorder"
        Me.txt_Gigan.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Gigan.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_Gigan.Location = New System.Drawing.Point(903, 30)
        Me.txt_Gigan.Name = "txt_Gigan"
        Me.txt_Gigan.PreventEnterBeep = True
        Me.txt_Gigan.Size = New System.Drawing.Size(28, 23)
        Me.txt_Gigan.TabIndex = 55
        '
        'txt_Yewe
        '
        Me.txt_Yewe.Border.Class = "TextBoxBorder"
        Me.txt_Yewe.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Yewe.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_Yewe.Location = New System.Drawing.Point(903, 5)
        Me.txt_Yewe.Name = "txt_Yewe"
        Me.txt_Yewe.PreventEnterBeep = True
        Me.txt_Yewe.Size = New System.Drawing.Size(28, 23)
        Me.txt_Yewe.TabIndex = 55
        '
        'LabelX13
        '
        Me.LabelX13.AutoSize = True
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.FontBold = True
        Me.LabelX13.ForeColor = System.Drawing.Color.Black
        Me.LabelX13.Location = New System.Drawing.Point(858, 32)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(54, 18)
        Me.LabelX13.Symbol = ChrW(&HF0DA)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 61
        Me.LabelX13.Text = "기간"
        '
        'AdmissionDatePicker
        '
        Me.AdmissionDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.AdmissionDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdmissionDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.AdmissionDatePicker.ButtonDropDown.Visible = True
        Me.AdmissionDatePicker.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.AdmissionDatePicker.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.AdmissionDatePicker.IsPopupCalendarOpen = False
        Me.AdmissionDatePicker.Location = New System.Drawing.Point(511, 5)
        Me.AdmissionDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdmissionDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.AdmissionDatePicker.MonthCalendar.ClearButtonVisible = True
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.AdmissionDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdmissionDatePicker.MonthCalendar.DisplayMonth = New Date(2017, 7, 1, 0, 0, 0, 0)
        Me.AdmissionDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.AdmissionDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.AdmissionDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.AdmissionDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdmissionDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.AdmissionDatePicker.Name = "dt_ibymd"
        Me.AdmissionDatePicker.Size = New System.Drawing.Size(123, 23)
        Me.AdmissionDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.AdmissionDatePicker.TabIndex = 64
        Me.AdmissionDatePicker.Value = New Date(2018, 5, 29, 15, 38, 24, 0)
        Me.AdmissionDatePicker.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Center
        '
        'LabelX12
        '
        Me.LabelX12.AutoSize = True
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.FontBold = True
        Me.LabelX12.ForeColor = System.Drawing.Color.Black
        Me.LabelX12.Location = New System.Drawing.Point(858, 7)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(54, 18)
        Me.LabelX12.Symbol = ChrW(&HF0DA)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 61
        Me.LabelX12.Text = "예외"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.FontBold = True
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(455, 8)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(56, 18)
        Me.LabelX5.TabIndex = 61
        Me.LabelX5.Text = "입원일자"
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.FontBold = True
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(280, 33)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(31, 18)
        Me.LabelX8.TabIndex = 61
        Me.LabelX8.Text = "병실"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.FontBold = True
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(5, 33)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(56, 18)
        Me.LabelX4.TabIndex = 60
        Me.LabelX4.Text = "입원구분"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.FontBold = True
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(467, 33)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(44, 18)
        Me.LabelX3.TabIndex = 59
        Me.LabelX3.Text = "진료실"
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.FontBold = True
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(255, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(56, 18)
        Me.LabelX2.TabIndex = 58
        Me.LabelX2.Text = "수진자명"
        '
        'lblChart
        '
        Me.lblChart.AutoSize = True
        Me.lblChart.BackColor = System.Drawing.Color.Bisque
        Me.lblChart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChart.FontBold = True
        Me.lblChart.ForeColor = System.Drawing.Color.Black
        Me.lblChart.Location = New System.Drawing.Point(5, 8)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(56, 18)
        Me.lblChart.TabIndex = 57
        Me.lblChart.Text = "차트번호"
        '
        'txt_bysil
        '
        Me.txt_bysil.Border.Class = "TextBoxBorder"
        Me.txt_bysil.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_bysil.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_bysil.Location = New System.Drawing.Point(314, 30)
        Me.txt_bysil.Name = "txt_bysil"
        Me.txt_bysil.PreventEnterBeep = True
        Me.txt_bysil.Size = New System.Drawing.Size(94, 23)
        Me.txt_bysil.TabIndex = 56
        Me.txt_bysil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_SexAge
        '
        Me.txt_SexAge.Border.Class = "TextBoxBorder"
        Me.txt_SexAge.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_SexAge.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_SexAge.Location = New System.Drawing.Point(377, 5)
        Me.txt_SexAge.Name = "txt_SexAge"
        Me.txt_SexAge.PreventEnterBeep = True
        Me.txt_SexAge.Size = New System.Drawing.Size(75, 23)
        Me.txt_SexAge.TabIndex = 55
        Me.txt_SexAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Chart
        '
        Me.txt_Chart.Border.Class = "TextBoxBorder"
        Me.txt_Chart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Chart.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_Chart.Location = New System.Drawing.Point(64, 5)
        Me.txt_Chart.Name = "txt_Chart"
        Me.txt_Chart.PreventEnterBeep = True
        Me.txt_Chart.Size = New System.Drawing.Size(70, 23)
        Me.txt_Chart.TabIndex = 55
        Me.txt_Chart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'com_ExamIndex
        '
        Me.com_ExamIndex.DisplayMember = "Text"
        Me.com_ExamIndex.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_ExamIndex.Font = New System.Drawing.Font("돋움", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.com_ExamIndex.FormattingEnabled = True
        Me.com_ExamIndex.ItemHeight = 17
        Me.com_ExamIndex.Location = New System.Drawing.Point(155, 30)
        Me.com_ExamIndex.Name = "com_ExamIndex"
        Me.com_ExamIndex.Size = New System.Drawing.Size(60, 23)
        Me.com_ExamIndex.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_ExamIndex.TabIndex = 45
        '
        'com_Chojae
        '
        Me.com_Chojae.DisplayMember = "Text"
        Me.com_Chojae.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Chojae.Font = New System.Drawing.Font("돋움", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.com_Chojae.FormattingEnabled = True
        Me.com_Chojae.ItemHeight = 17
        Me.com_Chojae.Location = New System.Drawing.Point(64, 30)
        Me.com_Chojae.Name = "com_Chojae"
        Me.com_Chojae.Size = New System.Drawing.Size(90, 23)
        Me.com_Chojae.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Chojae.TabIndex = 45
        '
        'com_Jinchal
        '
        Me.com_Jinchal.DisplayMember = "text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.Font = New System.Drawing.Font("돋움", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 17
        Me.com_Jinchal.Location = New System.Drawing.Point(511, 30)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(123, 23)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Jinchal.TabIndex = 46
        '
        'txt_Suname
        '
        Me.txt_Suname.Border.Class = "TextBoxBorder"
        Me.txt_Suname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Suname.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_Suname.Location = New System.Drawing.Point(314, 5)
        Me.txt_Suname.Name = "txt_Suname"
        Me.txt_Suname.PreventEnterBeep = True
        Me.txt_Suname.Size = New System.Drawing.Size(62, 23)
        Me.txt_Suname.TabIndex = 44
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultTooltipSettings = New DevComponents.DotNetBar.SuperTooltipInfo("", "", "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.System)
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(150, 200)
        '
        'pnl_Top
        '
        Me.pnl_Top.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_Top.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_Top.Controls.Add(Me.PanelEx6)
        Me.pnl_Top.Controls.Add(Me.tab_MainInfo)
        Me.pnl_Top.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Top.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(1264, 86)
        Me.pnl_Top.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_Top.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_Top.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_Top.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_Top.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_Top.Style.GradientAngle = 90
        Me.pnl_Top.TabIndex = 87
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx6.Controls.Add(Me.btn_mCancel)
        Me.PanelEx6.Controls.Add(Me.btn_mBatch)
        Me.PanelEx6.Controls.Add(Me.btn_mainFood)
        Me.PanelEx6.Controls.Add(Me.btn_mOrderchange)
        Me.PanelEx6.Controls.Add(Me.btn_mMpLtcDRG)
        Me.PanelEx6.Controls.Add(Me.btn_mainBST)
        Me.PanelEx6.Controls.Add(Me.btn_mainActing)
        Me.PanelEx6.Controls.Add(Me.btn_mainPickup)
        Me.PanelEx6.Controls.Add(Me.btn_mSave)
        Me.PanelEx6.Controls.Add(Me.btn_mPrint)
        Me.PanelEx6.Controls.Add(Me.btn_mExit)
        Me.PanelEx6.Controls.Add(Me.btn_mDelete)
        Me.PanelEx6.Controls.Add(Me.btn_mReSave)
        Me.PanelEx6.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx6.Location = New System.Drawing.Point(779, 0)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(485, 86)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 95
        '
        'btn_mCancel
        '
        Me.btn_mCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mCancel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_mCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mCancel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mCancel.Location = New System.Drawing.Point(334, 45)
        Me.btn_mCancel.Name = "btn_mCancel"
        Me.btn_mCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mCancel.Size = New System.Drawing.Size(72, 35)
        Me.btn_mCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mCancel.Symbol = ChrW(&HF01E)
        Me.btn_mCancel.SymbolSize = 15.0!
        Me.btn_mCancel.TabIndex = 74
        Me.btn_mCancel.Text = "취소"
        '
        'btn_mBatch
        '
        Me.btn_mBatch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mBatch.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_mBatch.AutoExpandOnClick = True
        Me.btn_mBatch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mBatch.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mBatch.Location = New System.Drawing.Point(4, 5)
        Me.btn_mBatch.Name = "btn_mBatch"
        Me.btn_mBatch.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mBatch.Size = New System.Drawing.Size(95, 35)
        Me.btn_mBatch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mBatch.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_mBatch_ns, Me.btn_mBatch_Injuk, Me.btn_mBatch_Vital, Me.btn_mBatchs_Order, Me.btn_mBDays_Besik, Me.btn_mpDementia, Me.btnNsPsy, Me.btnTop_일괄전자서명})
        Me.btn_mBatch.Symbol = ChrW(&HF019)
        Me.btn_mBatch.SymbolSize = 15.0!
        Me.btn_mBatch.TabIndex = 90
        Me.btn_mBatch.Text = "일괄처리"
        '
        'btn_mBatch_ns
        '
        Me.btn_mBatch_ns.GlobalItem = False
        Me.btn_mBatch_ns.Name = "btn_mBatch_ns"
        Me.btn_mBatch_ns.Text = "간호기록지"
        '
        'btn_mBatch_Injuk
        '
        Me.btn_mBatch_Injuk.GlobalItem = False
        Me.btn_mBatch_Injuk.Name = "btn_mBatch_Injuk"
        Me.btn_mBatch_Injuk.Text = "투약기록지"
        '
        'btn_mBatch_Vital
        '
        Me.btn_mBatch_Vital.GlobalItem = False
        Me.btn_mBatch_Vital.Name = "btn_mBatch_Vital"
        Me.btn_mBatch_Vital.Text = "Vital Sign"
        '
        'btn_mBatchs_Order
        '
        Me.btn_mBatchs_Order.GlobalItem = False
        Me.btn_mBatchs_Order.Name = "btn_mBatchs_Order"
        Me.btn_mBatchs_Order.Text = "처방일괄입력"
        '
        'btn_mBDays_Besik
        '
        Me.btn_mBDays_Besik.GlobalItem = False
        Me.btn_mBDays_Besik.Name = "btn_mBDays_Besik"
        Me.btn_mBDays_Besik.Text = "배식일괄입력"
        '
        'btn_mpDementia
        '
        Me.btn_mpDementia.GlobalItem = False
        Me.btn_mpDementia.Name = "btn_mpDementia"
        Me.btn_mpDementia.Text = "병동별치매검사등록"
        '
        'btnNsPsy
        '
        Me.btnNsPsy.BeginGroup = True
        Me.btnNsPsy.GlobalItem = False
        Me.btnNsPsy.Name = "btnNsPsy"
        Me.btnNsPsy.Text = "전송간호기록확인"
        Me.btnNsPsy.Visible = False
        '
        'btnTop_일괄전자서명
        '
        Me.btnTop_일괄전자서명.BeginGroup = True
        Me.btnTop_일괄전자서명.GlobalItem = False
        Me.btnTop_일괄전자서명.Name = "btnTop_일괄전자서명"
        Me.btnTop_일괄전자서명.Text = "일괄전자서명"
        '
        'btn_mainFood
        '
        Me.btn_mainFood.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mainFood.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_mainFood.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mainFood.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mainFood.Location = New System.Drawing.Point(182, 45)
        Me.btn_mainFood.Name = "btn_mainFood"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
