Partial Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    '''<summary>
    '''디자이너 지원에 필요한 메서드입니다. 
    '''이 메서드의 내용을 코드 편집기로 수정하지 마십시오.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmByEntry))
        Me.btn_mainFood.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mainFood.Size = New System.Drawing.Size(76, 35)
        Me.btn_mainFood.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mainFood.Symbol = ChrW(61685)
        Me.btn_mainFood.SymbolSize = 15.0!
        Me.btn_mainFood.TabIndex = 74
        Me.btn_mainFood.Text = "식이"
        Me.btn_mOrderchange.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mOrderchange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mOrderchange.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mOrderchange.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mOrderchange.Location = New System.Drawing.Point(495, 42)
        Me.btn_mOrderchange.Name = "btn_mOrderchange"
        Me.btn_mOrderchange.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mOrderchange.Size = New System.Drawing.Size(27, 35)
        Me.btn_mOrderchange.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mOrderchange.Symbol = ChrW(61454)
        Me.btn_mOrderchange.SymbolSize = 15.0!
        Me.btn_mOrderchange.TabIndex = 72
        Me.btn_mOrderchange.Text = "처방변경내용"
        Me.btn_mOrderchange.Visible = False
        Me.btn_mMpLtcDRG.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mMpLtcDRG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mMpLtcDRG.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mMpLtcDRG.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mMpLtcDRG.Location = New System.Drawing.Point(4, 44)
        Me.btn_mMpLtcDRG.Name = "btn_mMpLtcDRG"
        Me.btn_mMpLtcDRG.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mMpLtcDRG.Size = New System.Drawing.Size(95, 35)
        Me.btn_mMpLtcDRG.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mMpLtcDRG.Symbol = ChrW(61705)
        Me.btn_mMpLtcDRG.SymbolSize = 15.0!
        Me.btn_mMpLtcDRG.TabIndex = 74
        Me.btn_mMpLtcDRG.Text = "장기요양" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "점검표"
        Me.btn_mainBST.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mainBST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mainBST.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mainBST.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mainBST.Location = New System.Drawing.Point(102, 44)
        Me.btn_mainBST.Name = "btn_mainBST"
        Me.btn_mainBST.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mainBST.Size = New System.Drawing.Size(78, 35)
        Me.btn_mainBST.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mainBST.Symbol = ChrW(61681)
        Me.btn_mainBST.SymbolSize = 15.0!
        Me.btn_mainBST.TabIndex = 74
        Me.btn_mainBST.Text = "BST"
        Me.btn_mainActing.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mainActing.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mainActing.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mainActing.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mainActing.Location = New System.Drawing.Point(182, 5)
        Me.btn_mainActing.Name = "btn_mainActing"
        Me.btn_mainActing.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mainActing.Size = New System.Drawing.Size(76, 35)
        Me.btn_mainActing.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mainActing.Symbol = ChrW(61689)
        Me.btn_mainActing.SymbolSize = 15.0!
        Me.btn_mainActing.TabIndex = 74
        Me.btn_mainActing.Text = "Acting"
        Me.btn_mainPickup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mainPickup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mainPickup.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mainPickup.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mainPickup.Location = New System.Drawing.Point(102, 5)
        Me.btn_mainPickup.Name = "btn_mainPickup"
        Me.btn_mainPickup.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mainPickup.Size = New System.Drawing.Size(78, 35)
        Me.btn_mainPickup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mainPickup.Symbol = ChrW(61690)
        Me.btn_mainPickup.SymbolSize = 15.0!
        Me.btn_mainPickup.TabIndex = 74
        Me.btn_mainPickup.Text = "PickUp"
        Me.btn_mSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mSave.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mSave.Location = New System.Drawing.Point(261, 5)
        Me.btn_mSave.Name = "btn_mSave"
        Me.btn_mSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mSave.Size = New System.Drawing.Size(72, 35)
        Me.btn_mSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mSave.Symbol = ChrW(61639)
        Me.btn_mSave.SymbolSize = 15.0!
        Me.btn_mSave.TabIndex = 74
        Me.btn_mSave.Text = "저장(&S)"
        Me.btn_mPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mPrint.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mPrint.Location = New System.Drawing.Point(261, 45)
        Me.btn_mPrint.Name = "btn_mPrint"
        Me.btn_mPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mPrint.Size = New System.Drawing.Size(72, 35)
        Me.btn_mPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mPrint.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Barcode, Me.btn_HyangPint})
        Me.btn_mPrint.Symbol = ChrW(61487)
        Me.btn_mPrint.SymbolSize = 15.0!
        Me.btn_mPrint.TabIndex = 73
        Me.btn_mPrint.Text = "출력"
        '
        'btn_Barcode
        '
        Me.btn_Barcode.GlobalItem = False
        Me.btn_Barcode.Name = "btn_Barcode"
        Me.btn_Barcode.Text = "처방바코드출력"
        '
        'btn_HyangPint
        '
        Me.btn_HyangPint.GlobalItem = False
        Me.btn_HyangPint.Name = "btn_HyangPint"
        Me.btn_HyangPint.Text = "마약/향정출력"
        '
        'btn_mExit
        '
        Me.btn_mExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mExit.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mExit.Location = New System.Drawing.Point(407, 45)
        Me.btn_mExit.Name = "btn_mExit"
        Me.btn_mExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mExit.Size = New System.Drawing.Size(72, 35)
        Me.btn_mExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mExit.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnSetting, Me.btnEnd, Me.btnDispSave, Me.btnDispReset})
        Me.btn_mExit.Symbol = ChrW(61457)
        Me.btn_mExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_mExit.SymbolSize = 15.0!
        Me.btn_mExit.TabIndex = 75
        Me.btn_mExit.Text = "종료"
        '
        'btnSetting
        '
        Me.btnSetting.GlobalItem = False
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Text = "화면 설정"
        '
        'btnEnd
        '
        Me.btnEnd.GlobalItem = False
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Text = "종료"
        '
        'btnDispSave
        '
        Me.btnDispSave.BeginGroup = True
        Me.btnDispSave.GlobalItem = False
        Me.btnDispSave.Name = "btnDispSave"
        Me.btnDispSave.Text = "화면저장"
        '
        'btnDispReset
        '
        Me.btnDispReset.GlobalItem = False
        Me.btnDispReset.Name = "btnDispReset"
        Me.btnDispReset.Text = "화면초기화"
        '
        'btn_mDelete
        '
        Me.btn_mDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mDelete.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mDelete.Location = New System.Drawing.Point(407, 5)
        Me.btn_mDelete.Name = "btn_mDelete"
        Me.btn_mDelete.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mDelete.Size = New System.Drawing.Size(72, 35)
        Me.btn_mDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mDelete.Symbol = ChrW(61460)
        Me.btn_mDelete.SymbolSize = 15.0!
        Me.btn_mDelete.TabIndex = 74
        Me.btn_mDelete.Text = "삭제"
        '
        'btn_mReSave
        '
        Me.btn_mReSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mReSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mReSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_mReSave.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_mReSave.Location = New System.Drawing.Point(334, 5)
        Me.btn_mReSave.Name = "btn_mReSave"
        Me.btn_mReSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mReSave.Size = New System.Drawing.Size(72, 35)
        Me.btn_mReSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_mReSave.Symbol = ChrW(61639)
        Me.btn_mReSave.SymbolSize = 15.0!
        Me.btn_mReSave.TabIndex = 74
        Me.btn_mReSave.Text = "재저장"
        '
        'tab_MainInfo
        '
        '
        '
        '
        Me.tab_MainInfo.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.tab_MainInfo.ControlBox.MenuBox.Name = ""
        Me.tab_MainInfo.ControlBox.Name = ""
        Me.tab_MainInfo.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tab_MainInfo.ControlBox.MenuBox, Me.tab_MainInfo.ControlBox.CloseBox})
        Me.tab_MainInfo.ControlBox.Visible = False
        Me.tab_MainInfo.Controls.Add(Me.SuperTabControlPanel27)
        Me.tab_MainInfo.Controls.Add(Me.SuperTabControlPanel28)
        Me.tab_MainInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.tab_MainInfo.Location = New System.Drawing.Point(0, 0)
        Me.tab_MainInfo.Name = "tab_MainInfo"
        Me.tab_MainInfo.ReorderTabsEnabled = True
        Me.tab_MainInfo.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tab_MainInfo.SelectedTabIndex = 0
        Me.tab_MainInfo.Size = New System.Drawing.Size(779, 86)
        Me.tab_MainInfo.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.tab_MainInfo.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tab_MainInfo.TabHorizontalSpacing = 1
        Me.tab_MainInfo.TabIndex = 0
        Me.tab_MainInfo.TabLayoutType = DevComponents.DotNetBar.eSuperTabLayoutType.SingleLine
        Me.tab_MainInfo.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem8})
        Me.tab_MainInfo.TabVerticalSpacing = 1
        Me.tab_MainInfo.Text = "SuperTabControl2"
        '
        'SuperTabControlPanel27
        '
        Me.SuperTabControlPanel27.Controls.Add(Me.ContextMenuBar1)
        Me.SuperTabControlPanel27.Controls.Add(Me.chkPulv)
        Me.SuperTabControlPanel27.Controls.Add(Me.chk감염X)
        Me.SuperTabControlPanel27.Controls.Add(Me.pnlPState)
        Me.SuperTabControlPanel27.Controls.Add(Me.com_Gyobu)
        Me.SuperTabControlPanel27.Controls.Add(Me.com_Jinchal)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX3)
        Me.SuperTabControlPanel27.Controls.Add(Me.chkAdd)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_HD)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX14)
        Me.SuperTabControlPanel27.Controls.Add(Me.btn_Ilsu)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX18)
        Me.SuperTabControlPanel27.Controls.Add(Me.InsuranceTypeCombo)
        Me.SuperTabControlPanel27.Controls.Add(Me.chk_Request)
        Me.SuperTabControlPanel27.Controls.Add(Me.lblChart)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_Chart)
        Me.SuperTabControlPanel27.Controls.Add(Me.chk_NotIbwon)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_tdbTime)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX2)
        Me.SuperTabControlPanel27.Controls.Add(Me.chk_Pregnant)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_Suname)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_SexAge)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_Gigan)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_Yewe)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX13)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX12)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX4)
        Me.SuperTabControlPanel27.Controls.Add(Me.AdmissionDatePicker)
        Me.SuperTabControlPanel27.Controls.Add(Me.com_Chojae)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX8)
        Me.SuperTabControlPanel27.Controls.Add(Me.com_ExamIndex)
        Me.SuperTabControlPanel27.Controls.Add(Me.txt_bysil)
        Me.SuperTabControlPanel27.Controls.Add(Me.LabelX5)
        Me.SuperTabControlPanel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel27.Location = New System.Drawing.Point(37, 0)
        Me.SuperTabControlPanel27.Name = "SuperTabControlPanel27"
        Me.SuperTabControlPanel27.Size = New System.Drawing.Size(742, 86)
        Me.SuperTabControlPanel27.TabIndex = 1
        Me.SuperTabControlPanel27.TabItem = Me.SuperTabItem1
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.AntiAlias = True
        Me.ContextMenuBar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.ContextMenuBar1.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.ContextMenuBar1.IsMaximized = False
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Font})
        Me.ContextMenuBar1.Location = New System.Drawing.Point(432, 42)
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Size = New System.Drawing.Size(141, 27)
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ContextMenuBar1.TabIndex = 98
        Me.ContextMenuBar1.TabStop = False
        Me.ContextMenuBar1.Text = "ContextMenuBar1"
        '
        'btn_Font
        '
        Me.btn_Font.AutoExpandOnClick = True
        Me.btn_Font.Name = "btn_Font"
        Me.btn_Font.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.itemContainer2, Me.itemContainer3, Me.LabelItem1, Me.btn_Font_Undo, Me.btn_Font_Cut, Me.btn_Font_Copy, Me.btn_Font_Paste, Me.btn_Font_All, Me.btn_Font_Save, Me.LabelItem2})
        Me.btn_Font.Text = "ButtonItem4"
        '
        'itemContainer2
        '
        Me.itemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.itemContainer2.Name = "itemContainer2"
        Me.itemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.com_Font, Me.com_FontSize})
        Me.itemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'com_Font
        '
        Me.com_Font.ComboWidth = 96
        Me.com_Font.DropDownHeight = 106
        Me.com_Font.DropDownWidth = 242
        Me.com_Font.FontCombo = True
        Me.com_Font.ItemHeight = 16
        Me.com_Font.Name = "com_Font"
        '
        'com_FontSize
        '
        Me.com_FontSize.ComboWidth = 50
        Me.com_FontSize.DropDownHeight = 106
        Me.com_FontSize.ItemHeight = 16
        Me.com_FontSize.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2, Me.ComboItem3, Me.ComboItem4, Me.ComboItem5, Me.ComboItem6, Me.ComboItem7, Me.ComboItem8, Me.ComboItem9})
        Me.com_FontSize.Name = "com_FontSize"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "6"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "7"
        '
        'ComboItem3
        '
        Me.ComboItem3.Text = "8"
        '
        'ComboItem4
        '
        Me.ComboItem4.Text = "9"
        '
        'ComboItem5
        '
        Me.ComboItem5.Text = "10"
        '
        'ComboItem6
        '
        Me.ComboItem6.Text = "11"
        '
        'ComboItem7
        '
        Me.ComboItem7.Text = "12"
        '
        'ComboItem8
        '
        Me.ComboItem8.Text = "13"
        '
        'ComboItem9
        '
        Me.ComboItem9.Text = "14"
        '
        'itemContainer3
        '
        Me.itemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.itemContainer3.BeginGroup = True
        Me.itemContainer3.Name = "itemContainer3"
        Me.itemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_FontBold, Me.btn_FontItalic, Me.btn_Underline, Me.btn_FontStrike, Me.btn_TextColor})
        Me.itemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_FontBold
        '
        Me.btn_FontBold.Image = CType(resources.GetObject("btn_FontBold.Image"), System.Drawing.Image)
        Me.btn_FontBold.Name = "btn_FontBold"
        Me.btn_FontBold.Text = "&Bold"
        '
        'btn_FontItalic
        '
        Me.btn_FontItalic.Image = CType(resources.GetObject("btn_FontItalic.Image"), System.Drawing.Image)
        Me.btn_FontItalic.Name = "btn_FontItalic"
        Me.btn_FontItalic.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlI)
        Me.btn_FontItalic.Text = "&Italic"
        '
        'btn_Underline
        '
        Me.btn_Underline.Image = CType(resources.GetObject("btn_Underline.Image"), System.Drawing.Image)
        Me.btn_Underline.Name = "btn_Underline"
        Me.btn_Underline.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlU)
        Me.btn_Underline.Text = "&Underline"
        '
        'btn_FontStrike
        '
        Me.btn_FontStrike.Image = CType(resources.GetObject("btn_FontStrike.Image"), System.Drawing.Image)
        Me.btn_FontStrike.Name = "btn_FontStrike"
        Me.btn_FontStrike.Text = "&Strike"
        '
        'btn_TextColor
        '
        Me.btn_TextColor.Image = CType(resources.GetObject("btn_TextColor.Image"), System.Drawing.Image)
        Me.btn_TextColor.Name = "btn_TextColor"
        Me.btn_TextColor.SelectedColorImageRectangle = New System.Drawing.Rectangle(0, 13, 16, 3)
        Me.btn_TextColor.Text = "Text &Color"
        '
        'LabelItem1
        '
        Me.LabelItem1.BackColor = System.Drawing.Color.Transparent
        Me.LabelItem1.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem1.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.PaddingBottom = 1
        Me.LabelItem1.PaddingLeft = 10
        Me.LabelItem1.PaddingTop = 1
        Me.LabelItem1.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        '
        'btn_Font_Undo
        '
        Me.btn_Font_Undo.Name = "btn_Font_Undo"
        Me.btn_Font_Undo.Text = "Undo"
        '
        'btn_Font_Cut
        '
        Me.btn_Font_Cut.Name = "btn_Font_Cut"
        Me.btn_Font_Cut.Text = "Cut"
        '
        'btn_Font_Copy
        '
        Me.btn_Font_Copy.Name = "btn_Font_Copy"
        Me.btn_Font_Copy.Text = "Cpoy"
        '
        'btn_Font_Paste
        '
        Me.btn_Font_Paste.Name = "btn_Font_Paste"
        Me.btn_Font_Paste.Text = "Paste"
        '
        'btn_Font_All
        '
        Me.btn_Font_All.BeginGroup = True
        Me.btn_Font_All.Name = "btn_Font_All"
        Me.btn_Font_All.Text = "Select All"
        '
        'btn_Font_Save
        '
        Me.btn_Font_Save.BeginGroup = True
        Me.btn_Font_Save.Name = "btn_Font_Save"
        Me.btn_Font_Save.Text = "Save"
        '
        'LabelItem2
        '
        Me.LabelItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.LabelItem2.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.LabelItem2.BorderType = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.LabelItem2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.PaddingBottom = 1
        Me.LabelItem2.PaddingLeft = 10
        Me.LabelItem2.PaddingTop = 1
        Me.LabelItem2.SingleLineColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(197, Byte), Integer))
        '
        'txt_WardMemo
        '
        Me.txt_WardMemo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txt_WardMemo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ContextMenuBar1.SetContextMenuEx(Me.txt_WardMemo, Me.btn_Font)
        Me.txt_WardMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_WardMemo.Location = New System.Drawing.Point(345, 3)
        Me.txt_WardMemo.Name = "txt_WardMemo"
        Me.txt_WardMemo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fn" &
    "il\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0" &
    "\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txt_WardMemo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txt_WardMemo.Size = New System.Drawing.Size(137, 161)
        Me.txt_WardMemo.TabIndex = 99
        '
        'Txt_Special
        '
        Me.Txt_Special.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.Txt_Special.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ContextMenuBar1.SetContextMenuEx(Me.Txt_Special, Me.btn_Font)
        Me.Txt_Special.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt_Special.Location = New System.Drawing.Point(23, 3)
        Me.Txt_Special.Name = "Txt_Special"
        Me.Txt_Special.ReadOnly = True
        Me.Txt_Special.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fn" &
    "il\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0" &
    "\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Txt_Special.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.Txt_Special.Size = New System.Drawing.Size(135, 161)
        Me.Txt_Special.TabIndex = 99
        '
        'chkPulv
        '
        Me.chkPulv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPulv.AutoSize = True
        Me.chkPulv.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPulv.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkPulv.Location = New System.Drawing.Point(638, 58)
        Me.chkPulv.Name = "chkPulv"
        Me.chkPulv.Size = New System.Drawing.Size(89, 18)
        Me.chkPulv.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkPulv.TabIndex = 160
        Me.chkPulv.Text = "가루약처방"
        '
        'chk감염X
        '
        Me.chk감염X.AutoSize = True
        Me.chk감염X.BackColor = System.Drawing.Color.Transparent
        Me.chk감염X.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk감염X.Location = New System.Drawing.Point(684, 32)
        Me.chk감염X.Name = "chk감염X"
        Me.chk감염X.Size = New System.Drawing.Size(59, 18)
        Me.chk감염X.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk감염X.TabIndex = 212
        Me.chk감염X.Text = "감염X"
        Me.chk감염X.Visible = False
        '
        'pnlPState
        '
        Me.pnlPState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPState.Controls.Add(Me.chk_chkList5)
        Me.pnlPState.Controls.Add(Me.chk_chkList4)
        Me.pnlPState.Controls.Add(Me.chk_chkList3)
        Me.pnlPState.Controls.Add(Me.chk_chkList2)
        Me.pnlPState.Controls.Add(Me.chk_chkList1)
        Me.pnlPState.Controls.Add(Me.chk_chkList0)
        Me.pnlPState.Location = New System.Drawing.Point(6, 57)
        Me.pnlPState.Name = "pnlPState"
        Me.pnlPState.Size = New System.Drawing.Size(312, 24)
        Me.pnlPState.TabIndex = 159
        '
        'chk_chkList5
        '
        Me.chk_chkList5.AutoSize = True
        Me.chk_chkList5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_chkList5.CheckBoxImageChecked = Global.dradeLor.My.Resources.Resources.chkRed1
        Me.chk_chkList5.CheckBoxImageUnChecked = Global.dradeLor.My.Resources.Resources.chkRed0
        Me.chk_chkList5.Location = New System.Drawing.Point(257, 2)
        Me.chk_chkList5.Name = "chk_chkList5"
        Me.chk_chkList5.Size = New System.Drawing.Size(54, 17)
        Me.chk_chkList5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_chkList5.TabIndex = 70
        Me.chk_chkList5.Text = "DNR"
        '
        'chk_chkList4
        '
        Me.chk_chkList4.AutoSize = True
        Me.chk_chkList4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_chkList4.CheckBoxImageChecked = Global.dradeLor.My.Resources.Resources.chkRed1
        Me.chk_chkList4.CheckBoxImageUnChecked = Global.dradeLor.My.Resources.Resources.chkRed0
        Me.chk_chkList4.Location = New System.Drawing.Point(206, 2)
        Me.chk_chkList4.Name = "chk_chkList4"
        Me.chk_chkList4.Size = New System.Drawing.Size(53, 18)
        Me.chk_chkList4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_chkList4.TabIndex = 70
        Me.chk_chkList4.Text = "억제"
        '
        'chk_chkList3
        '
        Me.chk_chkList3.AutoSize = True
        Me.chk_chkList3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_chkList3.CheckBoxImageChecked = Global.dradeLor.My.Resources.Resources.chkRed1
        Me.chk_chkList3.CheckBoxImageUnChecked = Global.dradeLor.My.Resources.Resources.chkRed0
        Me.chk_chkList3.Location = New System.Drawing.Point(155, 2)
        Me.chk_chkList3.Name = "chk_chkList3"
        Me.chk_chkList3.Size = New System.Drawing.Size(53, 18)
        Me.chk_chkList3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_chkList3.TabIndex = 70
        Me.chk_chkList3.Text = "감염"
        '
        'chk_chkList2
        '
        Me.chk_chkList2.AutoSize = True
        Me.chk_chkList2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_chkList2.CheckBoxImageChecked = Global.dradeLor.My.Resources.Resources.chkRed1
        Me.chk_chkList2.CheckBoxImageUnChecked = Global.dradeLor.My.Resources.Resources.chkRed0
        Me.chk_chkList2.Location = New System.Drawing.Point(104, 2)
        Me.chk_chkList2.Name = "chk_chkList2"
        Me.chk_chkList2.Size = New System.Drawing.Size(53, 18)
        Me.chk_chkList2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_chkList2.TabIndex = 70
        Me.chk_chkList2.Text = "욕창"
        '
        'chk_chkList1
        '
        Me.chk_chkList1.AutoSize = True
        Me.chk_chkList1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_chkList1.CheckBoxImageChecked = Global.dradeLor.My.Resources.Resources.chkRed1
        Me.chk_chkList1.CheckBoxImageUnChecked = Global.dradeLor.My.Resources.Resources.chkRed0
        Me.chk_chkList1.Location = New System.Drawing.Point(53, 2)
        Me.chk_chkList1.Name = "chk_chkList1"
        Me.chk_chkList1.Size = New System.Drawing.Size(53, 18)
        Me.chk_chkList1.TabIndex = 71
        Me.chk_chkList1.Text = "통증"
        '
        'chk_chkList0
        '
        Me.chk_chkList0.AutoSize = True
        Me.chk_chkList0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_chkList0.CheckBoxImageChecked = Global.dradeLor.My.Resources.Resources.chkRed1
        Me.chk_chkList0.CheckBoxImageUnChecked = Global.dradeLor.My.Resources.Resources.chkRed0
        Me.chk_chkList0.Location = New System.Drawing.Point(2, 2)
        Me.chk_chkList0.Name = "chk_chkList0"
        Me.chk_chkList0.Size = New System.Drawing.Size(53, 18)
        Me.chk_chkList0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_chkList0.TabIndex = 70
        Me.chk_chkList0.Text = "낙상"
        '
        'com_Gyobu
        '
        Me.com_Gyobu.DisplayMember = "Text"
        Me.com_Gyobu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Gyobu.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.com_Gyobu.FormattingEnabled = True
        Me.com_Gyobu.ItemHeight = 16
        Me.com_Gyobu.Location = New System.Drawing.Point(511, 56)
        Me.com_Gyobu.Name = "com_Gyobu"
        Me.com_Gyobu.Size = New System.Drawing.Size(41, 22)
        Me.com_Gyobu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Gyobu.TabIndex = 158
        '
        'chkAdd
        '
        Me.chkAdd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkAdd.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkAdd.Location = New System.Drawing.Point(558, 58)
        Me.chkAdd.Name = "chkAdd"
        Me.chkAdd.Size = New System.Drawing.Size(47, 18)
        Me.chkAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkAdd.TabIndex = 146
        Me.chkAdd.Text = "추가"
        Me.chkAdd.TextColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'txt_HD
        '
        '
        '
        '
        Me.txt_HD.Border.Class = "TextBoxBorder"
        Me.txt_HD.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_HD.Location = New System.Drawing.Point(664, 7)
        Me.txt_HD.Name = "txt_HD"
        Me.txt_HD.PreventEnterBeep = True
        Me.txt_HD.Size = New System.Drawing.Size(33, 21)
        Me.txt_HD.TabIndex = 77
        Me.txt_HD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX14
        '
        Me.LabelX14.AutoSize = True
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX14.ForeColor = System.Drawing.Color.Black
        Me.LabelX14.Location = New System.Drawing.Point(480, 58)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(31, 18)
        Me.LabelX14.TabIndex = 144
        Me.LabelX14.Text = "번호"
        '
        'btn_Ilsu
        '
        Me.btn_Ilsu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Ilsu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Ilsu.Location = New System.Drawing.Point(805, 56)
        Me.btn_Ilsu.Name = "btn_Ilsu"
        Me.btn_Ilsu.Size = New System.Drawing.Size(15, 15)
        Me.btn_Ilsu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Ilsu.TabIndex = 143
        Me.btn_Ilsu.Text = "D"
        Me.btn_Ilsu.Visible = False
        '
        'LabelX18
        '
        Me.LabelX18.AutoSize = True
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.FontBold = True
        Me.LabelX18.ForeColor = System.Drawing.Color.Black
        Me.LabelX18.Location = New System.Drawing.Point(640, 10)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(25, 16)
        Me.LabelX18.SymbolSize = 10.0!
        Me.LabelX18.TabIndex = 57
        Me.LabelX18.Text = "HD"
        '
        'InsuranceTypeCombo
        '
        Me.InsuranceTypeCombo.DisplayMember = "Text"
        Me.InsuranceTypeCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.InsuranceTypeCombo.Font = New System.Drawing.Font("돋움", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.InsuranceTypeCombo.FormattingEnabled = True
        Me.InsuranceTypeCombo.ItemHeight = 17
        Me.InsuranceTypeCombo.Location = New System.Drawing.Point(135, 5)
        Me.InsuranceTypeCombo.Name = "com_Yuhyung"
        Me.InsuranceTypeCombo.Size = New System.Drawing.Size(81, 23)
        Me.InsuranceTypeCombo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InsuranceTypeCombo.TabIndex = 75
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel27
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "기본"
        '
        'SuperTabControlPanel28
        '
        Me.SuperTabControlPanel28.Controls.Add(Me.lblHptel)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX15)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_LDRGName)
        Me.SuperTabControlPanel28.Controls.Add(Me.LdrgLabel)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_Saupmyung)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_XrayNo)
        Me.SuperTabControlPanel28.Controls.Add(Me.CertificateNoLabel)
        Me.SuperTabControlPanel28.Controls.Add(Me.EmployerCodeLabel)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_Jongbl)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_Piboname)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_Juso)
        Me.SuperTabControlPanel28.Controls.Add(Me.PhoneLabel)
        Me.SuperTabControlPanel28.Controls.Add(Me.lbl_Jumin)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX23)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX24)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX25)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX26)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX27)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX28)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX29)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX30)
        Me.SuperTabControlPanel28.Controls.Add(Me.LabelX31)
        Me.SuperTabControlPanel28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel28.Location = New System.Drawing.Point(37, 0)
        Me.SuperTabControlPanel28.Name = "SuperTabControlPanel28"
        Me.SuperTabControlPanel28.Size = New System.Drawing.Size(742, 86)
        Me.SuperTabControlPanel28.TabIndex = 0
        Me.SuperTabControlPanel28.TabItem = Me.SuperTabItem8
        '
        'lblHptel
        '
        Me.lblHptel.BackColor = System.Drawing.Color.Transparent
        Me.lblHptel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblHptel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblHptel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblHptel.Location = New System.Drawing.Point(629, 42)
        Me.lblHptel.Name = "lblHptel"
        Me.lblHptel.Size = New System.Drawing.Size(101, 16)
        Me.lblHptel.SymbolSize = 10.0!
        Me.lblHptel.TabIndex = 176
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX15.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX15.Location = New System.Drawing.Point(552, 42)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(70, 18)
        Me.LabelX15.Symbol = ChrW(61658)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 175
        Me.LabelX15.Text = "휴대전화"
        '
        'lbl_LDRGName
        '
        Me.lbl_LDRGName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_LDRGName.Location = New System.Drawing.Point(630, 60)
        Me.lbl_LDRGName.Name = "lbl_LDRGName"
        Me.lbl_LDRGName.Size = New System.Drawing.Size(75, 23)
        Me.lbl_LDRGName.TabIndex = 174
        '
        'LdrgLabel
        '
        Me.LdrgLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LdrgLabel.Location = New System.Drawing.Point(548, 60)
        Me.LdrgLabel.Name = "lbl_LDRG"
        Me.LdrgLabel.Size = New System.Drawing.Size(75, 23)
        Me.LdrgLabel.TabIndex = 173
        '
        'lbl_Saupmyung
        '
        Me.lbl_Saupmyung.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Saupmyung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_Saupmyung.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Saupmyung.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbl_Saupmyung.Location = New System.Drawing.Point(629, 4)
        Me.lbl_Saupmyung.Name = "lbl_Saupmyung"
        Me.lbl_Saupmyung.Size = New System.Drawing.Size(93, 16)
        Me.lbl_Saupmyung.SymbolSize = 10.0!
        Me.lbl_Saupmyung.TabIndex = 172
        '
        'lbl_XrayNo
        '
        Me.lbl_XrayNo.BackColor = System.Drawing.Color.Transparent
        Me.lbl_XrayNo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_XrayNo.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_XrayNo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbl_XrayNo.Location = New System.Drawing.Point(629, 23)
        Me.lbl_XrayNo.Name = "lbl_XrayNo"
        Me.lbl_XrayNo.Size = New System.Drawing.Size(88, 16)
        Me.lbl_XrayNo.SymbolSize = 10.0!
        Me.lbl_XrayNo.TabIndex = 171
        '
        'CertificateNoLabel
        '
        Me.CertificateNoLabel.BackColor = System.Drawing.Color.Transparent
        Me.CertificateNoLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CertificateNoLabel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CertificateNoLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CertificateNoLabel.Location = New System.Drawing.Point(458, 23)
        Me.CertificateNoLabel.Name = "lbl_Pno"
        Me.CertificateNoLabel.Size = New System.Drawing.Size(96, 16)
        Me.CertificateNoLabel.SymbolSize = 10.0!
        Me.CertificateNoLabel.TabIndex = 170
        '
        'EmployerCodeLabel
        '
        Me.EmployerCodeLabel.BackColor = System.Drawing.Color.Transparent
        Me.EmployerCodeLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EmployerCodeLabel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.EmployerCodeLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.EmployerCodeLabel.Location = New System.Drawing.Point(458, 4)
        Me.EmployerCodeLabel.Name = "lbl_Saupkiho"
        Me.EmployerCodeLabel.Size = New System.Drawing.Size(96, 16)
        Me.EmployerCodeLabel.SymbolSize = 10.0!
        Me.EmployerCodeLabel.TabIndex = 169
        '
        'lbl_Jongbl
        '
        Me.lbl_Jongbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Jongbl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_Jongbl.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Jongbl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbl_Jongbl.Location = New System.Drawing.Point(284, 24)
        Me.lbl_Jongbl.Name = "lbl_Jongbl"
        Me.lbl_Jongbl.Size = New System.Drawing.Size(95, 16)
        Me.lbl_Jongbl.SymbolSize = 10.0!
        Me.lbl_Jongbl.TabIndex = 168
        '
        'lbl_Piboname
        '
        Me.lbl_Piboname.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Piboname.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_Piboname.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Piboname.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbl_Piboname.Location = New System.Drawing.Point(283, 5)
        Me.lbl_Piboname.Name = "lbl_Piboname"
        Me.lbl_Piboname.Size = New System.Drawing.Size(95, 16)
        Me.lbl_Piboname.SymbolSize = 10.0!
        Me.lbl_Piboname.TabIndex = 167
        '
        'lbl_Juso
        '
        Me.lbl_Juso.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Juso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_Juso.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Juso.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbl_Juso.Location = New System.Drawing.Point(81, 42)
        Me.lbl_Juso.Name = "lbl_Juso"
        Me.lbl_Juso.Size = New System.Drawing.Size(449, 37)
        Me.lbl_Juso.SymbolSize = 10.0!
        Me.lbl_Juso.TabIndex = 166
        Me.lbl_Juso.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.lbl_Juso.WordWrap = True
        '
        'PhoneLabel
        '
        Me.PhoneLabel.BackColor = System.Drawing.Color.Transparent
        Me.PhoneLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PhoneLabel.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PhoneLabel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.PhoneLabel.Location = New System.Drawing.Point(81, 23)
        Me.PhoneLabel.Name = "lbl_Tel"
        Me.PhoneLabel.Size = New System.Drawing.Size(106, 16)
        Me.PhoneLabel.SymbolSize = 10.0!
        Me.PhoneLabel.TabIndex = 165
        '
        'lbl_Jumin
        '
        Me.lbl_Jumin.BackColor = System.Drawing.Color.Transparent
    End Sub

End Class
