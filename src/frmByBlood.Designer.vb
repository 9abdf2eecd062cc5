Partial Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperTabColorTable2 As DevComponents.DotNetBar.Rendering.SuperTabColorTable = New DevComponents.DotNetBar.Rendering.SuperTabColorTable()
        Dim SuperTabLinearGradientColorTable2 As DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmByBlood))
        Me.SaveDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btn_mExit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mEqSend = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mBarCode = New DevComponents.DotNetBar.ButtonX()
        Me.txt_Blooder = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ReceiptDatePicker = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.tab_Main = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sgc_BloodDaegi = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.sgc_BloodEnd = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.sgc_BloodList = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SaveDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        CType(Me.ReceiptDatePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        CType(Me.tab_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Main.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SaveDatePicker
        '
        '
        '
        '
        Me.SaveDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.SaveDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SaveDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.SaveDatePicker.ButtonDropDown.Visible = True
        Me.SaveDatePicker.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.SaveDatePicker.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.SaveDatePicker.IsPopupCalendarOpen = False
        Me.SaveDatePicker.Location = New System.Drawing.Point(385, 5)
        '
        '
        '
        Me.SaveDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SaveDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.SaveDatePicker.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.SaveDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SaveDatePicker.MonthCalendar.DisplayMonth = New Date(2018, 5, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.SaveDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.SaveDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.SaveDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.SaveDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SaveDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.SaveDatePicker.Name = "SaveDatePicker"
        Me.SaveDatePicker.Size = New System.Drawing.Size(210, 21)
        Me.SaveDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SaveDatePicker.TabIndex = 11
        Me.SaveDatePicker.Value = New Date(2018, 5, 3, 17, 20, 30, 0)
        Me.SaveDatePicker.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Center
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx1.Controls.Add(Me.btn_mExit)
        Me.PanelEx1.Controls.Add(Me.btn_mEqSend)
        Me.PanelEx1.Controls.Add(Me.btn_mCancel)
        Me.PanelEx1.Controls.Add(Me.btn_mBarCode)
        Me.PanelEx1.Controls.Add(Me.txt_Blooder)
        Me.PanelEx1.Controls.Add(Me.LabelX3)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.Controls.Add(Me.ReceiptDatePicker)
        Me.PanelEx1.Controls.Add(Me.SaveDatePicker)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(988, 53)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 12
        '
        'btn_mExit
        '
        Me.btn_mExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mExit.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_mExit.Location = New System.Drawing.Point(915, 6)
        Me.btn_mExit.Name = "btn_mExit"
        Me.btn_mExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mExit.Size = New System.Drawing.Size(67, 37)
        Me.btn_mExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_mExit.Symbol = ChrW(&HF011)
        Me.btn_mExit.SymbolColor = System.Drawing.Color.Red
        Me.btn_mExit.TabIndex = 60
        Me.btn_mExit.Text = "종료"
        '
        'btn_mEqSend
        '
        Me.btn_mEqSend.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mEqSend.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_mEqSend.Location = New System.Drawing.Point(816, 6)
        Me.btn_mEqSend.Name = "btn_mEqSend"
        Me.btn_mEqSend.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mEqSend.Size = New System.Drawing.Size(67, 37)
        Me.btn_mEqSend.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_mEqSend.TabIndex = 60
        Me.btn_mEqSend.Text = "채혈완료"
        '
        'btn_mCancel
        '
        Me.btn_mCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_mCancel.Location = New System.Drawing.Point(746, 6)
        Me.btn_mCancel.Name = "btn_mCancel"
        Me.btn_mCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mCancel.Size = New System.Drawing.Size(67, 37)
        Me.btn_mCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_mCancel.TabIndex = 60
        Me.btn_mCancel.Text = "채혈취소"
        '
        'btn_mBarCode
        '
        Me.btn_mBarCode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mBarCode.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_mBarCode.Location = New System.Drawing.Point(676, 6)
        Me.btn_mBarCode.Name = "btn_mBarCode"
        Me.btn_mBarCode.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mBarCode.Size = New System.Drawing.Size(67, 37)
        Me.btn_mBarCode.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_mBarCode.TabIndex = 60
        Me.btn_mBarCode.Text = "재출력"
        '
        'txt_Blooder
        '
        '
        '
        '
        Me.txt_Blooder.Border.Class = "TextBoxBorder"
        Me.txt_Blooder.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Blooder.Location = New System.Drawing.Point(385, 27)
        Me.txt_Blooder.Name = "txt_Blooder"
        Me.txt_Blooder.PreventEnterBeep = True
        Me.txt_Blooder.Size = New System.Drawing.Size(135, 21)
        Me.txt_Blooder.TabIndex = 59
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.FontBold = True
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(311, 28)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(71, 21)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 58
        Me.LabelX3.Text = "채혈자"
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.FontBold = True
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(311, 5)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(71, 21)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 58
        Me.LabelX2.Text = "채혈일자"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.FontBold = True
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(12, 7)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(71, 21)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 58
        Me.LabelX1.Text = "처방일자"
        '
        'ReceiptDatePicker
        '
        '
        '
        '
        Me.ReceiptDatePicker.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.ReceiptDatePicker.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReceiptDatePicker.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.ReceiptDatePicker.ButtonDropDown.Visible = True
        Me.ReceiptDatePicker.Format = DevComponents.Editors.eDateTimePickerFormat.[Long]
        Me.ReceiptDatePicker.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.ReceiptDatePicker.IsPopupCalendarOpen = False
        Me.ReceiptDatePicker.Location = New System.Drawing.Point(92, 5)
        '
        '
        '
        Me.ReceiptDatePicker.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReceiptDatePicker.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.ReceiptDatePicker.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.ReceiptDatePicker.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReceiptDatePicker.MonthCalendar.DisplayMonth = New Date(2018, 5, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.ReceiptDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ReceiptDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.ReceiptDatePicker.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ReceiptDatePicker.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReceiptDatePicker.MonthCalendar.TodayButtonVisible = True
        Me.ReceiptDatePicker.Name = "ReceiptDatePicker"
        Me.ReceiptDatePicker.Size = New System.Drawing.Size(210, 21)
        Me.ReceiptDatePicker.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ReceiptDatePicker.TabIndex = 11
        Me.ReceiptDatePicker.Value = New Date(2018, 5, 3, 17, 20, 30, 0)
        Me.ReceiptDatePicker.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Center
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx2.Controls.Add(Me.tab_Main)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx2.Location = New System.Drawing.Point(0, 53)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(440, 718)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 16
        Me.PanelEx2.Text = "PanelEx2"
        '
        'tab_Main
        '
        Me.tab_Main.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.tab_Main.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.tab_Main.ControlBox.MenuBox.Name = ""
        Me.tab_Main.ControlBox.Name = ""
        Me.tab_Main.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.tab_Main.ControlBox.MenuBox, Me.tab_Main.ControlBox.CloseBox})
        Me.tab_Main.ControlBox.Visible = False
        Me.tab_Main.Controls.Add(Me.SuperTabControlPanel1)
        Me.tab_Main.Controls.Add(Me.SuperTabControlPanel2)
        Me.tab_Main.Location = New System.Drawing.Point(5, 5)
        Me.tab_Main.Name = "tab_Main"
        Me.tab_Main.ReorderTabsEnabled = True
        Me.tab_Main.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tab_Main.SelectedTabIndex = 0
        Me.tab_Main.Size = New System.Drawing.Size(430, 701)
        Me.tab_Main.TabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tab_Main.TabIndex = 0
        Me.tab_Main.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2})
        SuperTabLinearGradientColorTable2.Colors = New System.Drawing.Color() {System.Drawing.Color.White}
        SuperTabColorTable2.Background = SuperTabLinearGradientColorTable2
        Me.tab_Main.TabStripColor = SuperTabColorTable2
        Me.tab_Main.Text = "SuperTabControl1"
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.sgc_BloodDaegi)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(430, 673)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'sgc_BloodDaegi
        '
        Me.sgc_BloodDaegi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sgc_BloodDaegi.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.sgc_BloodDaegi.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.sgc_BloodDaegi.Location = New System.Drawing.Point(0, 0)
        Me.sgc_BloodDaegi.Name = "sgc_BloodDaegi"
        Me.sgc_BloodDaegi.Size = New System.Drawing.Size(430, 673)
        Me.sgc_BloodDaegi.TabIndex = 0
        Me.sgc_BloodDaegi.Text = "SuperGridControl1"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "채혈대기"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.sgc_BloodEnd)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(0, 28)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(430, 673)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'sgc_BloodEnd
        '
        Me.sgc_BloodEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sgc_BloodEnd.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.sgc_BloodEnd.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.sgc_BloodEnd.Location = New System.Drawing.Point(0, 0)
        Me.sgc_BloodEnd.Name = "sgc_BloodEnd"
        Me.sgc_BloodEnd.Size = New System.Drawing.Size(430, 673)
        Me.sgc_BloodEnd.TabIndex = 0
        Me.sgc_BloodEnd.Text = "SuperGridControl2"
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "채혈완료"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx3.Controls.Add(Me.sgc_BloodList)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(440, 53)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(548, 718)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 20
        Me.PanelEx3.Text = "PanelEx3"
        '
        'sgc_BloodList
        '
        Me.sgc_BloodList.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.sgc_BloodList.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.sgc_BloodList.Location = New System.Drawing.Point(5, 5)
        Me.sgc_BloodList.Name = "sgc_BloodList"
        Me.sgc_BloodList.Size = New System.Drawing.Size(539, 702)
        Me.sgc_BloodList.TabIndex = 0
        Me.sgc_BloodList.Text = "SuperGridControl3"
        '
        'frmByBlood
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(988, 771)
        Me.Controls.Add(Me.PanelEx3)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmByBlood"
        Me.Text = "병동채혈업무"
        CType(Me.SaveDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        CType(Me.ReceiptDatePicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.tab_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Main.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
