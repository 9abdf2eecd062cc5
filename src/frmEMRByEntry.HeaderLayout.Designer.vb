Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    '주의: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오. 
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim ct3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ct4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ct5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ct6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ct7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ct8 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ct9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.sprPState_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(2, 0).Tag = "pState2"
        Me.sprPState_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(3, 0).CellType = ct3
        Me.sprPState_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(3, 0).Tag = "pState3"
        Me.sprPState_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(4, 0).CellType = ct4
        Me.sprPState_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(4, 0).Tag = "pState4"
        Me.sprPState_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(5, 0).CellType = ct5
        Me.sprPState_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(5, 0).Tag = "pState5"
        Me.sprPState_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(6, 0).CellType = ct6
        Me.sprPState_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(6, 0).Tag = "pState6"
        Me.sprPState_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(7, 0).CellType = ct7
        Me.sprPState_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(7, 0).Tag = "pState7"
        Me.sprPState_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(8, 0).CellType = ct8
        Me.sprPState_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(8, 0).Tag = "pState8"
        Me.sprPState_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(9, 0).CellType = ct9
        Me.sprPState_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(9, 0).Tag = "pState9"
        Me.sprPState_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Cells.Get(10, 0).CellType = ct9
        Me.sprPState_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPState_Sheet1.Cells.Get(10, 0).Tag = "pState10"
        Me.sprPState_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderMetallic"
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPState_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderMetallic"
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPState_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPState_Sheet1.Columns.Get(0).Locked = False
        Me.sprPState_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPState_Sheet1.Columns.Get(0).Width = 75.0!
        Me.sprPState_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.DefaultStyle.Locked = False
        Me.sprPState_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarMetallic"
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPState_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPState_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprPState_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderMetallic"
        Me.sprPState_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPState_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprPState_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprPState_Sheet1.Protect = True
        Me.sprPState_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPState_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderMetallic"
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPState_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.Rows.Default.Height = 19.0!
        Me.sprPState_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprPState_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprPState_Sheet1.SheetCornerStyle.Locked = False
        Me.sprPState_Sheet1.SheetCornerStyle.Parent = "CornerMetallic"
        Me.sprPState_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprPState_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprPState_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.sprPState_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.com_Jinchal.DisplayMember = "Text"
        Me.com_Jinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Jinchal.DropDownWidth = 150
        Me.com_Jinchal.FormattingEnabled = True
        Me.com_Jinchal.ItemHeight = 15
        Me.com_Jinchal.Location = New System.Drawing.Point(69, 117)
        Me.com_Jinchal.Name = "com_Jinchal"
        Me.com_Jinchal.Size = New System.Drawing.Size(79, 21)
        Me.com_Jinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Jinchal.TabIndex = 199
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(19, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 12)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "진료실"
        '
        'com_ExamIndex
        '
        Me.com_ExamIndex.DisplayMember = "Text"
        Me.com_ExamIndex.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_ExamIndex.DropDownWidth = 120
        Me.com_ExamIndex.FormattingEnabled = True
        Me.com_ExamIndex.ItemHeight = 15
        Me.com_ExamIndex.Location = New System.Drawing.Point(144, 94)
        Me.com_ExamIndex.Name = "com_ExamIndex"
        Me.com_ExamIndex.Size = New System.Drawing.Size(48, 21)
        Me.com_ExamIndex.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_ExamIndex.TabIndex = 197
        '
        'com_Chojae
        '
        Me.com_Chojae.DisplayMember = "Text"
        Me.com_Chojae.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Chojae.DropDownWidth = 120
        Me.com_Chojae.FormattingEnabled = True
        Me.com_Chojae.ItemHeight = 15
        Me.com_Chojae.Location = New System.Drawing.Point(69, 94)
        Me.com_Chojae.Name = "com_Chojae"
        Me.com_Chojae.Size = New System.Drawing.Size(74, 21)
        Me.com_Chojae.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Chojae.TabIndex = 196
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(6, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 12)
        Me.Label6.TabIndex = 195
        Me.Label6.Text = "입원구분"
        '
        'txt_bySil
        '
        Me.txt_bySil.BackColor = System.Drawing.Color.White
        Me.txt_bySil.Border.Class = "TextBoxBorder"
        Me.txt_bySil.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_bySil.Location = New System.Drawing.Point(69, 71)
        Me.txt_bySil.Name = "txt_bySil"
        Me.txt_bySil.PreventEnterBeep = True
        Me.txt_bySil.ReadOnly = True
        Me.txt_bySil.Size = New System.Drawing.Size(86, 21)
        Me.txt_bySil.TabIndex = 194
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(32, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 12)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "병실"
        '
        'txt_HD
        '
        Me.txt_HD.BackColor = System.Drawing.Color.White
        Me.txt_HD.Border.Class = "TextBoxBorder"
        Me.txt_HD.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_HD.Location = New System.Drawing.Point(164, 48)
        Me.txt_HD.Name = "txt_HD"
        Me.txt_HD.PreventEnterBeep = True
        Me.txt_HD.ReadOnly = True
        Me.txt_HD.Size = New System.Drawing.Size(28, 21)
        Me.txt_HD.TabIndex = 192
        Me.txt_HD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_IbYmd
        '
        Me.txt_IbYmd.BackColor = System.Drawing.Color.White
        Me.txt_IbYmd.Border.Class = "TextBoxBorder"
        Me.txt_IbYmd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_IbYmd.Location = New System.Drawing.Point(69, 48)
        Me.txt_IbYmd.Name = "txt_IbYmd"
        Me.txt_IbYmd.PreventEnterBeep = True
        Me.txt_IbYmd.ReadOnly = True
        Me.txt_IbYmd.Size = New System.Drawing.Size(73, 21)
        Me.txt_IbYmd.TabIndex = 190
        Me.txt_IbYmd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(144, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 191
        Me.Label4.Text = "HD"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(6, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 189
        Me.Label3.Text = "입원일자"
        '
        'txt_SexAge
        '
        Me.txt_SexAge.BackColor = System.Drawing.Color.White
        Me.txt_SexAge.Border.Class = "TextBoxBorder"
        Me.txt_SexAge.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_SexAge.Location = New System.Drawing.Point(144, 25)
        Me.txt_SexAge.Name = "txt_SexAge"
        Me.txt_SexAge.PreventEnterBeep = True
        Me.txt_SexAge.ReadOnly = True
        Me.txt_SexAge.Size = New System.Drawing.Size(48, 21)
        Me.txt_SexAge.TabIndex = 188
        Me.txt_SexAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Suname
        '
        Me.txt_Suname.BackColor = System.Drawing.Color.White
        Me.txt_Suname.Border.Class = "TextBoxBorder"
        Me.txt_Suname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Suname.Location = New System.Drawing.Point(69, 25)
        Me.txt_Suname.Name = "txt_Suname"
        Me.txt_Suname.PreventEnterBeep = True
        Me.txt_Suname.ReadOnly = True
        Me.txt_Suname.Size = New System.Drawing.Size(73, 21)
        Me.txt_Suname.TabIndex = 187
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 186
        Me.Label2.Text = "수진자명"
        '
        'com_Yuhyung
        '
        Me.com_Yuhyung.DisplayMember = "Text"
        Me.com_Yuhyung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_Yuhyung.DropDownWidth = 120
        Me.com_Yuhyung.FormattingEnabled = True
        Me.com_Yuhyung.ItemHeight = 15
        Me.com_Yuhyung.Location = New System.Drawing.Point(128, 2)
        Me.com_Yuhyung.Name = "com_Yuhyung"
        Me.com_Yuhyung.Size = New System.Drawing.Size(64, 21)
        Me.com_Yuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_Yuhyung.TabIndex = 185
        '
        'lblChart
        '
        Me.lblChart.AutoSize = True
        Me.lblChart.BackColor = System.Drawing.Color.Bisque
        Me.lblChart.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblChart.Location = New System.Drawing.Point(6, 7)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(57, 12)
        Me.lblChart.TabIndex = 183
        Me.lblChart.Text = "차트번호"
        '
        'txt_Chart
        '
        Me.txt_Chart.BackColor = System.Drawing.Color.White
        Me.txt_Chart.Border.Class = "TextBoxBorder"
        Me.txt_Chart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Chart.Location = New System.Drawing.Point(69, 2)
        Me.txt_Chart.Name = "txt_Chart"
        Me.txt_Chart.PreventEnterBeep = True
        Me.txt_Chart.ReadOnly = True
        Me.txt_Chart.Size = New System.Drawing.Size(58, 21)
        Me.txt_Chart.TabIndex = 184
        '
        'TabItem14
        '
        Me.TabItem14.AttachedControl = Me.TabControlPanel1
        Me.TabItem14.Name = "TabItem14"
        Me.TabItem14.Text = "기본정보"
        '
        'TabControlPanel6
        '
        Me.TabControlPanel6.Controls.Add(Me.txt_LDRGName)
        Me.TabControlPanel6.Controls.Add(Me.txt_LDRG)
        Me.TabControlPanel6.Controls.Add(Me.Label28)
        Me.TabControlPanel6.Controls.Add(Me.txt_juso)
        Me.TabControlPanel6.Controls.Add(Me.Label17)
        Me.TabControlPanel6.Controls.Add(Me.txt_HPTel)
        Me.TabControlPanel6.Controls.Add(Me.Label16)
        Me.TabControlPanel6.Controls.Add(Me.txt_XrayNo)
        Me.TabControlPanel6.Controls.Add(Me.Label15)
        Me.TabControlPanel6.Controls.Add(Me.txt_JungNo)
        Me.TabControlPanel6.Controls.Add(Me.Label14)
        Me.TabControlPanel6.Controls.Add(Me.txt_jongbl)
        Me.TabControlPanel6.Controls.Add(Me.Label13)
        Me.TabControlPanel6.Controls.Add(Me.txt_Tel)
        Me.TabControlPanel6.Controls.Add(Me.Label12)
        Me.TabControlPanel6.Controls.Add(Me.txt_SaupMyung)
        Me.TabControlPanel6.Controls.Add(Me.Label11)
        Me.TabControlPanel6.Controls.Add(Me.txt_Saupkiho)
        Me.TabControlPanel6.Controls.Add(Me.Label10)
        Me.TabControlPanel6.Controls.Add(Me.txt_Piboname)
        Me.TabControlPanel6.Controls.Add(Me.Label9)
        Me.TabControlPanel6.Controls.Add(Me.txt_Jumin)
        Me.TabControlPanel6.Controls.Add(Me.Label8)
        Me.TabControlPanel6.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel6.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel6.Name = "TabControlPanel6"
        Me.TabControlPanel6.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel6.Size = New System.Drawing.Size(369, 161)
        Me.TabControlPanel6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.TabControlPanel6.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel6.Style.GradientAngle = 90
        Me.TabControlPanel6.TabIndex = 5
        Me.TabControlPanel6.TabItem = Me.TabItem20
        '
        'txt_LDRGName
        '
        Me.txt_LDRGName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_LDRGName.BackColor = System.Drawing.Color.White
        Me.txt_LDRGName.Border.Class = "TextBoxBorder"
        Me.txt_LDRGName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_LDRGName.Location = New System.Drawing.Point(136, 109)
        Me.txt_LDRGName.Name = "txt_LDRGName"
        Me.txt_LDRGName.PreventEnterBeep = True
        Me.txt_LDRGName.ReadOnly = True
        Me.txt_LDRGName.Size = New System.Drawing.Size(228, 21)
        Me.txt_LDRGName.TabIndex = 46
        '
        'txt_LDRG
        '
        Me.txt_LDRG.BackColor = System.Drawing.Color.White
        Me.txt_LDRG.Border.Class = "TextBoxBorder"
        Me.txt_LDRG.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_LDRG.Location = New System.Drawing.Point(69, 109)
        Me.txt_LDRG.Name = "txt_LDRG"
        Me.txt_LDRG.PreventEnterBeep = True
        Me.txt_LDRG.ReadOnly = True
        Me.txt_LDRG.Size = New System.Drawing.Size(64, 21)
        Me.txt_LDRG.TabIndex = 45
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.Location = New System.Drawing.Point(30, 113)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 12)
        Me.Label28.TabIndex = 44
        Me.Label28.Text = "DRG"
        '
        'txt_juso
        '
        Me.txt_juso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_juso.BackColor = System.Drawing.Color.White
        Me.txt_juso.Border.Class = "TextBoxBorder"
        Me.txt_juso.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_juso.Location = New System.Drawing.Point(69, 135)
        Me.txt_juso.Name = "txt_juso"
        Me.txt_juso.PreventEnterBeep = True
        Me.txt_juso.ReadOnly = True
        Me.txt_juso.Size = New System.Drawing.Size(295, 21)
        Me.txt_juso.TabIndex = 43
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(32, 140)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 12)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "주소"
        '
        'txt_HPTel
        '
        Me.txt_HPTel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_HPTel.BackColor = System.Drawing.Color.White
        Me.txt_HPTel.Border.Class = "TextBoxBorder"
        Me.txt_HPTel.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_HPTel.Location = New System.Drawing.Point(263, 57)
        Me.txt_HPTel.Name = "txt_HPTel"
        Me.txt_HPTel.PreventEnterBeep = True
        Me.txt_HPTel.ReadOnly = True
        Me.txt_HPTel.Size = New System.Drawing.Size(101, 21)
        Me.txt_HPTel.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(200, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 12)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "휴대전화"
        '
        'txt_XrayNo
        '
        Me.txt_XrayNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_XrayNo.BackColor = System.Drawing.Color.White
        Me.txt_XrayNo.Border.Class = "TextBoxBorder"
        Me.txt_XrayNo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_XrayNo.Location = New System.Drawing.Point(304, 83)
        Me.txt_XrayNo.Name = "txt_XrayNo"
        Me.txt_XrayNo.PreventEnterBeep = True
        Me.txt_XrayNo.ReadOnly = True
        Me.txt_XrayNo.Size = New System.Drawing.Size(60, 21)
        Me.txt_XrayNo.TabIndex = 39
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(263, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 12)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "Xray"
        '
        'txt_JungNo
        '
        Me.txt_JungNo.BackColor = System.Drawing.Color.White
        Me.txt_JungNo.Border.Class = "TextBoxBorder"
        Me.txt_JungNo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_JungNo.Location = New System.Drawing.Point(194, 83)
        Me.txt_JungNo.Name = "txt_JungNo"
        Me.txt_JungNo.PreventEnterBeep = True
        Me.txt_JungNo.ReadOnly = True
        Me.txt_JungNo.Size = New System.Drawing.Size(58, 21)
        Me.txt_JungNo.TabIndex = 37
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(144, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 12)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "증번호"
        '
        'txt_jongbl
        '
        Me.txt_jongbl.BackColor = System.Drawing.Color.White
        Me.txt_jongbl.Border.Class = "TextBoxBorder"
        Me.txt_jongbl.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_jongbl.Location = New System.Drawing.Point(69, 83)
        Me.txt_jongbl.Name = "txt_jongbl"
        Me.txt_jongbl.PreventEnterBeep = True
        Me.txt_jongbl.ReadOnly = True
        Me.txt_jongbl.Size = New System.Drawing.Size(64, 21)
        Me.txt_jongbl.TabIndex = 35
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(32, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 12)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "종별"
        '
        'txt_Tel
        '
        Me.txt_Tel.BackColor = System.Drawing.Color.White
        Me.txt_Tel.Border.Class = "TextBoxBorder"
        Me.txt_Tel.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Tel.Location = New System.Drawing.Point(69, 57)
        Me.txt_Tel.Name = "txt_Tel"
        Me.txt_Tel.PreventEnterBeep = True
        Me.txt_Tel.ReadOnly = True
        Me.txt_Tel.Size = New System.Drawing.Size(100, 21)
        Me.txt_Tel.TabIndex = 33
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(6, 62)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 12)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "전화번호"
        '
        'txt_SaupMyung
        '
        Me.txt_SaupMyung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_SaupMyung.BackColor = System.Drawing.Color.White
        Me.txt_SaupMyung.Border.Class = "TextBoxBorder"
        Me.txt_SaupMyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_SaupMyung.Location = New System.Drawing.Point(263, 31)
        Me.txt_SaupMyung.Name = "txt_SaupMyung"
        Me.txt_SaupMyung.PreventEnterBeep = True
        Me.txt_SaupMyung.ReadOnly = True
        Me.txt_SaupMyung.Size = New System.Drawing.Size(101, 21)
        Me.txt_SaupMyung.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(200, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 12)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "사업명칭"
        '
        'txt_Saupkiho
        '
        Me.txt_Saupkiho.BackColor = System.Drawing.Color.White
        Me.txt_Saupkiho.Border.Class = "TextBoxBorder"
        Me.txt_Saupkiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Saupkiho.Location = New System.Drawing.Point(69, 31)
        Me.txt_Saupkiho.Name = "txt_Saupkiho"
        Me.txt_Saupkiho.PreventEnterBeep = True
        Me.txt_Saupkiho.ReadOnly = True
        Me.txt_Saupkiho.Size = New System.Drawing.Size(100, 21)
        Me.txt_Saupkiho.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(6, 36)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 12)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "사업기호"
        '
        'txt_Piboname
        '
        Me.txt_Piboname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Piboname.BackColor = System.Drawing.Color.White
        Me.txt_Piboname.Border.Class = "TextBoxBorder"
        Me.txt_Piboname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Piboname.Location = New System.Drawing.Point(263, 5)
        Me.txt_Piboname.Name = "txt_Piboname"
        Me.txt_Piboname.PreventEnterBeep = True
        Me.txt_Piboname.ReadOnly = True
        Me.txt_Piboname.Size = New System.Drawing.Size(101, 21)
        Me.txt_Piboname.TabIndex = 27
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(200, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 12)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "피보성명"
        '
        'txt_Jumin
        '
        Me.txt_Jumin.BackColor = System.Drawing.Color.White
        Me.txt_Jumin.Border.Class = "TextBoxBorder"
        Me.txt_Jumin.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Jumin.ContextMenuStrip = Me.cmsJuminOpen
        Me.txt_Jumin.Location = New System.Drawing.Point(69, 5)
        Me.txt_Jumin.Name = "txt_Jumin"
        Me.txt_Jumin.PreventEnterBeep = True
        Me.txt_Jumin.ReadOnly = True
        Me.txt_Jumin.Size = New System.Drawing.Size(100, 21)
        Me.txt_Jumin.TabIndex = 25
        '
        'cmsJuminOpen
        '
        Me.cmsJuminOpen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.주민번호보이기ToolStripMenuItem})
        Me.cmsJuminOpen.Name = "cmsJuminOpen"
        Me.cmsJuminOpen.Size = New System.Drawing.Size(159, 26)
        '
        '주민번호보이기ToolStripMenuItem
        '
        Me.주민번호보이기ToolStripMenuItem.Name = "주민번호보이기ToolStripMenuItem"
        Me.주민번호보이기ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.주민번호보이기ToolStripMenuItem.Text = "주민번호보이기"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(6, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 12)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "주민번호"
        '
        'TabItem20
        '
        Me.TabItem20.AttachedControl = Me.TabControlPanel6
        Me.TabItem20.Name = "TabItem20"
        Me.TabItem20.Text = "인적사항"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 368)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1873, 2)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.stab_Main)
        Me.pnlBottom.Controls.Add(Me.Splitter7)
        Me.pnlBottom.Controls.Add(Me.sTab_Records)
        Me.pnlBottom.Controls.Add(Me.Splitter6)
        Me.pnlBottom.Controls.Add(Me.stab_History)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 370)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1873, 614)
        Me.pnlBottom.TabIndex = 2
        '
        'stab_Main
        '
        Me.stab_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.stab_Main.CanReorderTabs = False
        Me.stab_Main.Controls.Add(Me.pnlNs)
        Me.stab_Main.Controls.Add(Me.pnlPrescription)
        Me.stab_Main.Controls.Add(Me.TabPl_TProgressNote)
        Me.stab_Main.Controls.Add(Me.pnlInsulin)
        Me.stab_Main.Controls.Add(Me.pnl_Main_NsBatch)
        Me.stab_Main.Controls.Add(Me.TabControlPanel2)
        Me.stab_Main.Controls.Add(Me.pnlPsyList)
        Me.stab_Main.Controls.Add(Me.pnlJinryoImage)
        Me.stab_Main.Controls.Add(Me.pnlPrescription2)
        Me.stab_Main.Controls.Add(Me.pnlPT)
        Me.stab_Main.Controls.Add(Me.pnlIOSheet)
        Me.stab_Main.Controls.Add(Me.pnlNTPR)
        Me.stab_Main.Controls.Add(Me.pnlTreatment)
        Me.stab_Main.Controls.Add(Me.pnlVital)
        Me.stab_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.stab_Main.Location = New System.Drawing.Point(370, 0)
        Me.stab_Main.Name = "stab_Main"
        Me.stab_Main.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stab_Main.SelectedTabIndex = 5
        Me.stab_Main.Size = New System.Drawing.Size(1088, 614)
        Me.stab_Main.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.stab_Main.TabIndex = 10
        Me.stab_Main.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.Multiline
        Me.stab_Main.Tabs.Add(Me.stabi_Main_ALL)
        Me.stab_Main.Tabs.Add(Me.stabi_Main_Order)
        Me.stab_Main.Tabs.Add(Me.TabItem6)
        Me.stab_Main.Tabs.Add(Me.TabItem5)
        Me.stab_Main.Tabs.Add(Me.TabItem3)
        Me.stab_Main.Tabs.Add(Me.TabItem2)
        Me.stab_Main.Tabs.Add(Me.TabItem8)
        Me.stab_Main.Tabs.Add(Me.TabItem1)
        Me.stab_Main.Tabs.Add(Me.TabItem9)
        Me.stab_Main.Tabs.Add(Me.TabItem10)
        Me.stab_Main.Tabs.Add(Me.stabi_Main_AllNs)
        Me.stab_Main.Tabs.Add(Me.stabi_검안결과)
        Me.stab_Main.Tabs.Add(Me.stabi_정신치료내역)
        Me.stab_Main.Tabs.Add(Me.stabi_투석실경과기록)
        Me.stab_Main.Text = "I/O Sheet"
        '
        'pnlNs
        '
        Me.pnlNs.Controls.Add(Me.btnNsNextSave)
        Me.pnlNs.Controls.Add(Me.btnNsDelete)
        Me.pnlNs.Controls.Add(Me.btnNsSave)
        Me.pnlNs.Controls.Add(Me.btnCC)
        Me.pnlNs.Controls.Add(Me.com_nShift)
        Me.pnlNs.Controls.Add(Me.stab_Ns)
        Me.pnlNs.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlNs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNs.Location = New System.Drawing.Point(0, 25)
        Me.pnlNs.Name = "pnlNs"
        Me.pnlNs.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlNs.Size = New System.Drawing.Size(1088, 589)
        Me.pnlNs.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlNs.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlNs.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlNs.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlNs.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlNs.Style.GradientAngle = 90
        Me.pnlNs.TabIndex = 13
        Me.pnlNs.TabItem = Me.TabItem5
        '
        'btnNsNextSave
        '
        Me.btnNsNextSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNsNextSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNsNextSave.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnNsNextSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnNsNextSave.Location = New System.Drawing.Point(772, 2)
        Me.btnNsNextSave.Name = "btnNsNextSave"
        Me.btnNsNextSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnNsNextSave.Size = New System.Drawing.Size(51, 21)
        Me.btnNsNextSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnNsNextSave.TabIndex = 8
        Me.btnNsNextSave.Text = "Next"
        Me.btnNsNextSave.TextColor = System.Drawing.Color.White
        '
        'btnNsDelete
        '
        Me.btnNsDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNsDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNsDelete.BackColor = System.Drawing.Color.Maroon
        Me.btnNsDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnNsDelete.Location = New System.Drawing.Point(878, 2)
        Me.btnNsDelete.Name = "btnNsDelete"
        Me.btnNsDelete.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnNsDelete.Size = New System.Drawing.Size(51, 21)
        Me.btnNsDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnNsDelete.TabIndex = 8
        Me.btnNsDelete.Text = "삭제"
        Me.btnNsDelete.TextColor = System.Drawing.Color.White
        '
        'btnNsSave
        '
        Me.btnNsSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnNsSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNsSave.BackColor = System.Drawing.SystemColors.Highlight
        Me.btnNsSave.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnNsSave.Location = New System.Drawing.Point(825, 2)
        Me.btnNsSave.Name = "btnNsSave"
        Me.btnNsSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnNsSave.Size = New System.Drawing.Size(51, 21)
        Me.btnNsSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnNsSave.TabIndex = 7
        Me.btnNsSave.Text = "저장"
        Me.btnNsSave.TextColor = System.Drawing.Color.White
        '
        'btnCC
        '
        Me.btnCC.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCC.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnCC.Location = New System.Drawing.Point(931, 2)
        Me.btnCC.Name = "btnCC"
        Me.btnCC.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnCC.Size = New System.Drawing.Size(75, 21)
        Me.btnCC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnCC.TabIndex = 1
        Me.btnCC.Text = "간호묶음"
        '
        'com_nShift
        '
        Me.com_nShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.com_nShift.DisplayMember = "Text"
        Me.com_nShift.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.com_nShift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.com_nShift.FormattingEnabled = True
        Me.com_nShift.ItemHeight = 16
        Me.com_nShift.Location = New System.Drawing.Point(1008, 1)
        Me.com_nShift.Name = "com_nShift"
        Me.com_nShift.Size = New System.Drawing.Size(113, 22)
        Me.com_nShift.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.com_nShift.TabIndex = 0
        '
        'stab_Ns
        '
        Me.stab_Ns.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.stab_Ns.CanReorderTabs = False
        Me.stab_Ns.Controls.Add(Me.pnlNurseRecord)
        Me.stab_Ns.Controls.Add(Me.chkNRImportant)
        Me.stab_Ns.Controls.Add(Me.pnlNsDRG)
        Me.stab_Ns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.stab_Ns.Location = New System.Drawing.Point(1, 1)
        Me.stab_Ns.Name = "stab_Ns"
        Me.stab_Ns.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stab_Ns.SelectedTabIndex = 5
        Me.stab_Ns.Size = New System.Drawing.Size(1086, 587)
        Me.stab_Ns.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.stab_Ns.TabIndex = 6
        Me.stab_Ns.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.Multiline
        Me.stab_Ns.Tabs.Add(Me.stabiNs)
        Me.stab_Ns.Tabs.Add(Me.TabItem16)
        Me.stab_Ns.Text = "TabControl1"
        '
        'pnlNurseRecord
        '
        Me.pnlNurseRecord.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlNurseRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNurseRecord.Location = New System.Drawing.Point(0, 25)
        Me.pnlNurseRecord.Name = "pnlNurseRecord"
        Me.pnlNurseRecord.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlNurseRecord.Size = New System.Drawing.Size(1086, 562)
        Me.pnlNurseRecord.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlNurseRecord.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlNurseRecord.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlNurseRecord.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlNurseRecord.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlNurseRecord.Style.GradientAngle = 90
        Me.pnlNurseRecord.TabIndex = 1
        Me.pnlNurseRecord.TabItem = Me.stabiNs
        '
        'stabiNs
        '
        Me.stabiNs.AttachedControl = Me.pnlNurseRecord
        Me.stabiNs.Name = "stabiNs"
        Me.stabiNs.Text = "간호기록"
        '
        'chkNRImportant
        '
        Me.chkNRImportant.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.chkNRImportant.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.chkNRImportant.BackgroundStyle.BackColorGradientAngle = 90
        Me.chkNRImportant.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkNRImportant.Location = New System.Drawing.Point(618, 0)
        Me.chkNRImportant.Name = "chkNRImportant"
        Me.chkNRImportant.Size = New System.Drawing.Size(149, 23)
        Me.chkNRImportant.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkNRImportant.TabIndex = 9
        Me.chkNRImportant.Text = "중요간호기록만 보기"
        Me.chkNRImportant.Visible = False
        '
        'pnlNsDRG
        '
        Me.pnlNsDRG.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlNsDRG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNsDRG.Location = New System.Drawing.Point(0, 25)
        Me.pnlNsDRG.Name = "pnlNsDRG"
        Me.pnlNsDRG.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlNsDRG.Size = New System.Drawing.Size(1086, 562)
    End Sub

End Class
