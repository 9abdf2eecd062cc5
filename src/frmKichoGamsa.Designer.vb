<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmKichoGamsa
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKichoGamsa))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.chk_Graph = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.dt_ToYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dt_FromYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.lab_Chojae = New DevComponents.DotNetBar.LabelX()
        Me.btn_mExit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mPrint = New DevComponents.DotNetBar.ButtonX()
        Me.btn_mSearch = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.sgc_KC = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.PanelEx1.SuspendLayout()
        CType(Me.dt_ToYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dt_FromYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.PanelEx1.Controls.Add(Me.chk_Graph)
        Me.PanelEx1.Controls.Add(Me.dt_ToYmd)
        Me.PanelEx1.Controls.Add(Me.dt_FromYmd)
        Me.PanelEx1.Controls.Add(Me.lab_Chojae)
        Me.PanelEx1.Controls.Add(Me.btn_mExit)
        Me.PanelEx1.Controls.Add(Me.btn_mPrint)
        Me.PanelEx1.Controls.Add(Me.btn_mSearch)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(714, 41)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.[Center]
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'chk_Graph
        '
        Me.chk_Graph.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Graph.Location = New System.Drawing.Point(338, 9)
        Me.chk_Graph.Name = "chk_Graph"
        Me.chk_Graph.Size = New System.Drawing.Size(100, 23)
        Me.chk_Graph.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.chk_Graph.TabIndex = 1
        Me.chk_Graph.Text = "그래프보기"
        '
        'dt_ToYmd
        '
        '
        '
        '
        Me.dt_ToYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dt_ToYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_ToYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dt_ToYmd.ButtonDropDown.Visible = True
        Me.dt_ToYmd.IsPopupCalendarOpen = False
        Me.dt_ToYmd.Location = New System.Drawing.Point(211, 10)
        '
        '
        '
        Me.dt_ToYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_ToYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dt_ToYmd.MonthCalendar.ClearButtonVisible = True
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dt_ToYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_ToYmd.MonthCalendar.DisplayMonth = New Date(2018, 1, 1, 0, 0, 0, 0)
        Me.dt_ToYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dt_ToYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_ToYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dt_ToYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_ToYmd.MonthCalendar.TodayButtonVisible = True
        Me.dt_ToYmd.Name = "dt_ToYmd"
        Me.dt_ToYmd.Size = New System.Drawing.Size(114, 21)
        Me.dt_ToYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.dt_ToYmd.TabIndex = 121
        Me.dt_ToYmd.Value = New Date(2018, 1, 24, 11, 50, 39, 0)
        '
        'dt_FromYmd
        '
        '
        '
        '
        Me.dt_FromYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dt_FromYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_FromYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dt_FromYmd.ButtonDropDown.Visible = True
        Me.dt_FromYmd.IsPopupCalendarOpen = False
        Me.dt_FromYmd.Location = New System.Drawing.Point(91, 10)
        '
        '
        '
        Me.dt_FromYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_FromYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dt_FromYmd.MonthCalendar.ClearButtonVisible = True
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Solid]
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dt_FromYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_FromYmd.MonthCalendar.DisplayMonth = New Date(2018, 1, 1, 0, 0, 0, 0)
        Me.dt_FromYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dt_FromYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dt_FromYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dt_FromYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dt_FromYmd.MonthCalendar.TodayButtonVisible = True
        Me.dt_FromYmd.Name = "dt_FromYmd"
        Me.dt_FromYmd.Size = New System.Drawing.Size(114, 21)
        Me.dt_FromYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.dt_FromYmd.TabIndex = 121
        Me.dt_FromYmd.Value = New Date(2018, 1, 24, 11, 50, 39, 0)
        '
        'lab_Chojae
        '
        Me.lab_Chojae.AutoSize = True
        Me.lab_Chojae.BackColor = System.Drawing.Color.Transparent
        Me.lab_Chojae.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lab_Chojae.Font = New System.Drawing.Font("돋움", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lab_Chojae.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lab_Chojae.Location = New System.Drawing.Point(6, 11)
        Me.lab_Chojae.Name = "lab_Chojae"
        Me.lab_Chojae.Size = New System.Drawing.Size(79, 18)
        Me.lab_Chojae.Symbol = ChrW(&HF0DA)
        Me.lab_Chojae.SymbolSize = 10.0!
        Me.lab_Chojae.TabIndex = 120
        Me.lab_Chojae.Text = "조회기간"
        '
        'btn_mExit
        '
        Me.btn_mExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mExit.ColorTable = DevComponents.DotNetBar.eButtonColor.VistaToolbar
        Me.btn_mExit.Location = New System.Drawing.Point(636, 3)
        Me.btn_mExit.Name = "btn_mExit"
        Me.btn_mExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mExit.Size = New System.Drawing.Size(75, 33)
        Me.btn_mExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.btn_mExit.Symbol = ChrW(&HF011)
        Me.btn_mExit.TabIndex = 0
        Me.btn_mExit.Text = "종료"
        '
        'btn_mPrint
        '
        Me.btn_mPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.VistaToolbar
        Me.btn_mPrint.Location = New System.Drawing.Point(559, 3)
        Me.btn_mPrint.Name = "btn_mPrint"
        Me.btn_mPrint.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mPrint.Size = New System.Drawing.Size(75, 33)
        Me.btn_mPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.btn_mPrint.Symbol = ChrW(&HF02F)
        Me.btn_mPrint.TabIndex = 0
        Me.btn_mPrint.Text = "출력"
        '
        'btn_mSearch
        '
        Me.btn_mSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_mSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.VistaToolbar
        Me.btn_mSearch.Location = New System.Drawing.Point(482, 3)
        Me.btn_mSearch.Name = "btn_mSearch"
        Me.btn_mSearch.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_mSearch.Size = New System.Drawing.Size(75, 33)
        Me.btn_mSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.btn_mSearch.Symbol = ChrW(&HF002)
        Me.btn_mSearch.TabIndex = 0
        Me.btn_mSearch.Text = "조회"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VisualStudio2012Light
        Me.PanelEx2.Controls.Add(Me.sgc_KC)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx2.Location = New System.Drawing.Point(0, 41)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(714, 623)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.[Center]
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 4
        Me.PanelEx2.Text = "PanelEx2"
        '
        'sgc_KC
        '
        Me.sgc_KC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sgc_KC.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.sgc_KC.LicenseKey = "<SUPERGRID-LICENSE-KEY>"
        Me.sgc_KC.Location = New System.Drawing.Point(0, 0)
        Me.sgc_KC.Name = "sgc_KC"
        Me.sgc_KC.Size = New System.Drawing.Size(714, 623)
        Me.sgc_KC.TabIndex = 0
        Me.sgc_KC.Text = "SuperGridControl1"
        '
        'frmKichoGamsa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 664)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKichoGamsa"
        Me.Text = "기초검사"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.dt_ToYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dt_FromYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents chk_Graph As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btn_mExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mSearch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents dt_ToYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dt_FromYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents lab_Chojae As DevComponents.DotNetBar.LabelX
    Friend WithEvents sgc_KC As DevComponents.DotNetBar.SuperGrid.SuperGridControl
End Class
