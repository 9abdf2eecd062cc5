Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim SuperTabColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
        Dim SuperTabLinearGradientColorTable1 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        '
        'lbl_Jumin
        '
        Me.lbl_Jumin.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_Jumin.ContextMenuStrip = Me.CMSJuminOpen
        Me.lbl_Jumin.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Jumin.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbl_Jumin.Location = New System.Drawing.Point(81, 5)
        Me.lbl_Jumin.Name = "lbl_Jumin"
        Me.lbl_Jumin.Size = New System.Drawing.Size(122, 16)
        Me.lbl_Jumin.SymbolSize = 10.0!
        Me.lbl_Jumin.TabIndex = 164
        '
        'CMSJuminOpen
        '
        Me.CMSJuminOpen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.주민번호보이기ToolStripMenuItem})
        Me.CMSJuminOpen.Name = "CMSJuminOpen"
        Me.CMSJuminOpen.Size = New System.Drawing.Size(159, 26)
        '
        '주민번호보이기ToolStripMenuItem
        '
        Me.주민번호보이기ToolStripMenuItem.Name = "주민번호보이기ToolStripMenuItem"
        Me.주민번호보이기ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.주민번호보이기ToolStripMenuItem.Text = "주민번호보이기"
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX23.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX23.Location = New System.Drawing.Point(552, 23)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(70, 18)
        Me.LabelX23.Symbol = ""
        Me.LabelX23.SymbolSize = 10.0!
        Me.LabelX23.TabIndex = 163
        Me.LabelX23.Text = "Xray"
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX24.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX24.Location = New System.Drawing.Point(552, 5)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Size = New System.Drawing.Size(70, 18)
        Me.LabelX24.Symbol = ""
        Me.LabelX24.SymbolSize = 10.0!
        Me.LabelX24.TabIndex = 162
        Me.LabelX24.Text = "사업명칭"
        '
        'LabelX25
        '
        Me.LabelX25.BackColor = System.Drawing.Color.Transparent
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX25.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX25.Location = New System.Drawing.Point(378, 23)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Size = New System.Drawing.Size(70, 18)
        Me.LabelX25.Symbol = ""
        Me.LabelX25.SymbolSize = 10.0!
        Me.LabelX25.TabIndex = 161
        Me.LabelX25.Text = "증 번 호"
        '
        'LabelX26
        '
        Me.LabelX26.BackColor = System.Drawing.Color.Transparent
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX26.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX26.Location = New System.Drawing.Point(378, 5)
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Size = New System.Drawing.Size(70, 18)
        Me.LabelX26.Symbol = ""
        Me.LabelX26.SymbolSize = 10.0!
        Me.LabelX26.TabIndex = 160
        Me.LabelX26.Text = "사업기호"
        '
        'LabelX27
        '
        Me.LabelX27.BackColor = System.Drawing.Color.Transparent
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX27.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX27.Location = New System.Drawing.Point(209, 22)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(70, 18)
        Me.LabelX27.Symbol = ""
        Me.LabelX27.SymbolSize = 10.0!
        Me.LabelX27.TabIndex = 159
        Me.LabelX27.Text = "종      별"
        '
        'LabelX28
        '
        Me.LabelX28.BackColor = System.Drawing.Color.Transparent
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX28.Location = New System.Drawing.Point(209, 4)
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Size = New System.Drawing.Size(68, 18)
        Me.LabelX28.Symbol = ""
        Me.LabelX28.SymbolSize = 10.0!
        Me.LabelX28.TabIndex = 158
        Me.LabelX28.Text = "피보성명"
        '
        'LabelX29
        '
        Me.LabelX29.BackColor = System.Drawing.Color.Transparent
        Me.LabelX29.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX29.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX29.Location = New System.Drawing.Point(7, 42)
        Me.LabelX29.Name = "LabelX29"
        Me.LabelX29.Size = New System.Drawing.Size(68, 17)
        Me.LabelX29.Symbol = ""
        Me.LabelX29.SymbolSize = 10.0!
        Me.LabelX29.TabIndex = 157
        Me.LabelX29.Text = "주     소"
        '
        'LabelX30
        '
        Me.LabelX30.BackColor = System.Drawing.Color.Transparent
        Me.LabelX30.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX30.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX30.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX30.Location = New System.Drawing.Point(7, 23)
        Me.LabelX30.Name = "LabelX30"
        Me.LabelX30.Size = New System.Drawing.Size(68, 18)
        Me.LabelX30.Symbol = ""
        Me.LabelX30.SymbolSize = 10.0!
        Me.LabelX30.TabIndex = 156
        Me.LabelX30.Text = "전화번호"
        '
        'LabelX31
        '
        Me.LabelX31.BackColor = System.Drawing.Color.Transparent
        Me.LabelX31.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX31.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX31.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LabelX31.Location = New System.Drawing.Point(7, 5)
        Me.LabelX31.Name = "LabelX31"
        Me.LabelX31.Size = New System.Drawing.Size(68, 18)
        Me.LabelX31.Symbol = ""
        Me.LabelX31.SymbolSize = 10.0!
        Me.LabelX31.TabIndex = 155
        Me.LabelX31.Text = "주민번호"
        '
        'SuperTabItem8
        '
        Me.SuperTabItem8.AttachedControl = Me.SuperTabControlPanel28
        Me.SuperTabItem8.GlobalItem = False
        Me.SuperTabItem8.Name = "SuperTabItem8"
        Me.SuperTabItem8.Text = "인적"
        '
        'txt_SmartCheck
        '
        Me.txt_SmartCheck.Border.Class = "TextBoxBorder"
        Me.txt_SmartCheck.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_SmartCheck.Location = New System.Drawing.Point(18, 9)
        Me.txt_SmartCheck.Name = "txt_SmartCheck"
        Me.txt_SmartCheck.PreventEnterBeep = True
        Me.txt_SmartCheck.Size = New System.Drawing.Size(10, 21)
        Me.txt_SmartCheck.TabIndex = 0
        Me.txt_SmartCheck.Visible = False
        '
        'txt_Joje
        '
        Me.txt_Joje.Border.Class = "TextBoxBorder"
        Me.txt_Joje.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Joje.Location = New System.Drawing.Point(7, 9)
        Me.txt_Joje.Name = "txt_Joje"
        Me.txt_Joje.PreventEnterBeep = True
        Me.txt_Joje.Size = New System.Drawing.Size(10, 21)
        Me.txt_Joje.TabIndex = 157
        Me.txt_Joje.Visible = False
        '
        'btn_mState
        '
        Me.btn_mState.ImagePaddingHorizontal = 30
        Me.btn_mState.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.btn_mState.Name = "btn_mState"
        Me.btn_mState.Symbol = ""
        Me.btn_mState.Text = "현황조회"
        '
        'ButtonItem31
        '
        Me.ButtonItem31.Name = "ButtonItem31"
        Me.ButtonItem31.Text = "물리치료스케줄현황"
        '
        'ButtonItem29
        '
        Me.ButtonItem29.Name = "ButtonItem29"
        Me.ButtonItem29.Text = "외출/외박리스트"
        '
        'ButtonItem27
        '
        Me.ButtonItem27.Name = "ButtonItem27"
        Me.ButtonItem27.Text = "발병리스트"
        '
        'ButtonItem28
        '
        Me.ButtonItem28.Name = "ButtonItem28"
        Me.ButtonItem28.Text = "환자처방리스트"
        '
        'ButtonItem26
        '
        Me.ButtonItem26.BeginGroup = True
        Me.ButtonItem26.Name = "ButtonItem26"
        Me.ButtonItem26.Text = "지시오더리스트"
        '
        'ButtonItem23
        '
        Me.ButtonItem23.Name = "ButtonItem23"
        Me.ButtonItem23.Text = "병실현황"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.pnl_sub1)
        Me.PanelEx2.Controls.Add(Me.pnl_sub2)
        Me.PanelEx2.Controls.Add(Me.PanelEx4)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx2.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(1231, 191)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 1
        Me.PanelEx2.Text = "PanelEx2"
        '
        'pnl_sub1
        '
        Me.pnl_sub1.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_sub1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_sub1.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnl_sub1.Controls.Add(Me.pnl_SKcode)
        Me.pnl_sub1.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_sub1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_sub1.Location = New System.Drawing.Point(354, 0)
        Me.pnl_sub1.Name = "pnl_sub1"
        Me.pnl_sub1.Size = New System.Drawing.Size(392, 191)
        Me.pnl_sub1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_sub1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_sub1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_sub1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_sub1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnl_sub1.Style.GradientAngle = 90
        Me.pnl_sub1.TabIndex = 4
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_Viewer)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_Gumsa)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_Xray)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_Pandok)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_bloodIn)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSelf)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_WardRecord)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_Field)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 159)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(392, 32)
        Me.FlowLayoutPanel1.TabIndex = 3
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'btn_Viewer
        '
        Me.btn_Viewer.BackColor = System.Drawing.Color.LimeGreen
        Me.btn_Viewer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Viewer.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btn_Viewer.Location = New System.Drawing.Point(7, 4)
        Me.btn_Viewer.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_Viewer.Name = "btn_Viewer"
        Me.btn_Viewer.Size = New System.Drawing.Size(69, 24)
        Me.btn_Viewer.TabIndex = 273
        Me.btn_Viewer.Text = "EMR뷰어"
        Me.btn_Viewer.UseVisualStyleBackColor = False
        '
        'btn_Gumsa
        '
        Me.btn_Gumsa.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Gumsa.Location = New System.Drawing.Point(78, 4)
        Me.btn_Gumsa.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_Gumsa.Name = "btn_Gumsa"
        Me.btn_Gumsa.Size = New System.Drawing.Size(36, 24)
        Me.btn_Gumsa.TabIndex = 269
        Me.btn_Gumsa.Text = "검사"
        Me.btn_Gumsa.TextColor = System.Drawing.Color.White
        '
        'btn_Xray
        '
        Me.btn_Xray.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Xray.Location = New System.Drawing.Point(116, 4)
        Me.btn_Xray.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_Xray.Name = "btn_Xray"
        Me.btn_Xray.Size = New System.Drawing.Size(36, 24)
        Me.btn_Xray.TabIndex = 270
        Me.btn_Xray.Text = "방사"
        Me.btn_Xray.TextColor = System.Drawing.Color.White
        '
        'btn_Pandok
        '
        Me.btn_Pandok.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Pandok.Location = New System.Drawing.Point(154, 4)
        Me.btn_Pandok.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_Pandok.Name = "btn_Pandok"
        Me.btn_Pandok.Size = New System.Drawing.Size(36, 24)
        Me.btn_Pandok.TabIndex = 271
        Me.btn_Pandok.Text = "판독"
        Me.btn_Pandok.TextColor = System.Drawing.Color.White
        '
        'btn_bloodIn
        '
        Me.btn_bloodIn.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_bloodIn.Location = New System.Drawing.Point(192, 4)
        Me.btn_bloodIn.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_bloodIn.Name = "btn_bloodIn"
        Me.btn_bloodIn.Size = New System.Drawing.Size(36, 24)
        Me.btn_bloodIn.TabIndex = 272
        Me.btn_bloodIn.Text = "수혈"
        Me.btn_bloodIn.TextColor = System.Drawing.Color.White
        '
        'btnSelf
        '
        Me.btnSelf.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSelf.Location = New System.Drawing.Point(230, 4)
        Me.btnSelf.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSelf.Name = "btnSelf"
        Me.btnSelf.Size = New System.Drawing.Size(44, 24)
        Me.btnSelf.TabIndex = 273
        Me.btnSelf.Text = "지참약"
        Me.btnSelf.TextColor = System.Drawing.Color.White
        '
        'btn_WardRecord
        '
        Me.btn_WardRecord.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WardRecord.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_WardRecord.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_WardRecord.Location = New System.Drawing.Point(276, 4)
        Me.btn_WardRecord.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_WardRecord.Name = "btn_WardRecord"
        Me.btn_WardRecord.Size = New System.Drawing.Size(42, 24)
        Me.btn_WardRecord.TabIndex = 274
        Me.btn_WardRecord.Text = "기록지"
        Me.btn_WardRecord.TextColor = System.Drawing.Color.White
        '
        'btn_Field
        '
        Me.btn_Field.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Field.Location = New System.Drawing.Point(320, 4)
        Me.btn_Field.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_Field.Name = "btn_Field"
        Me.btn_Field.Size = New System.Drawing.Size(59, 23)
        Me.btn_Field.TabIndex = 270
        Me.btn_Field.Text = "서식관리"
        Me.btn_Field.TextColor = System.Drawing.Color.White
        '
        'pnl_SKcode
        '
        Me.pnl_SKcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_SKcode.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_SKcode.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_SKcode.Controls.Add(Me.txt_Jungsang)
        Me.pnl_SKcode.Controls.Add(Me.txt_Joje)
        Me.pnl_SKcode.Controls.Add(Me.txt_SmartCheck)
        Me.pnl_SKcode.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_SKcode.Location = New System.Drawing.Point(5, 4)
        Me.pnl_SKcode.Name = "pnl_SKcode"
        Me.pnl_SKcode.Size = New System.Drawing.Size(382, 154)
        Me.pnl_SKcode.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_SKcode.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.pnl_SKcode.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_SKcode.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_SKcode.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnl_SKcode.Style.GradientAngle = 90
        Me.pnl_SKcode.TabIndex = 65
        Me.pnl_SKcode.Text = "pnl_SKcode"
        '
        'txt_Jungsang
        '
        Me.txt_Jungsang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Jungsang.Location = New System.Drawing.Point(225, 9)
        Me.txt_Jungsang.Name = "txt_Jungsang"
        Me.txt_Jungsang.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\f" &
    "charset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txt_Jungsang.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txt_Jungsang.Size = New System.Drawing.Size(149, 27)
        Me.txt_Jungsang.TabIndex = 100
        Me.txt_Jungsang.Visible = False
        '
        'pnl_sub2
        '
        Me.pnl_sub2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_sub2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_sub2.Controls.Add(Me.pnlSetting)
        Me.pnl_sub2.Controls.Add(Me.sTab_etc)
        Me.pnl_sub2.Controls.Add(Me.LabelX20)
        Me.pnl_sub2.Controls.Add(Me.txt_jinryoChamgo)
        Me.pnl_sub2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_sub2.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnl_sub2.Location = New System.Drawing.Point(746, 0)
        Me.pnl_sub2.Name = "pnl_sub2"
        Me.pnl_sub2.Size = New System.Drawing.Size(485, 191)
        Me.pnl_sub2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_sub2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_sub2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_sub2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_sub2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnl_sub2.Style.GradientAngle = 90
        Me.pnl_sub2.TabIndex = 8
        '
        'pnlSetting
        '
        Me.pnlSetting.BackColor = System.Drawing.Color.SeaShell
        Me.pnlSetting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSetting.Controls.Add(Me.pnlHistorySet)
        Me.pnlSetting.Controls.Add(Me.btnActingTimeSetting)
        Me.pnlSetting.Controls.Add(Me.chkNotSelf)
        Me.pnlSetting.Controls.Add(Me.chkUseBlink)
        Me.pnlSetting.Controls.Add(Me.btnSettingSave)
        Me.pnlSetting.Controls.Add(Me.chkBSname)
        Me.pnlSetting.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSetting.Location = New System.Drawing.Point(283, 0)
        Me.pnlSetting.Name = "pnlSetting"
        Me.pnlSetting.Size = New System.Drawing.Size(202, 191)
        Me.pnlSetting.TabIndex = 0
        Me.pnlSetting.Visible = False
        '
        'pnlHistorySet
        '
        Me.pnlHistorySet.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlHistorySet.Controls.Add(Me.cmbHistorySet)
        Me.pnlHistorySet.Controls.Add(Me.LabelControl2)
        Me.pnlHistorySet.Location = New System.Drawing.Point(3, 89)
        Me.pnlHistorySet.Name = "pnlHistorySet"
        Me.pnlHistorySet.Size = New System.Drawing.Size(186, 41)
        Me.pnlHistorySet.TabIndex = 15
        '
        'cmbHistorySet
        '
        Me.cmbHistorySet.Location = New System.Drawing.Point(26, 19)
        Me.cmbHistorySet.Name = "cmbHistorySet"
        Me.cmbHistorySet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbHistorySet.Properties.Items.AddRange(New Object() {"설정안함", "현재일자까지", "현재일자이후"})
        Me.cmbHistorySet.Size = New System.Drawing.Size(123, 18)
        Me.cmbHistorySet.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(26, 4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(92, 12)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "과거력 표시 설정"
        '
        'btnActingTimeSetting
        '
        Me.btnActingTimeSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActingTimeSetting.Location = New System.Drawing.Point(10, 130)
        Me.btnActingTimeSetting.Name = "btnActingTimeSetting"
        Me.btnActingTimeSetting.Size = New System.Drawing.Size(175, 29)
        Me.btnActingTimeSetting.TabIndex = 14
        Me.btnActingTimeSetting.Text = "액팅 시간 설정"
        Me.btnActingTimeSetting.UseVisualStyleBackColor = True
        '
        'chkNotSelf
        '
        Me.chkNotSelf.AutoSize = True
        Me.chkNotSelf.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNotSelf.Location = New System.Drawing.Point(10, 69)
        Me.chkNotSelf.Name = "chkNotSelf"
        Me.chkNotSelf.Size = New System.Drawing.Size(175, 18)
        Me.chkNotSelf.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkNotSelf.TabIndex = 6
        Me.chkNotSelf.Text = "약수가 조회시 지참약 제외"
        '
        'chkUseBlink
        '
        Me.chkUseBlink.AutoSize = True
        Me.chkUseBlink.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkUseBlink.Location = New System.Drawing.Point(10, 45)
        Me.chkUseBlink.Name = "chkUseBlink"
        Me.chkUseBlink.Size = New System.Drawing.Size(187, 18)
        Me.chkUseBlink.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkUseBlink.TabIndex = 4
        Me.chkUseBlink.Text = "처방내역 하단탭 깜박임 사용"
        '
        'btnSettingSave
        '
        Me.btnSettingSave.Location = New System.Drawing.Point(147, 161)
        Me.btnSettingSave.Name = "btnSettingSave"
        Me.btnSettingSave.Size = New System.Drawing.Size(48, 24)
        Me.btnSettingSave.TabIndex = 1
        Me.btnSettingSave.Text = "저장"
        Me.btnSettingSave.UseVisualStyleBackColor = True
        '
        'chkBSname
        '
        Me.chkBSname.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBSname.Location = New System.Drawing.Point(10, 21)
        Me.chkBSname.Name = "chkBSname"
        Me.chkBSname.Size = New System.Drawing.Size(165, 18)
        Me.chkBSname.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBSname.TabIndex = 0
        Me.chkBSname.Text = "병실정보 병실명으로 표기"
        '
        'sTab_etc
        '
        Me.sTab_etc.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.sTab_etc.ControlBox.MenuBox.Name = ""
        Me.sTab_etc.ControlBox.MenuBox.Visible = False
        Me.sTab_etc.ControlBox.Name = ""
        Me.sTab_etc.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.sTab_etc.ControlBox.MenuBox, Me.sTab_etc.ControlBox.CloseBox})
        Me.sTab_etc.Controls.Add(Me.SuperTabControlPanel15)
        Me.sTab_etc.Controls.Add(Me.SuperTabControlPanel24)
        Me.sTab_etc.Controls.Add(Me.TabPl_Food)
        Me.sTab_etc.Controls.Add(Me.SuperTabControlPanel16)
        Me.sTab_etc.Controls.Add(Me.SuperTabControlPanel23)
        Me.sTab_etc.Controls.Add(Me.SuperTabControlPanel17)
        Me.sTab_etc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sTab_etc.Location = New System.Drawing.Point(0, 0)
        Me.sTab_etc.Name = "sTab_etc"
        Me.sTab_etc.ReorderTabsEnabled = True
        Me.sTab_etc.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTab_etc.SelectedTabIndex = 0
        Me.sTab_etc.Size = New System.Drawing.Size(485, 191)
        Me.sTab_etc.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.sTab_etc.TabIndex = 0
        Me.sTab_etc.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem16, Me.SuperTabItem17, Me.SuperTabItem2, Me.btn_Consultation, Me.btnDementia, Me.btn환자안전사고보고})
        SuperTabLinearGradientColorTable1.Colors = New System.Drawing.Color() {System.Drawing.Color.Transparent}
        SuperTabColorTable1.Background = SuperTabLinearGradientColorTable1
        Me.sTab_etc.TabStripColor = SuperTabColorTable1
        Me.sTab_etc.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.WinMediaPlayer12
        Me.sTab_etc.TabVerticalSpacing = 1
        Me.sTab_etc.Text = "SuperTabControl3"
        '
        'SuperTabControlPanel15
        '
        Me.SuperTabControlPanel15.Controls.Add(Me.TableLayoutPanel1)
        Me.SuperTabControlPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel15.Location = New System.Drawing.Point(0, 24)
        Me.SuperTabControlPanel15.Name = "SuperTabControlPanel15"
        Me.SuperTabControlPanel15.Size = New System.Drawing.Size(485, 167)
        Me.SuperTabControlPanel15.TabIndex = 1
        Me.SuperTabControlPanel15.TabItem = Me.SuperTabItem16
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FirstCC, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_WardMemo, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX21, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX9, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX11, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Txt_Special, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(485, 167)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'txt_FirstCC
        '
        '
        '
        '
        Me.txt_FirstCC.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txt_FirstCC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_FirstCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_FirstCC.Location = New System.Drawing.Point(184, 3)
        Me.txt_FirstCC.Name = "txt_FirstCC"
        Me.txt_FirstCC.ReadOnly = True
        Me.txt_FirstCC.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\f" &
    "charset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txt_FirstCC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.txt_FirstCC.Size = New System.Drawing.Size(135, 161)
        Me.txt_FirstCC.TabIndex = 99
        '
        'LabelX21
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelX21.FontBold = True
        Me.LabelX21.ForeColor = System.Drawing.Color.Black
        Me.LabelX21.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.LabelX21.Location = New System.Drawing.Point(3, 3)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(14, 161)
        Me.LabelX21.Symbol = ""
        Me.LabelX21.SymbolSize = 10.0!
        Me.LabelX21.TabIndex = 57
        Me.LabelX21.Text = "특" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "이" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "사" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "항"
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelX9.FontBold = True
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.LabelX9.Location = New System.Drawing.Point(164, 3)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(14, 161)
        Me.LabelX9.Symbol = ""
        Me.LabelX9.SymbolSize = 10.0!
        Me.LabelX9.TabIndex = 57
        Me.LabelX9.Text = "주" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "요" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "증" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "상"
        '
        'LabelX11
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelX11.FontBold = True
        Me.LabelX11.ForeColor = System.Drawing.Color.Black
        Me.LabelX11.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.LabelX11.Location = New System.Drawing.Point(325, 3)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(14, 161)
        Me.LabelX11.Symbol = ""
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 57
        Me.LabelX11.Text = "병" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "동" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "메" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "모"
        '
        'SuperTabItem16
        '
        Me.SuperTabItem16.AttachedControl = Me.SuperTabControlPanel15
        Me.SuperTabItem16.GlobalItem = False
        Me.SuperTabItem16.Name = "SuperTabItem16"
        Me.SuperTabItem16.Text = "전달사항"
        '
        'SuperTabControlPanel24
        '
        Me.SuperTabControlPanel24.Controls.Add(Me.OpenDateInput)
        Me.SuperTabControlPanel24.Controls.Add(Me.Bar1)
        Me.SuperTabControlPanel24.Controls.Add(Me.txt_Pod)
        Me.SuperTabControlPanel24.Controls.Add(Me.LabelX19)
        Me.SuperTabControlPanel24.Controls.Add(Me.LabelX17)
        Me.SuperTabControlPanel24.Controls.Add(Me.txt_Diagnosis)
        Me.SuperTabControlPanel24.Controls.Add(Me.LabelX6)
        Me.SuperTabControlPanel24.Controls.Add(Me.LabelX7)
        Me.SuperTabControlPanel24.Controls.Add(Me.txt_Operation)
        Me.SuperTabControlPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel24.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel24.Name = "SuperTabControlPanel24"
        Me.SuperTabControlPanel24.Size = New System.Drawing.Size(476, 156)
        Me.SuperTabControlPanel24.TabIndex = 0
        Me.SuperTabControlPanel24.TabItem = Me.SuperTabItem2
        '
        'OpenDateInput
        '
        '
        '
        '
        Me.OpenDateInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.OpenDateInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpenDateInput.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.OpenDateInput.ButtonDropDown.Visible = True
        Me.OpenDateInput.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.OpenDateInput.IsPopupCalendarOpen = False
        Me.OpenDateInput.Location = New System.Drawing.Point(87, 29)
        '
        '
        '
        Me.OpenDateInput.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpenDateInput.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.OpenDateInput.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.OpenDateInput.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpenDateInput.MonthCalendar.DisplayMonth = New Date(2018, 4, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.OpenDateInput.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.OpenDateInput.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.OpenDateInput.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.OpenDateInput.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpenDateInput.MonthCalendar.TodayButtonVisible = True
        Me.OpenDateInput.Name = "dt_Opymd"
        Me.OpenDateInput.Size = New System.Drawing.Size(116, 21)
        Me.OpenDateInput.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OpenDateInput.TabIndex = 3
        Me.OpenDateInput.Value = New Date(2018, 4, 19, 8, 42, 19, 0)
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.Bar1.Font = New System.Drawing.Font("맑은 고딕", 9.0!)
        Me.Bar1.IsMaximized = False
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_sJindanSave})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(476, 23)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 78
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'btn_sJindanSave
        '
        Me.btn_sJindanSave.ImagePaddingHorizontal = 9
        Me.btn_sJindanSave.ImagePaddingVertical = 2
        Me.btn_sJindanSave.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_sJindanSave.Name = "btn_sJindanSave"
        Me.btn_sJindanSave.Text = "저장"
        '
        'txt_Pod
        '
        Me.txt_Pod.Border.Class = "TextBoxBorder"
        Me.txt_Pod.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Pod.Location = New System.Drawing.Point(261, 29)
        Me.txt_Pod.Name = "txt_Pod"
        Me.txt_Pod.PreventEnterBeep = True
        Me.txt_Pod.ReadOnly = True
        Me.txt_Pod.Size = New System.Drawing.Size(33, 21)
        Me.txt_Pod.TabIndex = 77
        '
        'LabelX19
        '
        Me.LabelX19.AutoSize = True
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.FontBold = True
        Me.LabelX19.ForeColor = System.Drawing.Color.Black
        Me.LabelX19.Location = New System.Drawing.Point(209, 32)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(57, 18)
        Me.LabelX19.Symbol = ""
        Me.LabelX19.SymbolSize = 10.0!
        Me.LabelX19.TabIndex = 57
        Me.LabelX19.Text = "POD"
        '
        'LabelX17
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.FontBold = True
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Location = New System.Drawing.Point(7, 32)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(71, 21)
        Me.LabelX17.Symbol = ""
        Me.LabelX17.SymbolSize = 10.0!
        Me.LabelX17.TabIndex = 57
        Me.LabelX17.Text = "수술일자"
        '
        'txt_Diagnosis
        '
        Me.txt_Diagnosis.Border.Class = "TextBoxBorder"
        Me.txt_Diagnosis.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Diagnosis.Location = New System.Drawing.Point(87, 53)
        Me.txt_Diagnosis.Multiline = True
        Me.txt_Diagnosis.Name = "txt_Diagnosis"
        Me.txt_Diagnosis.PreventEnterBeep = True
        Me.txt_Diagnosis.Size = New System.Drawing.Size(375, 45)
        Me.txt_Diagnosis.TabIndex = 55
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.FontBold = True
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(7, 56)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(71, 21)
        Me.LabelX6.Symbol = ""
        Me.LabelX6.SymbolSize = 10.0!
        Me.LabelX6.TabIndex = 57
        Me.LabelX6.Text = "진 단 명"
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.FontBold = True
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(7, 104)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(71, 21)
        Me.LabelX7.Symbol = ""
        Me.LabelX7.SymbolSize = 10.0!
        Me.LabelX7.TabIndex = 57
        Me.LabelX7.Text = "수 술 명"
        '
        'txt_Operation
        '
        Me.txt_Operation.Border.Class = "TextBoxBorder"
        Me.txt_Operation.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Operation.Location = New System.Drawing.Point(87, 101)
        Me.txt_Operation.Multiline = True
        Me.txt_Operation.Name = "txt_Operation"
        Me.txt_Operation.PreventEnterBeep = True
        Me.txt_Operation.Size = New System.Drawing.Size(375, 51)
        Me.txt_Operation.TabIndex = 55
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel24
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "진단/수술명"
        '
        'TabPl_Food
        '
        Me.TabPl_Food.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPl_Food.Location = New System.Drawing.Point(0, 26)
        Me.TabPl_Food.Name = "TabPl_Food"
        Me.TabPl_Food.Size = New System.Drawing.Size(476, 156)
        Me.TabPl_Food.TabIndex = 0
        Me.TabPl_Food.TabItem = Me.SuperTabItem17
        '
        'SuperTabItem17
        '
        Me.SuperTabItem17.AttachedControl = Me.TabPl_Food
        Me.SuperTabItem17.GlobalItem = False
        Me.SuperTabItem17.Name = "SuperTabItem17"
        Me.SuperTabItem17.Text = "식이"
        '
        'SuperTabControlPanel16
        '
        Me.SuperTabControlPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel16.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel16.Name = "SuperTabControlPanel16"
        Me.SuperTabControlPanel16.Size = New System.Drawing.Size(485, 191)
        Me.SuperTabControlPanel16.TabIndex = 0
        '
        'SuperTabControlPanel17
        '
        Me.SuperTabControlPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel17.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControlPanel17.Name = "SuperTabControlPanel17"
        Me.SuperTabControlPanel17.Size = New System.Drawing.Size(485, 191)
        Me.SuperTabControlPanel17.TabIndex = 0
        '
        'btn_Consultation
        '
        Me.btn_Consultation.BeginGroup = True
        Me.btn_Consultation.Name = "btn_Consultation"
        Me.btn_Consultation.Text = "참고"
        '
        'btnDementia
        '
        Me.btnDementia.Name = "btnDementia"
        Me.btnDementia.Text = "치매"
        '
        'btn환자안전사고보고
        '
        Me.btn환자안전사고보고.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn환자안전사고보고.Name = "btn환자안전사고보고"
        Me.btn환자안전사고보고.Text = "환자안전사고보고"
        '
        'LabelX20
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.FontBold = True
        Me.LabelX20.ForeColor = System.Drawing.Color.Black
        Me.LabelX20.Location = New System.Drawing.Point(93, 28)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(71, 21)
        Me.LabelX20.Symbol = ""
        Me.LabelX20.SymbolSize = 10.0!
        Me.LabelX20.TabIndex = 61
        Me.LabelX20.Text = "의사전달"
        '
        'txt_jinryoChamgo
        '
        '
        '
        '
        Me.txt_jinryoChamgo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txt_jinryoChamgo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_jinryoChamgo.Location = New System.Drawing.Point(93, 55)
        Me.txt_jinryoChamgo.Name = "txt_jinryoChamgo"
        Me.txt_jinryoChamgo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fnil\f" &
    "charset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.26100}\viewkind4\uc1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txt_jinryoChamgo.Size = New System.Drawing.Size(130, 113)
        Me.txt_jinryoChamgo.TabIndex = 69
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.pnl_Calendar)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx4.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(354, 191)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 0
        Me.PanelEx4.Text = "달력"
        '
        'pnl_Calendar
        '
        Me.pnl_Calendar.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_Calendar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_Calendar.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Calendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Calendar.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Calendar.Name = "pnl_Calendar"
        Me.pnl_Calendar.Size = New System.Drawing.Size(354, 191)
        Me.pnl_Calendar.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_Calendar.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnl_Calendar.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnl_Calendar.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_Calendar.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnl_Calendar.Style.GradientAngle = 90
        Me.pnl_Calendar.TabIndex = 4
        Me.pnl_Calendar.Text = "PanelEx7"
        '
        'ComboItem10
        '
        Me.ComboItem10.Text = "6"
        '
        'ComboItem11
        '
        Me.ComboItem11.Text = "7"
    End Sub
End Class
