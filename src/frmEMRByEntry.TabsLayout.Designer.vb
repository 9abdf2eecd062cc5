Partial Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMRByEntry))
        Me.pnlNsDRG.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlNsDRG.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlNsDRG.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlNsDRG.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlNsDRG.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlNsDRG.Style.GradientAngle = 90
        Me.pnlNsDRG.TabIndex = 5
        Me.pnlNsDRG.TabItem = Me.TabItem16
        '
        'TabItem16
        '
        Me.TabItem16.AttachedControl = Me.pnlNsDRG
        Me.TabItem16.Name = "TabItem16"
        Me.TabItem16.Text = "점검기록"
        '
        'TabItem5
        '
        Me.TabItem5.AttachedControl = Me.pnlNs
        Me.TabItem5.Name = "TabItem5"
        Me.TabItem5.Text = "간호기록"
        '
        'pnlPrescription
        '
        Me.pnlPrescription.Controls.Add(Me.SettingControl1)
        Me.pnlPrescription.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlPrescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrescription.Location = New System.Drawing.Point(0, 25)
        Me.pnlPrescription.Name = "pnlPrescription"
        Me.pnlPrescription.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPrescription.Size = New System.Drawing.Size(1088, 589)
        Me.pnlPrescription.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlPrescription.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlPrescription.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlPrescription.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlPrescription.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlPrescription.Style.GradientAngle = 90
        Me.pnlPrescription.TabIndex = 1
        Me.pnlPrescription.TabItem = Me.stabi_Main_ALL
        '
        'SettingControl1
        '
        Me.SettingControl1.Appearance.Options.UseFont = True
        Me.SettingControl1.Location = New System.Drawing.Point(745, 2)
        Me.SettingControl1.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.SettingControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SettingControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SettingControl1.Name = "SettingControl1"
        Me.SettingControl1.Size = New System.Drawing.Size(304, 531)
        Me.SettingControl1.TabIndex = 0
        Me.SettingControl1.Visible = False
        '
        'stabi_Main_ALL
        '
        Me.stabi_Main_ALL.AttachedControl = Me.pnlPrescription
        Me.stabi_Main_ALL.Name = "stabi_Main_ALL"
        Me.stabi_Main_ALL.Text = "전체내역"
        '
        'TabPl_TProgressNote
        '
        Me.TabPl_TProgressNote.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabPl_TProgressNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPl_TProgressNote.Location = New System.Drawing.Point(0, 25)
        Me.TabPl_TProgressNote.Name = "TabPl_TProgressNote"
        Me.TabPl_TProgressNote.Padding = New System.Windows.Forms.Padding(1)
        Me.TabPl_TProgressNote.Size = New System.Drawing.Size(1088, 589)
        Me.TabPl_TProgressNote.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabPl_TProgressNote.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabPl_TProgressNote.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabPl_TProgressNote.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TabPl_TProgressNote.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabPl_TProgressNote.Style.GradientAngle = 90
        Me.TabPl_TProgressNote.TabIndex = 142
        Me.TabPl_TProgressNote.TabItem = Me.stabi_투석실경과기록
        '
        'stabi_투석실경과기록
        '
        Me.stabi_투석실경과기록.AttachedControl = Me.TabPl_TProgressNote
        Me.stabi_투석실경과기록.Name = "stabi_투석실경과기록"
        Me.stabi_투석실경과기록.Text = "투석실경과기록"
        '
        'pnlInsulin
        '
        Me.pnlInsulin.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlInsulin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInsulin.Location = New System.Drawing.Point(0, 25)
        Me.pnlInsulin.Name = "pnlInsulin"
        Me.pnlInsulin.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlInsulin.Size = New System.Drawing.Size(1088, 589)
        Me.pnlInsulin.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlInsulin.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlInsulin.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlInsulin.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlInsulin.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlInsulin.Style.GradientAngle = 90
        Me.pnlInsulin.TabIndex = 45
        Me.pnlInsulin.TabItem = Me.TabItem10
        '
        'TabItem10
        '
        Me.TabItem10.AttachedControl = Me.pnlInsulin
        Me.TabItem10.Name = "TabItem10"
        Me.TabItem10.Text = "인슐린"
        '
        'pnl_Main_NsBatch
        '
        Me.pnl_Main_NsBatch.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_Main_NsBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Main_NsBatch.Location = New System.Drawing.Point(0, 25)
        Me.pnl_Main_NsBatch.Name = "pnl_Main_NsBatch"
        Me.pnl_Main_NsBatch.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_Main_NsBatch.Size = New System.Drawing.Size(1088, 589)
        Me.pnl_Main_NsBatch.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnl_Main_NsBatch.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnl_Main_NsBatch.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_Main_NsBatch.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnl_Main_NsBatch.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_Main_NsBatch.Style.GradientAngle = 90
        Me.pnl_Main_NsBatch.TabIndex = 49
        Me.pnl_Main_NsBatch.TabItem = Me.stabi_Main_AllNs
        '
        'stabi_Main_AllNs
        '
        Me.stabi_Main_AllNs.AttachedControl = Me.pnl_Main_NsBatch
        Me.stabi_Main_AllNs.Name = "stabi_Main_AllNs"
        Me.stabi_Main_AllNs.Text = "일괄간호기록"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.UserInput1)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(1088, 589)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 71
        Me.TabControlPanel2.TabItem = Me.stabi_검안결과
        '
        'UserInput1
        '
        Me.UserInput1.BackColor = System.Drawing.Color.White
        Me.UserInput1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserInput1.InputKind = pelnodexControls.userInput.InputKindEnum.RichTextControl
        Me.UserInput1.Location = New System.Drawing.Point(1, 1)
        Me.UserInput1.Name = "UserInput1"
        Me.UserInput1.ShowDayTitle = False
        Me.UserInput1.ShowHistoryTitle = False
        Me.UserInput1.ShowOnlyHistory = True
        Me.UserInput1.Size = New System.Drawing.Size(1086, 587)
        Me.UserInput1.TabIndex = 0
        '
        'stabi_검안결과
        '
        Me.stabi_검안결과.AttachedControl = Me.TabControlPanel2
        Me.stabi_검안결과.Name = "stabi_검안결과"
        Me.stabi_검안결과.Text = "검안결과"
        '
        'pnlPsyList
        '
        Me.pnlPsyList.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlPsyList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPsyList.Location = New System.Drawing.Point(0, 25)
        Me.pnlPsyList.Name = "pnlPsyList"
        Me.pnlPsyList.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPsyList.Size = New System.Drawing.Size(1088, 589)
        Me.pnlPsyList.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlPsyList.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlPsyList.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlPsyList.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlPsyList.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlPsyList.Style.GradientAngle = 90
        Me.pnlPsyList.TabIndex = 105
        Me.pnlPsyList.TabItem = Me.stabi_정신치료내역
        '
        'stabi_정신치료내역
        '
        Me.stabi_정신치료내역.AttachedControl = Me.pnlPsyList
        Me.stabi_정신치료내역.Name = "stabi_정신치료내역"
        Me.stabi_정신치료내역.Text = "정신치료내역"
        '
        'pnlJinryoImage
        '
        Me.pnlJinryoImage.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlJinryoImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlJinryoImage.Location = New System.Drawing.Point(0, 25)
        Me.pnlJinryoImage.Name = "pnlJinryoImage"
        Me.pnlJinryoImage.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlJinryoImage.Size = New System.Drawing.Size(1088, 589)
        Me.pnlJinryoImage.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlJinryoImage.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlJinryoImage.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlJinryoImage.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlJinryoImage.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlJinryoImage.Style.GradientAngle = 90
        Me.pnlJinryoImage.TabIndex = 9
        Me.pnlJinryoImage.TabItem = Me.TabItem6
        '
        'TabItem6
        '
        Me.TabItem6.AttachedControl = Me.pnlJinryoImage
        Me.TabItem6.Name = "TabItem6"
        Me.TabItem6.Text = "진료이미지"
        '
        'pnlPrescription2
        '
        Me.pnlPrescription2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlPrescription2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrescription2.Location = New System.Drawing.Point(0, 25)
        Me.pnlPrescription2.Name = "pnlPrescription2"
        Me.pnlPrescription2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPrescription2.Size = New System.Drawing.Size(1088, 589)
        Me.pnlPrescription2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlPrescription2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlPrescription2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlPrescription2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlPrescription2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlPrescription2.Style.GradientAngle = 90
        Me.pnlPrescription2.TabIndex = 5
        Me.pnlPrescription2.TabItem = Me.stabi_Main_Order
        '
        'stabi_Main_Order
        '
        Me.stabi_Main_Order.AttachedControl = Me.pnlPrescription2
        Me.stabi_Main_Order.Name = "stabi_Main_Order"
        Me.stabi_Main_Order.Text = "처방내역"
        '
        'pnlPT
        '
        Me.pnlPT.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlPT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPT.Location = New System.Drawing.Point(0, 25)
        Me.pnlPT.Name = "pnlPT"
        Me.pnlPT.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPT.Size = New System.Drawing.Size(1088, 589)
        Me.pnlPT.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlPT.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlPT.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlPT.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlPT.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlPT.Style.GradientAngle = 90
        Me.pnlPT.TabIndex = 41
        Me.pnlPT.TabItem = Me.TabItem9
        '
        'TabItem9
        '
        Me.TabItem9.AttachedControl = Me.pnlPT
        Me.TabItem9.Name = "TabItem9"
        Me.TabItem9.Text = "PT경과기록"
        '
        'pnlIOSheet
        '
        Me.pnlIOSheet.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlIOSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIOSheet.Location = New System.Drawing.Point(0, 25)
        Me.pnlIOSheet.Name = "pnlIOSheet"
        Me.pnlIOSheet.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlIOSheet.Size = New System.Drawing.Size(1088, 589)
        Me.pnlIOSheet.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlIOSheet.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlIOSheet.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlIOSheet.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlIOSheet.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlIOSheet.Style.GradientAngle = 90
        Me.pnlIOSheet.TabIndex = 53
        Me.pnlIOSheet.TabItem = Me.TabItem1
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.pnlIOSheet
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "I/O Sheet"
        '
        'pnlNTPR
        '
        Me.pnlNTPR.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlNTPR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNTPR.Location = New System.Drawing.Point(0, 25)
        Me.pnlNTPR.Name = "pnlNTPR"
        Me.pnlNTPR.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlNTPR.Size = New System.Drawing.Size(1088, 589)
        Me.pnlNTPR.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlNTPR.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlNTPR.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlNTPR.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlNTPR.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlNTPR.Style.GradientAngle = 90
        Me.pnlNTPR.TabIndex = 37
        Me.pnlNTPR.TabItem = Me.TabItem8
        '
        'TabItem8
        '
        Me.TabItem8.AttachedControl = Me.pnlNTPR
        Me.TabItem8.Name = "TabItem8"
        Me.TabItem8.Text = "임상관찰"
        '
        'pnlTreatment
        '
        Me.pnlTreatment.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlTreatment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTreatment.Location = New System.Drawing.Point(0, 25)
        Me.pnlTreatment.Name = "pnlTreatment"
        Me.pnlTreatment.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlTreatment.Size = New System.Drawing.Size(1088, 589)
        Me.pnlTreatment.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlTreatment.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlTreatment.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlTreatment.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlTreatment.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlTreatment.Style.GradientAngle = 90
        Me.pnlTreatment.TabIndex = 21
        Me.pnlTreatment.TabItem = Me.TabItem2
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.pnlTreatment
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "간호및처치"
        '
        'pnlVital
        '
        Me.pnlVital.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlVital.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVital.Location = New System.Drawing.Point(0, 25)
        Me.pnlVital.Name = "pnlVital"
        Me.pnlVital.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlVital.Size = New System.Drawing.Size(1088, 589)
        Me.pnlVital.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.pnlVital.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.pnlVital.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlVital.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlVital.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlVital.Style.GradientAngle = 90
        Me.pnlVital.TabIndex = 17
        Me.pnlVital.TabItem = Me.TabItem3
        '
        'TabItem3
        '
        Me.TabItem3.AttachedControl = Me.pnlVital
        Me.TabItem3.Name = "TabItem3"
        Me.TabItem3.Text = "Vital Sign"
        '
        'Splitter7
        '
        Me.Splitter7.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter7.Location = New System.Drawing.Point(1458, 0)
        Me.Splitter7.Name = "Splitter7"
        Me.Splitter7.Size = New System.Drawing.Size(2, 614)
        Me.Splitter7.TabIndex = 9
        Me.Splitter7.TabStop = False
        '
        'sTab_Records
        '
        Me.sTab_Records.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sTab_Records.CanReorderTabs = False
        Me.sTab_Records.Controls.Add(Me.pnlElapsedRecord)
        Me.sTab_Records.Controls.Add(Me.pnlDoctorRecord)
        Me.sTab_Records.Dock = System.Windows.Forms.DockStyle.Right
        Me.sTab_Records.Location = New System.Drawing.Point(1460, 0)
        Me.sTab_Records.Name = "sTab_Records"
        Me.sTab_Records.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sTab_Records.SelectedTabIndex = 5
        Me.sTab_Records.Size = New System.Drawing.Size(413, 614)
        Me.sTab_Records.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005
        Me.sTab_Records.TabIndex = 8
        Me.sTab_Records.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.sTab_Records.Tabs.Add(Me.stabiElapsedRecord)
        Me.sTab_Records.Tabs.Add(Me.stabiDoctorRecord)
        Me.sTab_Records.Text = "TabControl1"
        '
        'pnlElapsedRecord
        '
        Me.pnlElapsedRecord.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlElapsedRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlElapsedRecord.Location = New System.Drawing.Point(0, 25)
        Me.pnlElapsedRecord.Name = "pnlElapsedRecord"
        Me.pnlElapsedRecord.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlElapsedRecord.Size = New System.Drawing.Size(413, 589)
        Me.pnlElapsedRecord.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlElapsedRecord.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlElapsedRecord.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnlElapsedRecord.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlElapsedRecord.Style.GradientAngle = 90
        Me.pnlElapsedRecord.TabIndex = 1
        Me.pnlElapsedRecord.TabItem = Me.stabiElapsedRecord
        '
        'stabiElapsedRecord
        '
        Me.stabiElapsedRecord.AttachedControl = Me.pnlElapsedRecord
        Me.stabiElapsedRecord.Name = "stabiElapsedRecord"
        Me.stabiElapsedRecord.Text = "경과기록"
        '
        'pnlDoctorRecord
        '
        Me.pnlDoctorRecord.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlDoctorRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDoctorRecord.Location = New System.Drawing.Point(0, 25)
        Me.pnlDoctorRecord.Name = "pnlDoctorRecord"
        Me.pnlDoctorRecord.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlDoctorRecord.Size = New System.Drawing.Size(413, 589)
        Me.pnlDoctorRecord.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlDoctorRecord.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlDoctorRecord.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnlDoctorRecord.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlDoctorRecord.Style.GradientAngle = 90
        Me.pnlDoctorRecord.TabIndex = 5
        Me.pnlDoctorRecord.TabItem = Me.stabiDoctorRecord
        '
        'stabiDoctorRecord
        '
        Me.stabiDoctorRecord.AttachedControl = Me.pnlDoctorRecord
        Me.stabiDoctorRecord.Name = "stabiDoctorRecord"
        Me.stabiDoctorRecord.Text = "의사지시기록"
        '
        'Splitter6
        '
        Me.Splitter6.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter6.Location = New System.Drawing.Point(368, 0)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(2, 614)
        Me.Splitter6.TabIndex = 6
        Me.Splitter6.TabStop = False
        '
        'stab_History
        '
        Me.stab_History.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.stab_History.CanReorderTabs = False
        Me.stab_History.Controls.Add(Me.pnl_History_Ganho)
        Me.stab_History.Controls.Add(Me.pnlHistorySk)
        Me.stab_History.Controls.Add(Me.pnl_History_McCode)
        Me.stab_History.Controls.Add(Me.pnl_History_Bunryu)
        Me.stab_History.Controls.Add(Me.pnl_History_YsCode)
        Me.stab_History.Controls.Add(Me.pnl_History_Order)
        Me.stab_History.Controls.Add(Me.pnl_History)
        Me.stab_History.Dock = System.Windows.Forms.DockStyle.Left
        Me.stab_History.Location = New System.Drawing.Point(0, 0)
        Me.stab_History.Name = "stab_History"
        Me.stab_History.SelectedTabFont = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold)
        Me.stab_History.SelectedTabIndex = 5
        Me.stab_History.Size = New System.Drawing.Size(368, 614)
        Me.stab_History.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005
        Me.stab_History.TabIndex = 5
        Me.stab_History.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.stab_History.Tabs.Add(Me.stabi_History_Ganho)
        Me.stab_History.Tabs.Add(Me.stabi_History)
        Me.stab_History.Tabs.Add(Me.stabi_History_Yscode)
        Me.stab_History.Tabs.Add(Me.stabi_History_Bunryu)
        Me.stab_History.Tabs.Add(Me.stabiHistorySk)
        Me.stab_History.Tabs.Add(Me.stabi_History_McCode)
        Me.stab_History.Tabs.Add(Me.stabi_History_Order)
        '
        'pnl_History_Ganho
        '
        Me.pnl_History_Ganho.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_History_Ganho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_History_Ganho.Location = New System.Drawing.Point(0, 25)
        Me.pnl_History_Ganho.Name = "pnl_History_Ganho"
        Me.pnl_History_Ganho.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_History_Ganho.Size = New System.Drawing.Size(368, 589)
        Me.pnl_History_Ganho.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_History_Ganho.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_History_Ganho.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_History_Ganho.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_History_Ganho.Style.GradientAngle = 90
        Me.pnl_History_Ganho.TabIndex = 1
        Me.pnl_History_Ganho.TabItem = Me.stabi_History_Ganho
        '
        'stabi_History_Ganho
        '
        Me.stabi_History_Ganho.AttachedControl = Me.pnl_History_Ganho
        Me.stabi_History_Ganho.Name = "stabi_History_Ganho"
        Me.stabi_History_Ganho.Text = "간호코드"
        '
        'pnlHistorySk
        '
        Me.pnlHistorySk.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlHistorySk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHistorySk.Location = New System.Drawing.Point(0, 25)
        Me.pnlHistorySk.Name = "pnlHistorySk"
        Me.pnlHistorySk.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlHistorySk.Size = New System.Drawing.Size(368, 589)
        Me.pnlHistorySk.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHistorySk.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlHistorySk.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnlHistorySk.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnlHistorySk.Style.GradientAngle = 90
        Me.pnlHistorySk.TabIndex = 37
        Me.pnlHistorySk.TabItem = Me.stabiHistorySk
        '
        'stabiHistorySk
        '
        Me.stabiHistorySk.AttachedControl = Me.pnlHistorySk
        Me.stabiHistorySk.Name = "stabiHistorySk"
        Me.stabiHistorySk.Text = "상병별"
        '
        'pnl_History_McCode
        '
        Me.pnl_History_McCode.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_History_McCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_History_McCode.Location = New System.Drawing.Point(0, 25)
        Me.pnl_History_McCode.Name = "pnl_History_McCode"
        Me.pnl_History_McCode.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_History_McCode.Size = New System.Drawing.Size(368, 589)
        Me.pnl_History_McCode.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_History_McCode.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_History_McCode.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_History_McCode.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_History_McCode.Style.GradientAngle = 90
        Me.pnl_History_McCode.TabIndex = 17
        Me.pnl_History_McCode.TabItem = Me.stabi_History_McCode
        '
        'stabi_History_McCode
        '
        Me.stabi_History_McCode.AttachedControl = Me.pnl_History_McCode
        Me.stabi_History_McCode.Name = "stabi_History_McCode"
        Me.stabi_History_McCode.Text = "묶음별"
        '
        'pnl_History_Bunryu
        '
        Me.pnl_History_Bunryu.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_History_Bunryu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_History_Bunryu.Location = New System.Drawing.Point(0, 25)
        Me.pnl_History_Bunryu.Name = "pnl_History_Bunryu"
        Me.pnl_History_Bunryu.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_History_Bunryu.Size = New System.Drawing.Size(368, 589)
        Me.pnl_History_Bunryu.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_History_Bunryu.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_History_Bunryu.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_History_Bunryu.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_History_Bunryu.Style.GradientAngle = 90
        Me.pnl_History_Bunryu.TabIndex = 13
        Me.pnl_History_Bunryu.TabItem = Me.stabi_History_Bunryu
        '
        'stabi_History_Bunryu
        '
        Me.stabi_History_Bunryu.AttachedControl = Me.pnl_History_Bunryu
        Me.stabi_History_Bunryu.Name = "stabi_History_Bunryu"
        Me.stabi_History_Bunryu.Text = "분류별"
        '
        'pnl_History_YsCode
        '
        Me.pnl_History_YsCode.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_History_YsCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_History_YsCode.Location = New System.Drawing.Point(0, 25)
        Me.pnl_History_YsCode.Name = "pnl_History_YsCode"
        Me.pnl_History_YsCode.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_History_YsCode.Size = New System.Drawing.Size(368, 589)
        Me.pnl_History_YsCode.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_History_YsCode.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_History_YsCode.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_History_YsCode.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_History_YsCode.Style.GradientAngle = 90
        Me.pnl_History_YsCode.TabIndex = 9
        Me.pnl_History_YsCode.TabItem = Me.stabi_History_Yscode
        '
        'stabi_History_Yscode
        '
        Me.stabi_History_Yscode.AttachedControl = Me.pnl_History_YsCode
        Me.stabi_History_Yscode.Name = "stabi_History_Yscode"
        Me.stabi_History_Yscode.Text = "약수가"
        '
        'pnl_History_Order
        '
        Me.pnl_History_Order.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_History_Order.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_History_Order.Location = New System.Drawing.Point(0, 25)
        Me.pnl_History_Order.Name = "pnl_History_Order"
        Me.pnl_History_Order.Padding = New System.Windows.Forms.Padding(1)
        Me.pnl_History_Order.Size = New System.Drawing.Size(368, 589)
        Me.pnl_History_Order.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl_History_Order.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_History_Order.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(91, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pnl_History_Order.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Top) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.pnl_History_Order.Style.GradientAngle = 90
        Me.pnl_History_Order.TabIndex = 21
        Me.pnl_History_Order.TabItem = Me.stabi_History_Order
        '
        'stabi_History_Order
        '
        Me.stabi_History_Order.AttachedControl = Me.pnl_History_Order
        Me.stabi_History_Order.Name = "stabi_History_Order"
        Me.stabi_History_Order.Text = "Order"
        '
        'pnlBody
        '
        Me.pnlBody.Controls.Add(Me.pnlBottom)
        Me.pnlBody.Controls.Add(Me.Splitter1)
        Me.pnlBody.Controls.Add(Me.pnlTop)
        Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBody.Location = New System.Drawing.Point(31, 27)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.Size = New System.Drawing.Size(1873, 984)
        Me.pnlBody.TabIndex = 60
        '
        'Menu1
        '
        Me.Menu1.BackColor = System.Drawing.Color.White
        Me.Menu1.CanViewMediInfoFunc = Nothing
        Me.Menu1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Menu1.Location = New System.Drawing.Point(0, 27)
        Me.Menu1.Name = "Menu1"
        Me.Menu1.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Menu1.Size = New System.Drawing.Size(31, 984)
        Me.Menu1.TabIndex = 61
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(12, 20)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(123, 23)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX1.TabIndex = 1
        Me.ButtonX1.Text = "현재 화면 구성 저장"
        Me.ButtonX1.TextColor = System.Drawing.Color.White
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(141, 20)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(44, 23)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX2.TabIndex = 2
        Me.ButtonX2.Text = "초기화"
        Me.ButtonX2.TextColor = System.Drawing.Color.White
        '
        'tClickCaller
        '
        Me.tClickCaller.Kind = pelnodexControls.TClickCaller.TClickKind.ActiveControl
        Me.tClickCaller.ParentForm = Me
        '
        'frmEMRByEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1904, 1011)
        Me.Controls.Add(Me.pnlBody)
        Me.Controls.Add(Me.Menu1)
        Me.Controls.Add(Me.ItemPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEMRByEntry"
        Me.Text = "병동신화면"
        Me.ItemPanel1.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTopRight.ResumeLayout(False)
        CType(Me.stab_Etc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stab_Etc.ResumeLayout(False)
        Me.pnl_Etc_Memo.ResumeLayout(False)
        CType(Me.pnlWardMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWardMemo.ResumeLayout(False)
        CType(Me.pnlFirstCC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFirstCC.ResumeLayout(False)
        CType(Me.pnlSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSpecial.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.iiFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Etc_Susul.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dt_Opymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFood.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        Me.pnlTopLeft.ResumeLayout(False)
        Me.pnlCalendar.ResumeLayout(False)
        Me.pnlCalendar.PerformLayout()
        CType(Me.tab_MainInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_MainInfo.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel1.PerformLayout()
        CType(Me.txt_tdbTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFixedForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprFixedForm_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPState_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel6.ResumeLayout(False)
        Me.TabControlPanel6.PerformLayout()
        Me.cmsJuminOpen.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.stab_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stab_Main.ResumeLayout(False)
        Me.pnlNs.ResumeLayout(False)
        CType(Me.stab_Ns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stab_Ns.ResumeLayout(False)
        Me.pnlPrescription.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.sTab_Records, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sTab_Records.ResumeLayout(False)
        CType(Me.stab_History, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stab_History.ResumeLayout(False)
        Me.pnlBody.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
