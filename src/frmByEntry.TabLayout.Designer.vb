Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    <DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim SuperTabColorTable2 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
        Dim SuperTabLinearGradientColorTable2 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Dim SuperTabColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
        Dim SuperTabLinearGradientColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Dim SuperTabColorTable3 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
        Dim SuperTabLinearGradientColorTable3 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()

        ComboItem12.Text = "8"
        ComboItem13.Text = "9"
        ComboItem14.Text = "10"
        ComboItem15.Text = "11"
        ComboItem16.Text = "12"
        ComboItem17.Text = "13"
        ComboItem18.Text = "14"
        '
        'pnl_Form
        '
        Me.pnl_Form.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_Form.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_Form.Controls.Add(Me.pnl_Main)
        Me.pnl_Form.Controls.Add(Me.PanelEx2)
        Me.pnl_Form.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Form.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Form.Location = New System.Drawing.Point(33, 86)
        Me.pnl_Form.Name = "pnl_Form"
        Me.pnl_Form.Size = New System.Drawing.Size(1231, 776)
        Me.pnl_Form.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_Form.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_Form.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_Form.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Form.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_Form.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_Form.Style.GradientAngle = 90
        Me.pnl_Form.TabIndex = 83
        '
        'pnl_Main
        '
        Me.pnl_Main.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_Main.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_Main.Controls.Add(Me.sTab_Main)
        Me.pnl_Main.Controls.Add(Me.Splitter1)
        Me.pnl_Main.Controls.Add(Me.sTab_Records)
        Me.pnl_Main.Controls.Add(Me.ExpandableSplitter1)
        Me.pnl_Main.Controls.Add(Me.pnl_jd_ib)
        Me.pnl_Main.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Main.Location = New System.Drawing.Point(0, 191)
        Me.pnl_Main.Name = "pnl_Main"
        Me.pnl_Main.Size = New System.Drawing.Size(1231, 585)
        Me.pnl_Main.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_Main.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_Main.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_Main.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_Main.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_Main.Style.GradientAngle = 90
        Me.pnl_Main.TabIndex = 5
        Me.pnl_Main.Text = "PanelEx3"
        '
        'sTab_Main
        '
        Me.sTab_Main.ControlBox.CloseBox.Name = ""
        Me.sTab_Main.ControlBox.MenuBox.Name = ""
        Me.sTab_Main.ControlBox.Name = ""
        Me.sTab_Main.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTab_Main.ControlBox.MenuBox, Me.sTab_Main.ControlBox.CloseBox})
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel4)
        Me.sTab_Main.Controls.Add(Me.Pnl_Doctor_Record)
        Me.sTab_Main.Controls.Add(Me.pnl_Jinryo_Image)
        Me.sTab_Main.Controls.Add(Me.Pnl_Elapsed_Record)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel3)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel22)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel11)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel8)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel6)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel7)
        Me.sTab_Main.Controls.Add(Me.pnlPsyList)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel5)
        Me.sTab_Main.Controls.Add(Me.SuperTabControlPanel21)
        Me.sTab_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sTab_Main.Location = New System.Drawing.Point(362, 0)
        Me.sTab_Main.Name = "sTab_Main"
        Me.sTab_Main.ReorderTabsEnabled = True
        Me.sTab_Main.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTab_Main.SelectedTabIndex = 1
        Me.sTab_Main.Size = New System.Drawing.Size(771, 585)
        Me.sTab_Main.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTab_Main.TabHorizontalSpacing = 2
        Me.sTab_Main.TabIndex = 43
        Me.sTab_Main.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTabi_Prescription, Me.sTabi_Jinryo_Image, Me.sTabi_Elapsed_Record, Me.sTabi_Doctor_Record, Me.sTabi_NurseRecord, Me.sTabi_Vital, Me.sTabi_Treatment, Me.sTabi_TPRvb, Me.sTabi_IOSheet, Me.sTabi_PTresult, Me.stabi_정신치료내역, Me.sw_btnslp})
        SuperTabLinearGradientColorTable2.Colors = New System.Drawing.Color() {System.Drawing.Color.Transparent}
        SuperTabColorTable2.Background = SuperTabLinearGradientColorTable2
        Me.sTab_Main.TabStripColor = SuperTabColorTable2
        Me.sTab_Main.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Flat
        Me.sTab_Main.TabVerticalSpacing = 1
        Me.sTab_Main.Text = "Main"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.Pnl_NurseRecord)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.sTabi_NurseRecord
        '
        'Pnl_NurseRecord
        '
        Me.Pnl_NurseRecord.CanvasColor = System.Drawing.SystemColors.Control
        Me.Pnl_NurseRecord.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Pnl_NurseRecord.Controls.Add(Me.sPnl_NurseCode)
        Me.Pnl_NurseRecord.Controls.Add(Me.stab_Ns)
        Me.Pnl_NurseRecord.DisabledBackColor = System.Drawing.Color.Empty
        Me.Pnl_NurseRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_NurseRecord.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_NurseRecord.Name = "Pnl_NurseRecord"
        Me.Pnl_NurseRecord.Size = New System.Drawing.Size(771, 559)
        Me.Pnl_NurseRecord.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Pnl_NurseRecord.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Pnl_NurseRecord.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Pnl_NurseRecord.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Pnl_NurseRecord.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Pnl_NurseRecord.Style.GradientAngle = 90
        Me.Pnl_NurseRecord.TabIndex = 0
        Me.Pnl_NurseRecord.Text = "PanelEx8"
        '
        'sPnl_NurseCode
        '
        Me.sPnl_NurseCode.Controls.Add(Me.PanelEx9)
        Me.sPnl_NurseCode.Location = New System.Drawing.Point(466, 79)
        Me.sPnl_NurseCode.Name = "sPnl_NurseCode"
        Me.sPnl_NurseCode.Size = New System.Drawing.Size(400, 558)
        Me.sPnl_NurseCode.SlideOutButtonVisible = False
        Me.sPnl_NurseCode.SlideSide = DevComponents.DotNetBar.Controls.eSlideSide.Right
        Me.sPnl_NurseCode.TabIndex = 15
        Me.sPnl_NurseCode.Text = "SlidePanel1"
        Me.sPnl_NurseCode.UsesBlockingAnimation = False
        Me.sPnl_NurseCode.Visible = False
        '
        'PanelEx9
        '
        Me.PanelEx9.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx9.Controls.Add(Me.PanelEx10)
        Me.PanelEx9.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx9.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx9.Name = "PanelEx9"
        Me.PanelEx9.Size = New System.Drawing.Size(400, 558)
        Me.PanelEx9.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx9.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx9.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx9.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx9.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx9.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx9.Style.GradientAngle = 90
        Me.PanelEx9.TabIndex = 15
        Me.PanelEx9.Text = "PanelEx9"
        '
        'PanelEx10
        '
        Me.PanelEx10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEx10.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx10.Controls.Add(Me.sTab_Record)
        Me.PanelEx10.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx10.Location = New System.Drawing.Point(5, 5)
        Me.PanelEx10.Name = "PanelEx10"
        Me.PanelEx10.Size = New System.Drawing.Size(389, 547)
        Me.PanelEx10.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx10.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx10.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx10.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx10.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx10.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx10.Style.GradientAngle = 90
        Me.PanelEx10.TabIndex = 0
        Me.PanelEx10.Text = "PanelEx10"
        '
        'sTab_Record
        '
        Me.sTab_Record.ControlBox.CloseBox.Name = ""
        Me.sTab_Record.ControlBox.MenuBox.Name = ""
        Me.sTab_Record.ControlBox.Name = ""
        Me.sTab_Record.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTab_Record.ControlBox.MenuBox, Me.sTab_Record.ControlBox.CloseBox})
        Me.sTab_Record.ControlBox.Visible = False
        Me.sTab_Record.Controls.Add(Me.SuperTabControlPanel1)
        Me.sTab_Record.Controls.Add(Me.SuperTabControlPanel2)
        Me.sTab_Record.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sTab_Record.Location = New System.Drawing.Point(0, 0)
        Me.sTab_Record.Name = "sTab_Record"
        Me.sTab_Record.ReorderTabsEnabled = True
        Me.sTab_Record.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTab_Record.SelectedTabIndex = 0
        Me.sTab_Record.Size = New System.Drawing.Size(389, 547)
        Me.sTab_Record.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTab_Record.TabIndex = 0
        Me.sTab_Record.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem6, Me.SuperTabItem7})
        Me.sTab_Record.TabVerticalSpacing = 1
        Me.sTab_Record.Text = "SuperTabControl3"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.PanelEx3)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(389, 525)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem6
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(389, 525)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 11
        Me.PanelEx3.Text = "PanelEx3"
        '
        'SuperTabItem6
        '
        Me.SuperTabItem6.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem6.GlobalItem = False
        Me.SuperTabItem6.Name = "SuperTabItem6"
        Me.SuperTabItem6.Text = "간호코드"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.PanelEx7)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(389, 525)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem7
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx7.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx7.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(389, 525)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx7.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 0
        Me.PanelEx7.Text = "PanelEx7"
        '
        'SuperTabItem7
        '
        Me.SuperTabItem7.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem7.GlobalItem = False
        Me.SuperTabItem7.Name = "SuperTabItem7"
        Me.SuperTabItem7.Text = "처방과거력"
        '
        'stab_Ns
        '
        Me.stab_Ns.ControlBox.CloseBox.Name = ""
        Me.stab_Ns.ControlBox.MenuBox.Name = ""
        Me.stab_Ns.ControlBox.Name = ""
        Me.stab_Ns.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stab_Ns.ControlBox.MenuBox, Me.stab_Ns.ControlBox.CloseBox})
        Me.stab_Ns.ControlBox.Visible = False
        Me.stab_Ns.Controls.Add(Me.chkNRImportant)
        Me.stab_Ns.Controls.Add(Me.pnlNurseRecord)
        Me.stab_Ns.Controls.Add(Me.pnlNsDRG)
        Me.stab_Ns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.stab_Ns.Location = New System.Drawing.Point(0, 0)
        Me.stab_Ns.Name = "stab_Ns"
        Me.stab_Ns.ReorderTabsEnabled = True
        Me.stab_Ns.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stab_Ns.SelectedTabIndex = 0
        Me.stab_Ns.Size = New System.Drawing.Size(771, 559)
        Me.stab_Ns.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.stab_Ns.TabIndex = 16
        Me.stab_Ns.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stabiNs, Me.SuperTabItem3, Me.com_nShift, Me.btnCC})
        Me.stab_Ns.Text = "SuperTabControl1"
        '
        'chkNRImportant
        '
        Me.chkNRImportant.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.chkNRImportant.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNRImportant.Location = New System.Drawing.Point(466, 3)
        Me.chkNRImportant.Name = "chkNRImportant"
        Me.chkNRImportant.Size = New System.Drawing.Size(136, 23)
        Me.chkNRImportant.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkNRImportant.TabIndex = 2
        Me.chkNRImportant.Text = "중요간호기록만 보기"
        '
        'pnlNurseRecord
        '
        Me.pnlNurseRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNurseRecord.Location = New System.Drawing.Point(0, 28)
        Me.pnlNurseRecord.Name = "pnlNurseRecord"
        Me.pnlNurseRecord.Size = New System.Drawing.Size(771, 531)
        Me.pnlNurseRecord.TabIndex = 1
        Me.pnlNurseRecord.TabItem = Me.stabiNs
        '
        'stabiNs
        '
        Me.stabiNs.AttachedControl = Me.pnlNurseRecord
        Me.stabiNs.GlobalItem = False
        Me.stabiNs.Name = "stabiNs"
        Me.stabiNs.Text = "간호기록"
        '
        'pnlNsDRG
        '
        Me.pnlNsDRG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNsDRG.Location = New System.Drawing.Point(0, 28)
        Me.pnlNsDRG.Name = "pnlNsDRG"
        Me.pnlNsDRG.Size = New System.Drawing.Size(771, 531)
        Me.pnlNsDRG.TabIndex = 0
        Me.pnlNsDRG.TabItem = Me.SuperTabItem3
        '
        'SuperTabItem3
        '
        Me.SuperTabItem3.AttachedControl = Me.pnlNsDRG
        Me.SuperTabItem3.GlobalItem = False
        Me.SuperTabItem3.Name = "SuperTabItem3"
        Me.SuperTabItem3.Text = "점검기록"
        '
        'com_nShift
        '
        Me.com_nShift.BeginGroup = True
        Me.com_nShift.ComboWidth = 100
        Me.com_nShift.DropDownHeight = 106
        Me.com_nShift.DropDownWidth = 100
        Me.com_nShift.ItemHeight = 16
        Me.com_nShift.Name = "com_nShift"
        '
        'btnCC
        '
        Me.btnCC.Name = "btnCC"
        Me.btnCC.Text = "간호묶음"
        '
        'sTabi_NurseRecord
        '
        Me.sTabi_NurseRecord.AttachedControl = Me.SuperTabControlPanel4
        Me.sTabi_NurseRecord.GlobalItem = False
        Me.sTabi_NurseRecord.Name = "sTabi_NurseRecord"
        Me.sTabi_NurseRecord.Tag = "간호기록"
        Me.sTabi_NurseRecord.Text = "간호기록"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.pnl_Prescription)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel3.TabIndex = 1
        Me.SuperTabControlPanel3.TabItem = Me.sTabi_Prescription
        '
        'pnl_Prescription
        '
        Me.pnl_Prescription.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_Prescription.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_Prescription.Controls.Add(Me.sPnl_History)
        Me.pnl_Prescription.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Prescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Prescription.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Prescription.Name = "pnl_Prescription"
        Me.pnl_Prescription.Size = New System.Drawing.Size(771, 559)
        Me.pnl_Prescription.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_Prescription.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_Prescription.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_Prescription.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_Prescription.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_Prescription.Style.GradientAngle = 90
        Me.pnl_Prescription.TabIndex = 73
        Me.pnl_Prescription.Text = "pnl_Prescription"
        '
        'sPnl_History
        '
        Me.sPnl_History.Controls.Add(Me.PanelEx5)
        Me.sPnl_History.Location = New System.Drawing.Point(502, 0)
        Me.sPnl_History.Name = "sPnl_History"
        Me.sPnl_History.Size = New System.Drawing.Size(375, 537)
        Me.sPnl_History.SlideOutButtonVisible = False
        Me.sPnl_History.SlideSide = DevComponents.DotNetBar.Controls.eSlideSide.Right
        Me.sPnl_History.TabIndex = 2
        Me.sPnl_History.Text = "SlidePanel1"
        Me.sPnl_History.UsesBlockingAnimation = False
        Me.sPnl_History.Visible = False
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx5.Controls.Add(Me.sTab_CodeSearch)
        Me.PanelEx5.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx5.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(375, 537)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 0
        '
        'sTab_CodeSearch
        '
        Me.sTab_CodeSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sTab_CodeSearch.BackColor = System.Drawing.Color.White
        Me.sTab_CodeSearch.ControlBox.CloseBox.Name = ""
        Me.sTab_CodeSearch.ControlBox.MenuBox.Name = ""
        Me.sTab_CodeSearch.ControlBox.MenuBox.Visible = False
        Me.sTab_CodeSearch.ControlBox.Name = ""
        Me.sTab_CodeSearch.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTab_CodeSearch.ControlBox.MenuBox, Me.sTab_CodeSearch.ControlBox.CloseBox})
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel32)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel19)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel18)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel37)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel29)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel30)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel13)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel31)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel33)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel35)
        Me.sTab_CodeSearch.Controls.Add(Me.SuperTabControlPanel36)
        Me.sTab_CodeSearch.Location = New System.Drawing.Point(3, 3)
        Me.sTab_CodeSearch.Name = "sTab_CodeSearch"
        Me.sTab_CodeSearch.ReorderTabsEnabled = True
        Me.sTab_CodeSearch.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTab_CodeSearch.SelectedTabIndex = 0
        Me.sTab_CodeSearch.Size = New System.Drawing.Size(368, 529)
        Me.sTab_CodeSearch.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTab_CodeSearch.TabHorizontalSpacing = 2
        Me.sTab_CodeSearch.TabIndex = 1
        Me.sTab_CodeSearch.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Tab_CodeSearch0, Me.Tab_CodeSearch1, Me.Tab_CodeSearch2, Me.Tab_CodeSearch4, Me.Tab_CodeSearch5, Me.Tab_CodeSearch6})
        SuperTabLinearGradientColorTable1.Colors = New System.Drawing.Color() {System.Drawing.Color.Transparent}
        SuperTabColorTable1.Background = SuperTabLinearGradientColorTable1
        Me.sTab_CodeSearch.TabStripColor = SuperTabColorTable1
        Me.sTab_CodeSearch.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Flat
        Me.sTab_CodeSearch.TabVerticalSpacing = 1
        '
        'SuperTabControlPanel32
        '
        Me.SuperTabControlPanel32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel32.Location = New System.Drawing.Point(0, 19)
        Me.SuperTabControlPanel32.Name = "SuperTabControlPanel32"
        Me.SuperTabControlPanel32.Size = New System.Drawing.Size(368, 510)
        Me.SuperTabControlPanel32.TabIndex = 0
        Me.SuperTabControlPanel32.TabItem = Me.Tab_CodeSearch0
        '
        'Tab_CodeSearch0
        '
        Me.Tab_CodeSearch0.AttachedControl = Me.SuperTabControlPanel32
        Me.Tab_CodeSearch0.GlobalItem = False
        Me.Tab_CodeSearch0.Name = "Tab_CodeSearch0"
        Me.Tab_CodeSearch0.Text = "과거력"
        '
        'SuperTabControlPanel19
        '
        Me.SuperTabControlPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel19.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel19.Name = "SuperTabControlPanel19"
        Me.SuperTabControlPanel19.Size = New System.Drawing.Size(368, 507)
        Me.SuperTabControlPanel19.TabIndex = 0
        Me.SuperTabControlPanel19.TabItem = Me.Tab_CodeSearch6
        '
        'Tab_CodeSearch6
        '
        Me.Tab_CodeSearch6.AttachedControl = Me.SuperTabControlPanel19
        Me.Tab_CodeSearch6.GlobalItem = False
        Me.Tab_CodeSearch6.Name = "Tab_CodeSearch6"
        Me.Tab_CodeSearch6.Text = "Order"
        '
        'SuperTabControlPanel18
        '
        Me.SuperTabControlPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel18.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel18.Name = "SuperTabControlPanel18"
        Me.SuperTabControlPanel18.Size = New System.Drawing.Size(368, 507)
        Me.SuperTabControlPanel18.TabIndex = 0
        Me.SuperTabControlPanel18.TabItem = Me.Tab_CodeSearch5
        '
        'Tab_CodeSearch5
        '
        Me.Tab_CodeSearch5.AttachedControl = Me.SuperTabControlPanel18
        Me.Tab_CodeSearch5.GlobalItem = False
        Me.Tab_CodeSearch5.Name = "Tab_CodeSearch5"
        Me.Tab_CodeSearch5.Text = "묶음별"
        '
        'SuperTabControlPanel37
        '
        Me.SuperTabControlPanel37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel37.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel37.Name = "SuperTabControlPanel37"
        Me.SuperTabControlPanel37.Size = New System.Drawing.Size(368, 507)
        Me.SuperTabControlPanel37.TabIndex = 0
        Me.SuperTabControlPanel37.TabItem = Me.Tab_CodeSearch4
        '
        'Tab_CodeSearch4
        '
        Me.Tab_CodeSearch4.AttachedControl = Me.SuperTabControlPanel37
        Me.Tab_CodeSearch4.GlobalItem = False
        Me.Tab_CodeSearch4.Name = "Tab_CodeSearch4"
        Me.Tab_CodeSearch4.Text = "상병별"
        '
        'SuperTabControlPanel29
        '
        Me.SuperTabControlPanel29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel29.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel29.Name = "SuperTabControlPanel29"
        Me.SuperTabControlPanel29.Size = New System.Drawing.Size(368, 507)
        Me.SuperTabControlPanel29.TabIndex = 0
        Me.SuperTabControlPanel29.TabItem = Me.Tab_CodeSearch2
        '
        'Tab_CodeSearch2
        '
        Me.Tab_CodeSearch2.AttachedControl = Me.SuperTabControlPanel29
        Me.Tab_CodeSearch2.GlobalItem = False
        Me.Tab_CodeSearch2.Name = "Tab_CodeSearch2"
        Me.Tab_CodeSearch2.Text = "분류별"
        '
        'SuperTabControlPanel30
        '
        Me.SuperTabControlPanel30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel30.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel30.Name = "SuperTabControlPanel30"
        Me.SuperTabControlPanel30.Size = New System.Drawing.Size(368, 507)
        Me.SuperTabControlPanel30.TabIndex = 0
        Me.SuperTabControlPanel30.TabItem = Me.Tab_CodeSearch1
        '
        'Tab_CodeSearch1
        '
        Me.Tab_CodeSearch1.AttachedControl = Me.SuperTabControlPanel30
        Me.Tab_CodeSearch1.GlobalItem = False
        Me.Tab_CodeSearch1.Name = "Tab_CodeSearch1"
        Me.Tab_CodeSearch1.Text = "약수가"
        '
        'SuperTabControlPanel13
        '
        Me.SuperTabControlPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel13.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel13.Name = "SuperTabControlPanel13"
        Me.SuperTabControlPanel13.Size = New System.Drawing.Size(368, 529)
        Me.SuperTabControlPanel13.TabIndex = 0
        '
        'SuperTabControlPanel31
        '
        Me.SuperTabControlPanel31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel31.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel31.Name = "SuperTabControlPanel31"
        Me.SuperTabControlPanel31.Size = New System.Drawing.Size(368, 529)
        Me.SuperTabControlPanel31.TabIndex = 0
        '
        'SuperTabControlPanel33
        '
        Me.SuperTabControlPanel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel33.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel33.Name = "SuperTabControlPanel33"
        Me.SuperTabControlPanel33.Size = New System.Drawing.Size(368, 529)
        Me.SuperTabControlPanel33.TabIndex = 1
        '
        'SuperTabControlPanel35
        '
        Me.SuperTabControlPanel35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel35.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel35.Name = "SuperTabControlPanel35"
        Me.SuperTabControlPanel35.Size = New System.Drawing.Size(368, 529)
        Me.SuperTabControlPanel35.TabIndex = 0
        '
        'SuperTabControlPanel36
        '
        Me.SuperTabControlPanel36.Controls.Add(Me.AdvTree1)
        Me.SuperTabControlPanel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel36.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel36.Name = "SuperTabControlPanel36"
        Me.SuperTabControlPanel36.Size = New System.Drawing.Size(368, 529)
        Me.SuperTabControlPanel36.TabIndex = 0
        '
        'AdvTree1
        '
        Me.AdvTree1.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.AdvTree1.BackColor = System.Drawing.SystemColors.Window
        Me.AdvTree1.BackgroundStyle.Class = "TreeBorderKey"
        Me.AdvTree1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdvTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvTree1.LicenseKey = "YOUR-LICENSE-KEY"
        Me.AdvTree1.Location = New System.Drawing.Point(0, 0)
        Me.AdvTree1.Name = "AdvTree1"
        Me.AdvTree1.NodesConnector = Me.NodeConnector2
        Me.AdvTree1.NodeStyle = Me.ElementStyle2
        Me.AdvTree1.PathSeparator = ";"
        Me.AdvTree1.Size = New System.Drawing.Size(368, 529)
        Me.AdvTree1.Styles.Add(Me.ElementStyle2)
        Me.AdvTree1.TabIndex = 0
        Me.AdvTree1.Text = "AdvTree1"
        '
        'NodeConnector2
        '
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'sTabi_Prescription
        '
        Me.sTabi_Prescription.AttachedControl = Me.SuperTabControlPanel3
        Me.sTabi_Prescription.GlobalItem = False
        Me.sTabi_Prescription.Name = "sTabi_Prescription"
        Me.sTabi_Prescription.Text = "처방내역"
        '
        'SuperTabControlPanel8
        '
        Me.SuperTabControlPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel8.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel8.Name = "SuperTabControlPanel8"
        Me.SuperTabControlPanel8.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel8.TabIndex = 0
        Me.SuperTabControlPanel8.TabItem = Me.sTabi_TPRvb
        '
        'sTabi_TPRvb
        '
        Me.sTabi_TPRvb.AttachedControl = Me.SuperTabControlPanel8
        Me.sTabi_TPRvb.GlobalItem = False
        Me.sTabi_TPRvb.Name = "sTabi_TPRvb"
        Me.sTabi_TPRvb.Tag = "임상관찰"
        Me.sTabi_TPRvb.Text = "임상관찰"
        '
        'SuperTabControlPanel7
        '
        Me.SuperTabControlPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel7.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel7.Name = "SuperTabControlPanel7"
        Me.SuperTabControlPanel7.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel7.TabIndex = 0
        Me.SuperTabControlPanel7.TabItem = Me.sTabi_Treatment
        '
        'sTabi_Treatment
        '
        Me.sTabi_Treatment.AttachedControl = Me.SuperTabControlPanel7
        Me.sTabi_Treatment.GlobalItem = False
        Me.sTabi_Treatment.Name = "sTabi_Treatment"
        Me.sTabi_Treatment.Tag = "간호및처치"
        Me.sTabi_Treatment.Text = "간호및처치"
        '
        'Pnl_Doctor_Record
        '
        Me.Pnl_Doctor_Record.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Doctor_Record.Location = New System.Drawing.Point(0, 26)
        Me.Pnl_Doctor_Record.Name = "Pnl_Doctor_Record"
        Me.Pnl_Doctor_Record.Size = New System.Drawing.Size(771, 559)
        Me.Pnl_Doctor_Record.TabIndex = 0
        Me.Pnl_Doctor_Record.TabItem = Me.sTabi_Doctor_Record
        '
        'sTabi_Doctor_Record
        '
        Me.sTabi_Doctor_Record.AttachedControl = Me.Pnl_Doctor_Record
        Me.sTabi_Doctor_Record.GlobalItem = False
        Me.sTabi_Doctor_Record.Name = "sTabi_Doctor_Record"
        Me.sTabi_Doctor_Record.Text = "의사지시기록"
        '
        'Pnl_Elapsed_Record
        '
        Me.Pnl_Elapsed_Record.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Elapsed_Record.Location = New System.Drawing.Point(0, 26)
        Me.Pnl_Elapsed_Record.Name = "Pnl_Elapsed_Record"
        Me.Pnl_Elapsed_Record.Size = New System.Drawing.Size(771, 559)
        Me.Pnl_Elapsed_Record.TabIndex = 0
        Me.Pnl_Elapsed_Record.TabItem = Me.sTabi_Elapsed_Record
        '
        'sTabi_Elapsed_Record
        '
        Me.sTabi_Elapsed_Record.AttachedControl = Me.Pnl_Elapsed_Record
        Me.sTabi_Elapsed_Record.GlobalItem = False
        Me.sTabi_Elapsed_Record.Name = "sTabi_Elapsed_Record"
        Me.sTabi_Elapsed_Record.Text = "경과기록"
        '
        'pnl_Jinryo_Image
        '
        Me.pnl_Jinryo_Image.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Jinryo_Image.Location = New System.Drawing.Point(0, 26)
        Me.pnl_Jinryo_Image.Name = "pnl_Jinryo_Image"
        Me.pnl_Jinryo_Image.Size = New System.Drawing.Size(771, 559)
        Me.pnl_Jinryo_Image.TabIndex = 0
        Me.pnl_Jinryo_Image.TabItem = Me.sTabi_Jinryo_Image
        '
        'sTabi_Jinryo_Image
        '
        Me.sTabi_Jinryo_Image.AttachedControl = Me.pnl_Jinryo_Image
        Me.sTabi_Jinryo_Image.GlobalItem = False
        Me.sTabi_Jinryo_Image.Name = "sTabi_Jinryo_Image"
        Me.sTabi_Jinryo_Image.Text = "진료이미지"
        '
        'pnlPsyList
        '
        Me.pnlPsyList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPsyList.Location = New System.Drawing.Point(0, 26)
        Me.pnlPsyList.Name = "pnlPsyList"
        Me.pnlPsyList.Size = New System.Drawing.Size(771, 559)
        Me.pnlPsyList.TabIndex = 0
        Me.pnlPsyList.TabItem = Me.stabi_정신치료내역
        '
        'stabi_정신치료내역
        '
        Me.stabi_정신치료내역.AttachedControl = Me.pnlPsyList
        Me.stabi_정신치료내역.GlobalItem = False
        Me.stabi_정신치료내역.Name = "stabi_정신치료내역"
        Me.stabi_정신치료내역.Text = "정신치료내역"
        '
        'SuperTabControlPanel22
        '
        Me.SuperTabControlPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel22.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel22.Name = "SuperTabControlPanel22"
        Me.SuperTabControlPanel22.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel22.TabIndex = 0
        Me.SuperTabControlPanel22.TabItem = Me.sTabi_PTresult
        '
        'sTabi_PTresult
        '
        Me.sTabi_PTresult.AttachedControl = Me.SuperTabControlPanel22
        Me.sTabi_PTresult.GlobalItem = False
        Me.sTabi_PTresult.Name = "sTabi_PTresult"
        Me.sTabi_PTresult.Text = "PT경과기록"
        '
        'SuperTabControlPanel11
        '
        Me.SuperTabControlPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel11.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel11.Name = "SuperTabControlPanel11"
        Me.SuperTabControlPanel11.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel11.TabIndex = 0
        Me.SuperTabControlPanel11.TabItem = Me.sTabi_IOSheet
        '
        'sTabi_IOSheet
        '
        Me.sTabi_IOSheet.AttachedControl = Me.SuperTabControlPanel11
        Me.sTabi_IOSheet.GlobalItem = False
        Me.sTabi_IOSheet.Name = "sTabi_IOSheet"
        Me.sTabi_IOSheet.Tag = "I/O Sheet"
        Me.sTabi_IOSheet.Text = "I/O Sheet"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(771, 559)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.sTabi_Vital
        '
        'sTabi_Vital
        '
        Me.sTabi_Vital.AttachedControl = Me.SuperTabControlPanel6
        Me.sTabi_Vital.GlobalItem = False
        Me.sTabi_Vital.Name = "sTabi_Vital"
        Me.sTabi_Vital.Tag = "바이탈"
        Me.sTabi_Vital.Text = "Vital Sign"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(771, 585)
        Me.SuperTabControlPanel5.TabIndex = 0
        '
        'SuperTabControlPanel21
        '
        Me.SuperTabControlPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel21.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel21.Name = "SuperTabControlPanel21"
        Me.SuperTabControlPanel21.Size = New System.Drawing.Size(771, 585)
        Me.SuperTabControlPanel21.TabIndex = 0
        '
        'sw_btnslp
        '
        Me.sw_btnslp.BeginGroup = True
        Me.sw_btnslp.Name = "sw_btnslp"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(1133, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(2, 585)
        Me.Splitter1.TabIndex = 42
        Me.Splitter1.TabStop = False
        '
        'sTab_Records
        '
        Me.sTab_Records.ControlBox.CloseBox.Name = ""
        Me.sTab_Records.ControlBox.MenuBox.Name = ""
        Me.sTab_Records.ControlBox.Name = ""
        Me.sTab_Records.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTab_Records.ControlBox.MenuBox, Me.sTab_Records.ControlBox.CloseBox})
        Me.sTab_Records.ControlBox.Visible = False
        Me.sTab_Records.Controls.Add(Me.SuperTabControlPanel12)
        Me.sTab_Records.Controls.Add(Me.SuperTabControlPanel14)
        Me.sTab_Records.Dock = System.Windows.Forms.DockStyle.Right
        Me.sTab_Records.Location = New System.Drawing.Point(1135, 0)
        Me.sTab_Records.Name = "sTab_Records"
        Me.sTab_Records.ReorderTabsEnabled = True
        Me.sTab_Records.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTab_Records.SelectedTabIndex = 0
        Me.sTab_Records.Size = New System.Drawing.Size(96, 585)
        Me.sTab_Records.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTab_Records.TabIndex = 41
        Me.sTab_Records.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem4, Me.SuperTabItem5})
        SuperTabLinearGradientColorTable3.Colors = New System.Drawing.Color() {System.Drawing.Color.Transparent}
        SuperTabColorTable3.Background = SuperTabLinearGradientColorTable3
        Me.sTab_Records.TabStripColor = SuperTabColorTable3
        Me.sTab_Records.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Flat
        Me.sTab_Records.TabVerticalSpacing = 1
        Me.sTab_Records.Text = "SuperTabControl1"
        Me.sTab_Records.Visible = False
        '
        'SuperTabControlPanel12
        '
        Me.SuperTabControlPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel12.Location = New System.Drawing.Point(0, 19)
        Me.SuperTabControlPanel12.Name = "SuperTabControlPanel12"
        Me.SuperTabControlPanel12.Size = New System.Drawing.Size(96, 566)
        Me.SuperTabControlPanel12.TabIndex = 1
        Me.SuperTabControlPanel12.TabItem = Me.SuperTabItem4
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel12
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "경과 기록"
        '
        'SuperTabControlPanel14
        '
        Me.SuperTabControlPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel14.Location = New System.Drawing.Point(0, 22)
        Me.SuperTabControlPanel14.Name = "SuperTabControlPanel14"
        Me.SuperTabControlPanel14.Size = New System.Drawing.Size(0, 562)
        Me.SuperTabControlPanel14.TabIndex = 0
        Me.SuperTabControlPanel14.TabItem = Me.SuperTabItem5
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel14
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "의사 지시기록"
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(97, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(201, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Location = New System.Drawing.Point(357, 0)
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Size = New System.Drawing.Size(5, 585)
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
    End Sub

End Class
