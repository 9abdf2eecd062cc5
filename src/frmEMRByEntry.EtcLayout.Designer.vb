Partial Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim cspEnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Me.btn_Font_U.Symbol = ChrW(61645)
        Me.btn_Font_U.SymbolSize = 12.0!
        Me.btn_Font_U.TabIndex = 14
        Me.btn_Font_I.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_I.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Font_I.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_I.Location = New System.Drawing.Point(220, 0)
        Me.btn_Font_I.Name = "btn_Font_I"
        Me.btn_Font_I.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_I.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_Font_I.Symbol = ChrW(61491)
        Me.btn_Font_I.SymbolSize = 12.0!
        Me.btn_Font_I.TabIndex = 13
        Me.btn_Font_B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_B.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Font_B.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_B.Location = New System.Drawing.Point(195, 0)
        Me.btn_Font_B.Name = "btn_Font_B"
        Me.btn_Font_B.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_B.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_Font_B.Symbol = ChrW(61490)
        Me.btn_Font_B.SymbolSize = 12.0!
        Me.btn_Font_B.TabIndex = 12
        Me.Panel3.Controls.Add(Me.cmbFontStyle)
        Me.Panel3.Controls.Add(Me.iiFontSize)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(195, 25)
        Me.Panel3.TabIndex = 11
        Me.cmbFontStyle.DisplayMember = "Text"
        Me.cmbFontStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFontStyle.FormattingEnabled = True
        Me.cmbFontStyle.ItemHeight = 15
        Me.cmbFontStyle.Location = New System.Drawing.Point(5, 2)
        Me.cmbFontStyle.Name = "cmbFontStyle"
        Me.cmbFontStyle.Size = New System.Drawing.Size(132, 21)
        Me.cmbFontStyle.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmbFontStyle.TabIndex = 4
        '
        'iiFontSize
        '
        '
        '
        '
        Me.iiFontSize.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiFontSize.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiFontSize.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiFontSize.Location = New System.Drawing.Point(140, 2)
        Me.iiFontSize.MaxValue = 100
        Me.iiFontSize.MinValue = 1
        Me.iiFontSize.Name = "iiFontSize"
        Me.iiFontSize.ShowUpDown = True
        Me.iiFontSize.Size = New System.Drawing.Size(52, 21)
        Me.iiFontSize.TabIndex = 5
        Me.iiFontSize.Value = 9
        '
        'stabi_Etc_Memo
        '
        Me.stabi_Etc_Memo.AttachedControl = Me.pnl_Etc_Memo
        Me.stabi_Etc_Memo.Name = "stabi_Etc_Memo"
        Me.stabi_Etc_Memo.Text = "전달사항"
        '
        'pnl_Etc_HbA1c
        '
        Me.pnl_Etc_HbA1c.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Etc_HbA1c.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Etc_HbA1c.Location = New System.Drawing.Point(0, 25)
        Me.pnl_Etc_HbA1c.Name = "pnl_Etc_HbA1c"
        Me.pnl_Etc_HbA1c.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_Etc_HbA1c.Size = New System.Drawing.Size(414, 214)
        '
        '
        '
        Me.pnl_Etc_HbA1c.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_Etc_HbA1c.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Etc_HbA1c.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_Etc_HbA1c.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_Etc_HbA1c.Style.GradientAngle = 90
        Me.pnl_Etc_HbA1c.TabIndex = 17
        Me.pnl_Etc_HbA1c.TabItem = Me.stabi_Etc_HbA1c
        '
        'stabi_Etc_HbA1c
        '
        Me.stabi_Etc_HbA1c.AttachedControl = Me.pnl_Etc_HbA1c
        Me.stabi_Etc_HbA1c.Name = "stabi_Etc_HbA1c"
        Me.stabi_Etc_HbA1c.Text = "HbA1c"
        '
        'pnl_Etc_Dementia
        '
        Me.pnl_Etc_Dementia.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Etc_Dementia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Etc_Dementia.Location = New System.Drawing.Point(0, 25)
        Me.pnl_Etc_Dementia.Name = "pnl_Etc_Dementia"
        Me.pnl_Etc_Dementia.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_Etc_Dementia.Size = New System.Drawing.Size(414, 214)
        '
        '
        '
        Me.pnl_Etc_Dementia.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_Etc_Dementia.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Etc_Dementia.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_Etc_Dementia.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_Etc_Dementia.Style.GradientAngle = 90
        Me.pnl_Etc_Dementia.TabIndex = 13
        Me.pnl_Etc_Dementia.TabItem = Me.stabi_Etc_Dementia
        '
        'stabi_Etc_Dementia
        '
        Me.stabi_Etc_Dementia.AttachedControl = Me.pnl_Etc_Dementia
        Me.stabi_Etc_Dementia.Name = "stabi_Etc_Dementia"
        Me.stabi_Etc_Dementia.Text = "치매검사결과"
        '
        'pnl_Etc_Susul
        '
        Me.pnl_Etc_Susul.Controls.Add(Me.TableLayoutPanel2)
        Me.pnl_Etc_Susul.Controls.Add(Me.Panel1)
        Me.pnl_Etc_Susul.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Etc_Susul.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Etc_Susul.Location = New System.Drawing.Point(0, 25)
        Me.pnl_Etc_Susul.Name = "pnl_Etc_Susul"
        Me.pnl_Etc_Susul.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_Etc_Susul.Size = New System.Drawing.Size(414, 214)
        '
        '
        '
        Me.pnl_Etc_Susul.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_Etc_Susul.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Etc_Susul.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_Etc_Susul.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_Etc_Susul.Style.GradientAngle = 90
        Me.pnl_Etc_Susul.TabIndex = 9
        Me.pnl_Etc_Susul.TabItem = Me.stabi_Etc_Susul
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_Operation, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txt_Diagnosis, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 32)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(412, 181)
        Me.TableLayoutPanel2.TabIndex = 104
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label20.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(23, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label20.Size = New System.Drawing.Size(44, 90)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "진단명"
        '
        'txt_Operation
        '
        '
        '
        '
        Me.txt_Operation.Border.Class = "TextBoxBorder"
        Me.txt_Operation.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Operation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Operation.Location = New System.Drawing.Point(73, 93)
        Me.txt_Operation.Multiline = True
        Me.txt_Operation.Name = "txt_Operation"
        Me.txt_Operation.PreventEnterBeep = True
        Me.txt_Operation.Size = New System.Drawing.Size(336, 85)
        Me.txt_Operation.TabIndex = 57
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label21.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(23, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label21.Size = New System.Drawing.Size(44, 91)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "수술명"
        '
        'txt_Diagnosis
        '
        '
        '
        '
        Me.txt_Diagnosis.Border.Class = "TextBoxBorder"
        Me.txt_Diagnosis.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Diagnosis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Diagnosis.Location = New System.Drawing.Point(73, 3)
        Me.txt_Diagnosis.Multiline = True
        Me.txt_Diagnosis.Name = "txt_Diagnosis"
        Me.txt_Diagnosis.PreventEnterBeep = True
        Me.txt_Diagnosis.Size = New System.Drawing.Size(336, 84)
        Me.txt_Diagnosis.TabIndex = 56
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSave_stab_Etc_Jindan)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.dt_Opymd)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txt_POD)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(412, 31)
        Me.Panel1.TabIndex = 103
        '
        'btnSave_stab_Etc_Jindan
        '
        Me.btnSave_stab_Etc_Jindan.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave_stab_Etc_Jindan.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnSave_stab_Etc_Jindan.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSave_stab_Etc_Jindan.Location = New System.Drawing.Point(288, 5)
        Me.btnSave_stab_Etc_Jindan.Name = "btnSave_stab_Etc_Jindan"
        Me.btnSave_stab_Etc_Jindan.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSave_stab_Etc_Jindan.Size = New System.Drawing.Size(49, 21)
        Me.btnSave_stab_Etc_Jindan.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnSave_stab_Etc_Jindan.TabIndex = 61
        Me.btnSave_stab_Etc_Jindan.Text = "저장"
        Me.btnSave_stab_Etc_Jindan.TextColor = System.Drawing.Color.White
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(10, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 12)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "수술일자"
        '
        'dt_Opymd
        '
        Me.dt_Opymd.AllowEmptyState = False
        '
        '
        '
        Me.dt_Opymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dt_Opymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dt_Opymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dt_Opymd.ButtonDropDown.Visible = True
        Me.dt_Opymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dt_Opymd.IsPopupCalendarOpen = False
        Me.dt_Opymd.Location = New System.Drawing.Point(73, 5)
        '
        '
        '
        Me.dt_Opymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_Opymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dt_Opymd.MonthCalendar.ClearButtonVisible = True
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dt_Opymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_Opymd.MonthCalendar.DisplayMonth = New Date(2018, 4, 1, 0, 0, 0, 0)
        Me.dt_Opymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dt_Opymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_Opymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dt_Opymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_Opymd.MonthCalendar.TodayButtonVisible = True
        Me.dt_Opymd.Name = "dt_Opymd"
        Me.dt_Opymd.Size = New System.Drawing.Size(121, 21)
        Me.dt_Opymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.dt_Opymd.TabIndex = 4
        Me.dt_Opymd.Value = New Date(2018, 4, 19, 8, 42, 19, 0)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(200, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 12)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "POD"
        '
        'txt_POD
        '
        '
        '
        '
        Me.txt_POD.Border.Class = "TextBoxBorder"
        Me.txt_POD.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_POD.Location = New System.Drawing.Point(239, 5)
        Me.txt_POD.Name = "txt_POD"
        Me.txt_POD.PreventEnterBeep = True
        Me.txt_POD.Size = New System.Drawing.Size(45, 21)
        Me.txt_POD.TabIndex = 6
        '
        'stabi_Etc_Susul
        '
        Me.stabi_Etc_Susul.AttachedControl = Me.pnl_Etc_Susul
        Me.stabi_Etc_Susul.Name = "stabi_Etc_Susul"
        Me.stabi_Etc_Susul.Text = "진단/수술명"
        '
        'pnl_Etc_Skcode
        '
        Me.pnl_Etc_Skcode.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Etc_Skcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Etc_Skcode.Location = New System.Drawing.Point(0, 25)
        Me.pnl_Etc_Skcode.Name = "pnl_Etc_Skcode"
        Me.pnl_Etc_Skcode.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_Etc_Skcode.Size = New System.Drawing.Size(414, 214)
        '
        '
        '
        Me.pnl_Etc_Skcode.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_Etc_Skcode.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Etc_Skcode.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_Etc_Skcode.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_Etc_Skcode.Style.GradientAngle = 90
        Me.pnl_Etc_Skcode.TabIndex = 5
        Me.pnl_Etc_Skcode.TabItem = Me.stabi_Etc_SkCode
        '
        'stabi_Etc_SkCode
        '
        Me.stabi_Etc_SkCode.AttachedControl = Me.pnl_Etc_Skcode
        Me.stabi_Etc_SkCode.Name = "stabi_Etc_SkCode"
        Me.stabi_Etc_SkCode.Text = "상병"
        '
        'Splitter4
        '
        Me.Splitter4.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter4.Location = New System.Drawing.Point(0, 239)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(414, 2)
        Me.Splitter4.TabIndex = 13
        Me.Splitter4.TabStop = False
        '
        'pnlFood
        '
        Me.pnlFood.Controls.Add(Me.btnDeDiaper)
        Me.pnlFood.Controls.Add(Me.pnlSave)
        Me.pnlFood.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFood.Location = New System.Drawing.Point(0, 241)
        Me.pnlFood.Name = "pnlFood"
        Me.pnlFood.Size = New System.Drawing.Size(414, 127)
        Me.pnlFood.TabIndex = 12
        '
        'btnDeDiaper
        '
        Me.btnDeDiaper.Location = New System.Drawing.Point(1, 0)
        Me.btnDeDiaper.Name = "btnDeDiaper"
        Me.btnDeDiaper.Size = New System.Drawing.Size(92, 23)
        Me.btnDeDiaper.TabIndex = 8
        Me.btnDeDiaper.Text = "탈기저귀훈련"
        Me.btnDeDiaper.Visible = False
        '
        'pnlSave
        '
        Me.pnlSave.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSave.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.pnlSave.Controls.Add(Me.LabelX4)
        Me.pnlSave.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSave.Location = New System.Drawing.Point(6, 33)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(315, 87)
        '
        '
        '
        Me.pnlSave.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSave.Style.BackColor1.Color = System.Drawing.Color.DimGray
        Me.pnlSave.Style.BackColor2.Color = System.Drawing.Color.Silver
        Me.pnlSave.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSave.Style.BorderColor.Color = System.Drawing.Color.Black
        Me.pnlSave.Style.BorderWidth = 5
        Me.pnlSave.Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlSave.Style.ForeColor.Color = System.Drawing.Color.White
        Me.pnlSave.Style.GradientAngle = 90
        Me.pnlSave.TabIndex = 4
        Me.pnlSave.Text = "데이터를 저장중 입니다."
        Me.pnlSave.Visible = False
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.LabelX4.Location = New System.Drawing.Point(0, 0)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(62, 87)
        Me.LabelX4.Symbol = ChrW(61639)
        Me.LabelX4.SymbolColor = System.Drawing.Color.Black
        Me.LabelX4.SymbolSize = 25.0!
        Me.LabelX4.TabIndex = 0
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter3.Location = New System.Drawing.Point(369, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(2, 368)
        Me.Splitter3.TabIndex = 1
        Me.Splitter3.TabStop = False
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.Controls.Add(Me.pnlCalendar)
        Me.pnlTopLeft.Controls.Add(Me.Splitter2)
        Me.pnlTopLeft.Controls.Add(Me.tab_MainInfo)
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(369, 368)
        Me.pnlTopLeft.TabIndex = 0
        '
        'pnlCalendar
        '
        Me.pnlCalendar.Controls.Add(Me.txt_jungsang)
        Me.pnlCalendar.Controls.Add(Me.com_Gyobu)
        Me.pnlCalendar.Controls.Add(Me.chk_Pregnant)
        Me.pnlCalendar.Controls.Add(Me.txt_Yewe)
        Me.pnlCalendar.Controls.Add(Me.txt_SmartCheck)
        Me.pnlCalendar.Controls.Add(Me.txt_Joje)
        Me.pnlCalendar.Controls.Add(Me.txt_Gigan)
        Me.pnlCalendar.Controls.Add(Me.chk_NotIbwon)
        Me.pnlCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCalendar.Location = New System.Drawing.Point(0, 0)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Size = New System.Drawing.Size(369, 180)
        Me.pnlCalendar.TabIndex = 13
        '
        'txt_jungsang
        '
        '
        '
        '
        Me.txt_jungsang.Border.Class = "TextBoxBorder"
        Me.txt_jungsang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_jungsang.Location = New System.Drawing.Point(8, 142)
        Me.txt_jungsang.Name = "txt_jungsang"
        Me.txt_jungsang.PreventEnterBeep = True
        Me.txt_jungsang.Size = New System.Drawing.Size(30, 21)
        Me.txt_jungsang.TabIndex = 165
        Me.txt_jungsang.Visible = False
        '
        'com_Gyobu
        '
        Me.com_Gyobu.DisplayMember = "Text"
        Me.com_Gyobu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Gyobu.FormattingEnabled = True
        Me.com_Gyobu.ItemHeight = 15
        Me.com_Gyobu.Location = New System.Drawing.Point(8, 115)
        Me.com_Gyobu.Name = "com_Gyobu"
        Me.com_Gyobu.Size = New System.Drawing.Size(30, 21)
        Me.com_Gyobu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.com_Gyobu.TabIndex = 164
        Me.com_Gyobu.Visible = False
        '
        'chk_Pregnant
        '
        Me.chk_Pregnant.AutoSize = True
        Me.chk_Pregnant.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_Pregnant.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Pregnant.Location = New System.Drawing.Point(44, 5)
        Me.chk_Pregnant.Name = "chk_Pregnant"
        Me.chk_Pregnant.Size = New System.Drawing.Size(64, 18)
        Me.chk_Pregnant.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk_Pregnant.TabIndex = 163
        Me.chk_Pregnant.Text = "임산부"
        Me.chk_Pregnant.Visible = False
        '
        'txt_Yewe
        '
        '
        '
        '
        Me.txt_Yewe.Border.Class = "TextBoxBorder"
        Me.txt_Yewe.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Yewe.Location = New System.Drawing.Point(8, 88)
        Me.txt_Yewe.Name = "txt_Yewe"
        Me.txt_Yewe.PreventEnterBeep = True
        Me.txt_Yewe.Size = New System.Drawing.Size(30, 21)
        Me.txt_Yewe.TabIndex = 160
        Me.txt_Yewe.Visible = False
        '
        'txt_SmartCheck
        '
        '
        '
        '
        Me.txt_SmartCheck.Border.Class = "TextBoxBorder"
        Me.txt_SmartCheck.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_SmartCheck.Location = New System.Drawing.Point(8, 61)
        Me.txt_SmartCheck.Name = "txt_SmartCheck"
        Me.txt_SmartCheck.PreventEnterBeep = True
        Me.txt_SmartCheck.Size = New System.Drawing.Size(30, 21)
        Me.txt_SmartCheck.TabIndex = 158
        Me.txt_SmartCheck.Visible = False
        '
        'txt_Joje
        '
        '
        '
        '
        Me.txt_Joje.Border.Class = "TextBoxBorder"
        Me.txt_Joje.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Joje.Location = New System.Drawing.Point(8, 34)
        Me.txt_Joje.Name = "txt_Joje"
        Me.txt_Joje.PreventEnterBeep = True
        Me.txt_Joje.Size = New System.Drawing.Size(30, 21)
        Me.txt_Joje.TabIndex = 159
        Me.txt_Joje.Visible = False
        '
        'txt_Gigan
        '
        '
        '
        '
        Me.txt_Gigan.Border.Class = "TextBoxBorder"
        Me.txt_Gigan.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Gigan.Font = New System.Drawing.Font("돋움", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txt_Gigan.Location = New System.Drawing.Point(8, 5)
        Me.txt_Gigan.Name = "txt_Gigan"
        Me.txt_Gigan.PreventEnterBeep = True
        Me.txt_Gigan.Size = New System.Drawing.Size(30, 23)
        Me.txt_Gigan.TabIndex = 56
        Me.txt_Gigan.Visible = False
        '
        'chk_NotIbwon
        '
        Me.chk_NotIbwon.AutoSize = True
        Me.chk_NotIbwon.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk_NotIbwon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_NotIbwon.Location = New System.Drawing.Point(44, 45)
        Me.chk_NotIbwon.Name = "chk_NotIbwon"
        Me.chk_NotIbwon.Size = New System.Drawing.Size(113, 18)
        Me.chk_NotIbwon.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk_NotIbwon.TabIndex = 162
        Me.chk_NotIbwon.Text = "상급병실미적용"
        Me.chk_NotIbwon.Visible = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 180)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(369, 2)
        Me.Splitter2.TabIndex = 12
        Me.Splitter2.TabStop = False
        '
        'tab_MainInfo
        '
        Me.tab_MainInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.tab_MainInfo.CanReorderTabs = False
        Me.tab_MainInfo.Controls.Add(Me.TabControlPanel1)
        Me.tab_MainInfo.Controls.Add(Me.TabControlPanel6)
        Me.tab_MainInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tab_MainInfo.Location = New System.Drawing.Point(0, 182)
        Me.tab_MainInfo.Name = "tab_MainInfo"
        Me.tab_MainInfo.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tab_MainInfo.SelectedTabIndex = 5
        Me.tab_MainInfo.Size = New System.Drawing.Size(369, 186)
        Me.tab_MainInfo.Style = DevComponents.DotNetBar.eTabStripStyle.Office2010
        Me.tab_MainInfo.TabIndex = 11
        Me.tab_MainInfo.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.tab_MainInfo.Tabs.Add(Me.TabItem14)
        Me.tab_MainInfo.Tabs.Add(Me.TabItem20)
        Me.tab_MainInfo.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.txt_tdbTime)
        Me.TabControlPanel1.Controls.Add(Me.btn장기요양등급)
        Me.TabControlPanel1.Controls.Add(Me.btn화재대피유형)
        Me.TabControlPanel1.Controls.Add(Me.chkPulv)
        Me.TabControlPanel1.Controls.Add(Me.chk감염X)
        Me.TabControlPanel1.Controls.Add(Me.sprFixedForm)
        Me.TabControlPanel1.Controls.Add(Me.chk_Request)
        Me.TabControlPanel1.Controls.Add(Me.sprPState)
        Me.TabControlPanel1.Controls.Add(Me.com_Jinchal)
        Me.TabControlPanel1.Controls.Add(Me.Label7)
        Me.TabControlPanel1.Controls.Add(Me.com_ExamIndex)
        Me.TabControlPanel1.Controls.Add(Me.com_Chojae)
        Me.TabControlPanel1.Controls.Add(Me.Label6)
        Me.TabControlPanel1.Controls.Add(Me.txt_bySil)
        Me.TabControlPanel1.Controls.Add(Me.Label5)
        Me.TabControlPanel1.Controls.Add(Me.txt_HD)
        Me.TabControlPanel1.Controls.Add(Me.txt_IbYmd)
        Me.TabControlPanel1.Controls.Add(Me.Label4)
        Me.TabControlPanel1.Controls.Add(Me.Label3)
        Me.TabControlPanel1.Controls.Add(Me.txt_SexAge)
        Me.TabControlPanel1.Controls.Add(Me.txt_Suname)
        Me.TabControlPanel1.Controls.Add(Me.Label2)
        Me.TabControlPanel1.Controls.Add(Me.com_Yuhyung)
        Me.TabControlPanel1.Controls.Add(Me.lblChart)
        Me.TabControlPanel1.Controls.Add(Me.txt_Chart)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(369, 161)
        '
        '
        '
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem14
        '
        'txt_tdbTime
        '
        Me.txt_tdbTime.Location = New System.Drawing.Point(156, 71)
        Me.txt_tdbTime.Name = "txt_tdbTime"
        Me.txt_tdbTime.Properties.Appearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.txt_tdbTime.Properties.Appearance.Font = New System.Drawing.Font("돋움", 9.0!)
        Me.txt_tdbTime.Properties.Appearance.Options.UseBorderColor = True
        Me.txt_tdbTime.Properties.Appearance.Options.UseFont = True
        Me.txt_tdbTime.Properties.AppearanceDisabled.BorderColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.txt_tdbTime.Properties.AppearanceDisabled.Options.UseBorderColor = True
        Me.txt_tdbTime.Properties.AppearanceFocused.BorderColor = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.txt_tdbTime.Properties.AppearanceFocused.Options.UseBorderColor = True
        Me.txt_tdbTime.Properties.AutoHeight = False
        Me.txt_tdbTime.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.txt_tdbTime.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.SimpleMaskManager))
        Me.txt_tdbTime.Properties.MaskSettings.Set("mask", "90:00")
        Me.txt_tdbTime.Properties.UseMaskAsDisplayFormat = True
        Me.txt_tdbTime.Size = New System.Drawing.Size(36, 21)
        Me.txt_tdbTime.TabIndex = 214
        '
        'btn장기요양등급
        '
        Me.btn장기요양등급.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn장기요양등급.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn장기요양등급.Location = New System.Drawing.Point(280, 138)
        Me.btn장기요양등급.Name = "btn장기요양등급"
        Me.btn장기요양등급.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn장기요양등급.Size = New System.Drawing.Size(86, 23)
        Me.btn장기요양등급.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn장기요양등급.TabIndex = 213
        Me.btn장기요양등급.Text = "장기요양등급"
        '
        'btn화재대피유형
        '
        Me.btn화재대피유형.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn화재대피유형.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn화재대피유형.Location = New System.Drawing.Point(193, 138)
        Me.btn화재대피유형.Name = "btn화재대피유형"
        Me.btn화재대피유형.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn화재대피유형.Size = New System.Drawing.Size(86, 23)
        Me.btn화재대피유형.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn화재대피유형.TabIndex = 212
        Me.btn화재대피유형.Text = "화재대피유형"
        '
        'chkPulv
        '
        Me.chkPulv.AutoSize = True
        Me.chkPulv.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkPulv.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkPulv.Location = New System.Drawing.Point(69, 139)
        Me.chkPulv.Name = "chkPulv"
        Me.chkPulv.Size = New System.Drawing.Size(88, 18)
        Me.chkPulv.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chkPulv.TabIndex = 163
        Me.chkPulv.Text = "가루약처방"
        '
        'chk감염X
        '
        Me.chk감염X.AutoSize = True
        Me.chk감염X.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chk감염X.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk감염X.Location = New System.Drawing.Point(8, 139)
        Me.chk감염X.Name = "chk감염X"
        Me.chk감염X.Size = New System.Drawing.Size(59, 18)
        Me.chk감염X.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.chk감염X.TabIndex = 211
        Me.chk감염X.Text = "감염X"
        Me.chk감염X.Visible = False
        '
        'sprFixedForm
        '
        Me.sprFixedForm.AccessibleDescription = "sprFixedForm, Sheet1, Row 0, Column 0"
        Me.sprFixedForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprFixedForm.FocusRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer(1)
        Me.sprFixedForm.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprFixedForm.HorizontalScrollBar.Name = ""
        cspEnhancedScrollBarRenderer1.ArrowColor = System.Drawing.Color.Black
        cspEnhancedScrollBarRenderer1.ArrowHoveredColor = System.Drawing.Color.Black
        cspEnhancedScrollBarRenderer1.ArrowSelectedColor = System.Drawing.Color.Black
        cspEnhancedScrollBarRenderer1.ButtonBackgroundColor = System.Drawing.Color.Silver
        cspEnhancedScrollBarRenderer1.ButtonBorderColor = System.Drawing.Color.DarkGray
        cspEnhancedScrollBarRenderer1.ButtonHoveredBackgroundColor = System.Drawing.Color.DarkGray
        cspEnhancedScrollBarRenderer1.ButtonHoveredBorderColor = System.Drawing.Color.DimGray
        cspEnhancedScrollBarRenderer1.ButtonSelectedBackgroundColor = System.Drawing.Color.DimGray
        cspEnhancedScrollBarRenderer1.ButtonSelectedBorderColor = System.Drawing.Color.Gray
        cspEnhancedScrollBarRenderer1.TrackBarBackgroundColor = System.Drawing.Color.DarkGray
        cspEnhancedScrollBarRenderer1.TrackBarSelectedBackgroundColor = System.Drawing.Color.Gray
        Me.sprFixedForm.HorizontalScrollBar.Renderer = cspEnhancedScrollBarRenderer1
        Me.sprFixedForm.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprFixedForm.Location = New System.Drawing.Point(193, 1)
        Me.sprFixedForm.Name = "sprFixedForm"
    End Sub
End Class
