<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActingTime
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActingTime))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.InjectionPanel = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.InjectionRound6Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.InjectionRound5Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.InjectionRound4Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.InjectionRound6Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound1Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound5Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.InjectionRound4Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.InjectionRound6Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound1Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound5Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound1Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound4Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound2Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound6Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound2Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound6Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound2Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound6Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound3Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound5Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound3Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound5Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound3Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound5Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.InjectionRound4Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound1Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound4Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound2Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound4Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound3Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.InjectionRound1Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.InjectionRound2Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound3Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound3Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.InjectionRound2Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.InjectionRound1Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.MedicationPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PreMealDose1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PreMealDose2 = New System.Windows.Forms.MaskedTextBox()
        Me.PreMealDose3 = New System.Windows.Forms.MaskedTextBox()
        Me.PreMealDose4 = New System.Windows.Forms.MaskedTextBox()
        Me.PostMealDose1 = New System.Windows.Forms.MaskedTextBox()
        Me.PostMealDose2 = New System.Windows.Forms.MaskedTextBox()
        Me.PostMealDose3 = New System.Windows.Forms.MaskedTextBox()
        Me.PostMealDose4 = New System.Windows.Forms.MaskedTextBox()
        Me.InterMealDose1 = New System.Windows.Forms.MaskedTextBox()
        Me.InterMealDose2 = New System.Windows.Forms.MaskedTextBox()
        Me.InterMealDose3 = New System.Windows.Forms.MaskedTextBox()
        Me.InterMealDose4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PreMealDose5 = New System.Windows.Forms.MaskedTextBox()
        Me.PostMealDose5 = New System.Windows.Forms.MaskedTextBox()
        Me.InterMealDose5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PreMealDose6 = New System.Windows.Forms.MaskedTextBox()
        Me.PostMealDose6 = New System.Windows.Forms.MaskedTextBox()
        Me.InterMealDose6 = New System.Windows.Forms.MaskedTextBox()
        Me.BstPanel = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.BstRound6Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.BstRound5Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.BstRound4Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.BstRound6Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound1Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound5Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.BstRound4Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.BstRound6Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound1Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound5Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound1Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound4Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound2Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound6Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound2Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound6Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound2Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound6Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound3Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound5Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound3Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound5Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound3Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound5Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.BstRound4Slot3 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound1Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound4Slot2 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound2Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound4Slot1 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound3Slot4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.BstRound1Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.BstRound2Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound3Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound3Slot5 = New System.Windows.Forms.MaskedTextBox()
        Me.BstRound2Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BstRound1Slot6 = New System.Windows.Forms.MaskedTextBox()
        Me.Panel1.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.InjectionPanel.SuspendLayout()
        Me.MedicationPanel.SuspendLayout()
        Me.BstPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnExit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(566, 34)
        Me.Panel1.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(415, 1)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 29)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "저장"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.ForeColor = System.Drawing.Color.Red
        Me.btnExit.Location = New System.Drawing.Point(489, 1)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 29)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "종료"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.BstPanel)
        Me.ContentPanel.Controls.Add(Me.InjectionPanel)
        Me.ContentPanel.Controls.Add(Me.MedicationPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 34)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ContentPanel.Name = "pnl"
        Me.ContentPanel.Size = New System.Drawing.Size(566, 561)
        Me.ContentPanel.TabIndex = 1
        '
        'InjectionPanel
        '
        Me.InjectionPanel.Controls.Add(Me.Label5)
        Me.InjectionPanel.Controls.Add(Me.Label8)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound6Slot6)
        Me.InjectionPanel.Controls.Add(Me.Label7)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound5Slot6)
        Me.InjectionPanel.Controls.Add(Me.Label6)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound4Slot6)
        Me.InjectionPanel.Controls.Add(Me.Label15)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound6Slot5)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound1Slot1)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound5Slot5)
        Me.InjectionPanel.Controls.Add(Me.Label14)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound4Slot5)
        Me.InjectionPanel.Controls.Add(Me.Label13)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound6Slot4)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound1Slot2)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound5Slot4)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound1Slot3)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound4Slot4)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound2Slot1)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound6Slot3)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound2Slot2)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound6Slot2)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound2Slot3)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound6Slot1)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound3Slot1)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound5Slot3)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound3Slot2)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound5Slot2)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound3Slot3)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound5Slot1)
        Me.InjectionPanel.Controls.Add(Me.Label20)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound4Slot3)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound1Slot4)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound4Slot2)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound2Slot4)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound4Slot1)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound3Slot4)
        Me.InjectionPanel.Controls.Add(Me.Label21)
        Me.InjectionPanel.Controls.Add(Me.Label19)
        Me.InjectionPanel.Controls.Add(Me.Label22)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound1Slot5)
        Me.InjectionPanel.Controls.Add(Me.Label23)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound2Slot5)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound3Slot6)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound3Slot5)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound2Slot6)
        Me.InjectionPanel.Controls.Add(Me.Label18)
        Me.InjectionPanel.Controls.Add(Me.InjectionRound1Slot6)
        Me.InjectionPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.InjectionPanel.Location = New System.Drawing.Point(0, 132)
        Me.InjectionPanel.Name = "pnl04"
        Me.InjectionPanel.Size = New System.Drawing.Size(566, 214)
        Me.InjectionPanel.TabIndex = 78
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "▣ 주사"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(27, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 17)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "1. 1회"
        '
        'InjectionRound6Slot6
        '
        Me.InjectionRound6Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound6Slot6.Location = New System.Drawing.Point(479, 185)
        Me.InjectionRound6Slot6.Mask = "##:##"
        Me.InjectionRound6Slot6.Name = "mtxt46_T6"
        Me.InjectionRound6Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound6Slot6.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound6Slot6.TabIndex = 76
        Me.InjectionRound6Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "2. 2회"
        '
        'InjectionRound5Slot6
        '
        Me.InjectionRound5Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound5Slot6.Location = New System.Drawing.Point(479, 154)
        Me.InjectionRound5Slot6.Mask = "##:##"
        Me.InjectionRound5Slot6.Name = "mtxt45_T6"
        Me.InjectionRound5Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound5Slot6.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound5Slot6.TabIndex = 75
        Me.InjectionRound5Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 17)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "3. 3회"
        '
        'InjectionRound4Slot6
        '
        Me.InjectionRound4Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound4Slot6.Location = New System.Drawing.Point(479, 123)
        Me.InjectionRound4Slot6.Mask = "##:##"
        Me.InjectionRound4Slot6.Name = "mtxt44_T6"
        Me.InjectionRound4Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound4Slot6.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound4Slot6.TabIndex = 74
        Me.InjectionRound4Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Location = New System.Drawing.Point(89, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 25)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "T1"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InjectionRound6Slot5
        '
        Me.InjectionRound6Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound6Slot5.Location = New System.Drawing.Point(401, 185)
        Me.InjectionRound6Slot5.Mask = "##:##"
        Me.InjectionRound6Slot5.Name = "mtxt46_T5"
        Me.InjectionRound6Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound6Slot5.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound6Slot5.TabIndex = 73
        Me.InjectionRound6Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound1Slot1
        '
        Me.InjectionRound1Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound1Slot1.Location = New System.Drawing.Point(89, 30)
        Me.InjectionRound1Slot1.Mask = "##:##"
        Me.InjectionRound1Slot1.Name = "mtxt41_T1"
        Me.InjectionRound1Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound1Slot1.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound1Slot1.TabIndex = 25
        Me.InjectionRound1Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound5Slot5
        '
        Me.InjectionRound5Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound5Slot5.Location = New System.Drawing.Point(401, 154)
        Me.InjectionRound5Slot5.Mask = "##:##"
        Me.InjectionRound5Slot5.Name = "mtxt45_T5"
        Me.InjectionRound5Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound5Slot5.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound5Slot5.TabIndex = 72
        Me.InjectionRound5Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(167, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 25)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "T2"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InjectionRound4Slot5
        '
        Me.InjectionRound4Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound4Slot5.Location = New System.Drawing.Point(401, 123)
        Me.InjectionRound4Slot5.Mask = "##:##"
        Me.InjectionRound4Slot5.Name = "mtxt44_T5"
        Me.InjectionRound4Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound4Slot5.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound4Slot5.TabIndex = 71
        Me.InjectionRound4Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(245, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 25)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "T3"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InjectionRound6Slot4
        '
        Me.InjectionRound6Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound6Slot4.Location = New System.Drawing.Point(323, 185)
        Me.InjectionRound6Slot4.Mask = "##:##"
        Me.InjectionRound6Slot4.Name = "mtxt46_T4"
        Me.InjectionRound6Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound6Slot4.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound6Slot4.TabIndex = 70
        Me.InjectionRound6Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound1Slot2
        '
        Me.InjectionRound1Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound1Slot2.Location = New System.Drawing.Point(167, 30)
        Me.InjectionRound1Slot2.Mask = "##:##"
        Me.InjectionRound1Slot2.Name = "mtxt41_T2"
        Me.InjectionRound1Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound1Slot2.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound1Slot2.TabIndex = 28
        Me.InjectionRound1Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound5Slot4
        '
        Me.InjectionRound5Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound5Slot4.Location = New System.Drawing.Point(323, 154)
        Me.InjectionRound5Slot4.Mask = "##:##"
        Me.InjectionRound5Slot4.Name = "mtxt45_T4"
        Me.InjectionRound5Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound5Slot4.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound5Slot4.TabIndex = 69
        Me.InjectionRound5Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound1Slot3
        '
        Me.InjectionRound1Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound1Slot3.Location = New System.Drawing.Point(245, 30)
        Me.InjectionRound1Slot3.Mask = "##:##"
        Me.InjectionRound1Slot3.Name = "mtxt41_T3"
        Me.InjectionRound1Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound1Slot3.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound1Slot3.TabIndex = 29
        Me.InjectionRound1Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound4Slot4
        '
        Me.InjectionRound4Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound4Slot4.Location = New System.Drawing.Point(323, 123)
        Me.InjectionRound4Slot4.Mask = "##:##"
        Me.InjectionRound4Slot4.Name = "mtxt44_T4"
        Me.InjectionRound4Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound4Slot4.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound4Slot4.TabIndex = 68
        Me.InjectionRound4Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound2Slot1
        '
        Me.InjectionRound2Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound2Slot1.Location = New System.Drawing.Point(89, 61)
        Me.InjectionRound2Slot1.Mask = "##:##"
        Me.InjectionRound2Slot1.Name = "mtxt42_T1"
        Me.InjectionRound2Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound2Slot1.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound2Slot1.TabIndex = 30
        Me.InjectionRound2Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound6Slot3
        '
        Me.InjectionRound6Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound6Slot3.Location = New System.Drawing.Point(245, 185)
        Me.InjectionRound6Slot3.Mask = "##:##"
        Me.InjectionRound6Slot3.Name = "mtxt46_T3"
        Me.InjectionRound6Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound6Slot3.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound6Slot3.TabIndex = 67
        Me.InjectionRound6Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound2Slot2
        '
        Me.InjectionRound2Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound2Slot2.Location = New System.Drawing.Point(167, 61)
        Me.InjectionRound2Slot2.Mask = "##:##"
        Me.InjectionRound2Slot2.Name = "mtxt42_T2"
        Me.InjectionRound2Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound2Slot2.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound2Slot2.TabIndex = 31
        Me.InjectionRound2Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound6Slot2
        '
        Me.InjectionRound6Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound6Slot2.Location = New System.Drawing.Point(167, 185)
        Me.InjectionRound6Slot2.Mask = "##:##"
        Me.InjectionRound6Slot2.Name = "mtxt46_T2"
        Me.InjectionRound6Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound6Slot2.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound6Slot2.TabIndex = 66
        Me.InjectionRound6Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound2Slot3
        '
        Me.InjectionRound2Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound2Slot3.Location = New System.Drawing.Point(245, 61)
        Me.InjectionRound2Slot3.Mask = "##:##"
        Me.InjectionRound2Slot3.Name = "mtxt42_T3"
        Me.InjectionRound2Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound2Slot3.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound2Slot3.TabIndex = 32
        Me.InjectionRound2Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound6Slot1
        '
        Me.InjectionRound6Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound6Slot1.Location = New System.Drawing.Point(89, 185)
        Me.InjectionRound6Slot1.Mask = "##:##"
        Me.InjectionRound6Slot1.Name = "mtxt46_T1"
        Me.InjectionRound6Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound6Slot1.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound6Slot1.TabIndex = 65
        Me.InjectionRound6Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound3Slot1
        '
        Me.InjectionRound3Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound3Slot1.Location = New System.Drawing.Point(89, 92)
        Me.InjectionRound3Slot1.Mask = "##:##"
        Me.InjectionRound3Slot1.Name = "mtxt43_T1"
        Me.InjectionRound3Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound3Slot1.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound3Slot1.TabIndex = 33
        Me.InjectionRound3Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound5Slot3
        '
        Me.InjectionRound5Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound5Slot3.Location = New System.Drawing.Point(245, 154)
        Me.InjectionRound5Slot3.Mask = "##:##"
        Me.InjectionRound5Slot3.Name = "mtxt45_T3"
        Me.InjectionRound5Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound5Slot3.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound5Slot3.TabIndex = 64
        Me.InjectionRound5Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound3Slot2
        '
        Me.InjectionRound3Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound3Slot2.Location = New System.Drawing.Point(167, 92)
        Me.InjectionRound3Slot2.Mask = "##:##"
        Me.InjectionRound3Slot2.Name = "mtxt43_T2"
        Me.InjectionRound3Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound3Slot2.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound3Slot2.TabIndex = 34
        Me.InjectionRound3Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound5Slot2
        '
        Me.InjectionRound5Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound5Slot2.Location = New System.Drawing.Point(167, 154)
        Me.InjectionRound5Slot2.Mask = "##:##"
        Me.InjectionRound5Slot2.Name = "mtxt45_T2"
        Me.InjectionRound5Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound5Slot2.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound5Slot2.TabIndex = 63
        Me.InjectionRound5Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound3Slot3
        '
        Me.InjectionRound3Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound3Slot3.Location = New System.Drawing.Point(245, 92)
        Me.InjectionRound3Slot3.Mask = "##:##"
        Me.InjectionRound3Slot3.Name = "mtxt43_T3"
        Me.InjectionRound3Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound3Slot3.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound3Slot3.TabIndex = 35
        Me.InjectionRound3Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound5Slot1
        '
        Me.InjectionRound5Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound5Slot1.Location = New System.Drawing.Point(89, 154)
        Me.InjectionRound5Slot1.Mask = "##:##"
        Me.InjectionRound5Slot1.Name = "mtxt45_T1"
        Me.InjectionRound5Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound5Slot1.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound5Slot1.TabIndex = 62
        Me.InjectionRound5Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Maroon
        Me.Label20.Location = New System.Drawing.Point(323, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 25)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "T4"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InjectionRound4Slot3
        '
        Me.InjectionRound4Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound4Slot3.Location = New System.Drawing.Point(245, 123)
        Me.InjectionRound4Slot3.Mask = "##:##"
        Me.InjectionRound4Slot3.Name = "mtxt44_T3"
        Me.InjectionRound4Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound4Slot3.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound4Slot3.TabIndex = 61
        Me.InjectionRound4Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound1Slot4
        '
        Me.InjectionRound1Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound1Slot4.Location = New System.Drawing.Point(323, 30)
        Me.InjectionRound1Slot4.Mask = "##:##"
        Me.InjectionRound1Slot4.Name = "mtxt41_T4"
        Me.InjectionRound1Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound1Slot4.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound1Slot4.TabIndex = 45
        Me.InjectionRound1Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound4Slot2
        '
        Me.InjectionRound4Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound4Slot2.Location = New System.Drawing.Point(167, 123)
        Me.InjectionRound4Slot2.Mask = "##:##"
        Me.InjectionRound4Slot2.Name = "mtxt44_T2"
        Me.InjectionRound4Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound4Slot2.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound4Slot2.TabIndex = 60
        Me.InjectionRound4Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound2Slot4
        '
        Me.InjectionRound2Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound2Slot4.Location = New System.Drawing.Point(323, 61)
        Me.InjectionRound2Slot4.Mask = "##:##"
        Me.InjectionRound2Slot4.Name = "mtxt42_T4"
        Me.InjectionRound2Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound2Slot4.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound2Slot4.TabIndex = 46
        Me.InjectionRound2Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound4Slot1
        '
        Me.InjectionRound4Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound4Slot1.Location = New System.Drawing.Point(89, 123)
        Me.InjectionRound4Slot1.Mask = "##:##"
        Me.InjectionRound4Slot1.Name = "mtxt44_T1"
        Me.InjectionRound4Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound4Slot1.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound4Slot1.TabIndex = 59
        Me.InjectionRound4Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound3Slot4
        '
        Me.InjectionRound3Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound3Slot4.Location = New System.Drawing.Point(323, 92)
        Me.InjectionRound3Slot4.Mask = "##:##"
        Me.InjectionRound3Slot4.Name = "mtxt43_T4"
        Me.InjectionRound3Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound3Slot4.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound3Slot4.TabIndex = 47
        Me.InjectionRound3Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(27, 191)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 17)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "6. 6회"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Maroon
        Me.Label19.Location = New System.Drawing.Point(401, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 25)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "T5"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(27, 160)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 17)
        Me.Label22.TabIndex = 57
        Me.Label22.Text = "5. 5회"
        '
        'InjectionRound1Slot5
        '
        Me.InjectionRound1Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound1Slot5.Location = New System.Drawing.Point(401, 30)
        Me.InjectionRound1Slot5.Mask = "##:##"
        Me.InjectionRound1Slot5.Name = "mtxt41_T5"
        Me.InjectionRound1Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound1Slot5.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound1Slot5.TabIndex = 49
        Me.InjectionRound1Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(27, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 17)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "4. 4회"
        '
        'InjectionRound2Slot5
        '
        Me.InjectionRound2Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound2Slot5.Location = New System.Drawing.Point(401, 61)
        Me.InjectionRound2Slot5.Mask = "##:##"
        Me.InjectionRound2Slot5.Name = "mtxt42_T5"
        Me.InjectionRound2Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound2Slot5.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound2Slot5.TabIndex = 50
        Me.InjectionRound2Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound3Slot6
        '
        Me.InjectionRound3Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound3Slot6.Location = New System.Drawing.Point(479, 92)
        Me.InjectionRound3Slot6.Mask = "##:##"
        Me.InjectionRound3Slot6.Name = "mtxt43_T6"
        Me.InjectionRound3Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound3Slot6.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound3Slot6.TabIndex = 55
        Me.InjectionRound3Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound3Slot5
        '
        Me.InjectionRound3Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound3Slot5.Location = New System.Drawing.Point(401, 92)
        Me.InjectionRound3Slot5.Mask = "##:##"
        Me.InjectionRound3Slot5.Name = "mtxt43_T5"
        Me.InjectionRound3Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound3Slot5.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound3Slot5.TabIndex = 51
        Me.InjectionRound3Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InjectionRound2Slot6
        '
        Me.InjectionRound2Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound2Slot6.Location = New System.Drawing.Point(479, 61)
        Me.InjectionRound2Slot6.Mask = "##:##"
        Me.InjectionRound2Slot6.Name = "mtxt42_T6"
        Me.InjectionRound2Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound2Slot6.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound2Slot6.TabIndex = 54
        Me.InjectionRound2Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(479, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 25)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "T6"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InjectionRound1Slot6
        '
        Me.InjectionRound1Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InjectionRound1Slot6.Location = New System.Drawing.Point(479, 30)
        Me.InjectionRound1Slot6.Mask = "##:##"
        Me.InjectionRound1Slot6.Name = "mtxt41_T6"
        Me.InjectionRound1Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InjectionRound1Slot6.Size = New System.Drawing.Size(72, 25)
        Me.InjectionRound1Slot6.TabIndex = 53
        Me.InjectionRound1Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MedicationPanel
        '
        Me.MedicationPanel.Controls.Add(Me.Label1)
        Me.MedicationPanel.Controls.Add(Me.Label2)
        Me.MedicationPanel.Controls.Add(Me.Label3)
        Me.MedicationPanel.Controls.Add(Me.Label4)
        Me.MedicationPanel.Controls.Add(Me.Label9)
        Me.MedicationPanel.Controls.Add(Me.PreMealDose1)
        Me.MedicationPanel.Controls.Add(Me.Label10)
        Me.MedicationPanel.Controls.Add(Me.Label11)
        Me.MedicationPanel.Controls.Add(Me.Label12)
        Me.MedicationPanel.Controls.Add(Me.PreMealDose2)
        Me.MedicationPanel.Controls.Add(Me.PreMealDose3)
        Me.MedicationPanel.Controls.Add(Me.PreMealDose4)
        Me.MedicationPanel.Controls.Add(Me.PostMealDose1)
        Me.MedicationPanel.Controls.Add(Me.PostMealDose2)
        Me.MedicationPanel.Controls.Add(Me.PostMealDose3)
        Me.MedicationPanel.Controls.Add(Me.PostMealDose4)
        Me.MedicationPanel.Controls.Add(Me.InterMealDose1)
        Me.MedicationPanel.Controls.Add(Me.InterMealDose2)
        Me.MedicationPanel.Controls.Add(Me.InterMealDose3)
        Me.MedicationPanel.Controls.Add(Me.InterMealDose4)
        Me.MedicationPanel.Controls.Add(Me.Label16)
        Me.MedicationPanel.Controls.Add(Me.PreMealDose5)
        Me.MedicationPanel.Controls.Add(Me.PostMealDose5)
        Me.MedicationPanel.Controls.Add(Me.InterMealDose5)
        Me.MedicationPanel.Controls.Add(Me.Label17)
        Me.MedicationPanel.Controls.Add(Me.PreMealDose6)
        Me.MedicationPanel.Controls.Add(Me.PostMealDose6)
        Me.MedicationPanel.Controls.Add(Me.InterMealDose6)
        Me.MedicationPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MedicationPanel.Location = New System.Drawing.Point(0, 0)
        Me.MedicationPanel.Name = "pnl03"
        Me.MedicationPanel.Size = New System.Drawing.Size(566, 132)
        Me.MedicationPanel.TabIndex = 77
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "▣ 투약"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "1. 식전"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "2. 식후"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "3. 식간"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(89, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 25)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "T1"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PreMealDose1
        '
        Me.PreMealDose1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreMealDose1.Location = New System.Drawing.Point(89, 35)
        Me.PreMealDose1.Mask = "##:##"
        Me.PreMealDose1.Name = "mtxt31_T1"
        Me.PreMealDose1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PreMealDose1.Size = New System.Drawing.Size(72, 25)
        Me.PreMealDose1.TabIndex = 9
        Me.PreMealDose1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(167, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 25)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "T2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(245, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 25)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "T3"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(323, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 25)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "T4"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PreMealDose2
        '
        Me.PreMealDose2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreMealDose2.Location = New System.Drawing.Point(167, 35)
        Me.PreMealDose2.Mask = "##:##"
        Me.PreMealDose2.Name = "mtxt31_T2"
        Me.PreMealDose2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PreMealDose2.Size = New System.Drawing.Size(72, 25)
        Me.PreMealDose2.TabIndex = 13
        Me.PreMealDose2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PreMealDose3
        '
        Me.PreMealDose3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreMealDose3.Location = New System.Drawing.Point(245, 35)
        Me.PreMealDose3.Mask = "##:##"
        Me.PreMealDose3.Name = "mtxt31_T3"
        Me.PreMealDose3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PreMealDose3.Size = New System.Drawing.Size(72, 25)
        Me.PreMealDose3.TabIndex = 14
        Me.PreMealDose3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PreMealDose4
        '
        Me.PreMealDose4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreMealDose4.Location = New System.Drawing.Point(323, 35)
        Me.PreMealDose4.Mask = "##:##"
        Me.PreMealDose4.Name = "mtxt31_T4"
        Me.PreMealDose4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PreMealDose4.Size = New System.Drawing.Size(72, 25)
        Me.PreMealDose4.TabIndex = 15
        Me.PreMealDose4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PostMealDose1
        '
        Me.PostMealDose1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostMealDose1.Location = New System.Drawing.Point(89, 66)
        Me.PostMealDose1.Mask = "##:##"
        Me.PostMealDose1.Name = "mtxt32_T1"
        Me.PostMealDose1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PostMealDose1.Size = New System.Drawing.Size(72, 25)
        Me.PostMealDose1.TabIndex = 16
        Me.PostMealDose1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PostMealDose2
        '
        Me.PostMealDose2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostMealDose2.Location = New System.Drawing.Point(167, 66)
        Me.PostMealDose2.Mask = "##:##"
        Me.PostMealDose2.Name = "mtxt32_T2"
        Me.PostMealDose2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PostMealDose2.Size = New System.Drawing.Size(72, 25)
        Me.PostMealDose2.TabIndex = 17
        Me.PostMealDose2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PostMealDose3
        '
        Me.PostMealDose3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostMealDose3.Location = New System.Drawing.Point(245, 66)
        Me.PostMealDose3.Mask = "##:##"
        Me.PostMealDose3.Name = "mtxt32_T3"
        Me.PostMealDose3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PostMealDose3.Size = New System.Drawing.Size(72, 25)
        Me.PostMealDose3.TabIndex = 18
        Me.PostMealDose3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PostMealDose4
        '
        Me.PostMealDose4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostMealDose4.Location = New System.Drawing.Point(323, 66)
        Me.PostMealDose4.Mask = "##:##"
        Me.PostMealDose4.Name = "mtxt32_T4"
        Me.PostMealDose4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PostMealDose4.Size = New System.Drawing.Size(72, 25)
        Me.PostMealDose4.TabIndex = 19
        Me.PostMealDose4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InterMealDose1
        '
        Me.InterMealDose1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InterMealDose1.Location = New System.Drawing.Point(89, 97)
        Me.InterMealDose1.Mask = "##:##"
        Me.InterMealDose1.Name = "mtxt33_T1"
        Me.InterMealDose1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InterMealDose1.Size = New System.Drawing.Size(72, 25)
        Me.InterMealDose1.TabIndex = 20
        Me.InterMealDose1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InterMealDose2
        '
        Me.InterMealDose2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InterMealDose2.Location = New System.Drawing.Point(167, 97)
        Me.InterMealDose2.Mask = "##:##"
        Me.InterMealDose2.Name = "mtxt33_T2"
        Me.InterMealDose2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InterMealDose2.Size = New System.Drawing.Size(72, 25)
        Me.InterMealDose2.TabIndex = 21
        Me.InterMealDose2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InterMealDose3
        '
        Me.InterMealDose3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InterMealDose3.Location = New System.Drawing.Point(245, 97)
        Me.InterMealDose3.Mask = "##:##"
        Me.InterMealDose3.Name = "mtxt33_T3"
        Me.InterMealDose3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InterMealDose3.Size = New System.Drawing.Size(72, 25)
        Me.InterMealDose3.TabIndex = 22
        Me.InterMealDose3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InterMealDose4
        '
        Me.InterMealDose4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InterMealDose4.Location = New System.Drawing.Point(323, 97)
        Me.InterMealDose4.Mask = "##:##"
        Me.InterMealDose4.Name = "mtxt33_T4"
        Me.InterMealDose4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InterMealDose4.Size = New System.Drawing.Size(72, 25)
        Me.InterMealDose4.TabIndex = 23
        Me.InterMealDose4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Maroon
        Me.Label16.Location = New System.Drawing.Point(401, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 25)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "T5"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PreMealDose5
        '
        Me.PreMealDose5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreMealDose5.Location = New System.Drawing.Point(401, 35)
        Me.PreMealDose5.Mask = "##:##"
        Me.PreMealDose5.Name = "mtxt31_T5"
        Me.PreMealDose5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PreMealDose5.Size = New System.Drawing.Size(72, 25)
        Me.PreMealDose5.TabIndex = 37
        Me.PreMealDose5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PostMealDose5
        '
        Me.PostMealDose5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostMealDose5.Location = New System.Drawing.Point(401, 66)
        Me.PostMealDose5.Mask = "##:##"
        Me.PostMealDose5.Name = "mtxt32_T5"
        Me.PostMealDose5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PostMealDose5.Size = New System.Drawing.Size(72, 25)
        Me.PostMealDose5.TabIndex = 38
        Me.PostMealDose5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InterMealDose5
        '
        Me.InterMealDose5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InterMealDose5.Location = New System.Drawing.Point(401, 97)
        Me.InterMealDose5.Mask = "##:##"
        Me.InterMealDose5.Name = "mtxt33_T5"
        Me.InterMealDose5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InterMealDose5.Size = New System.Drawing.Size(72, 25)
        Me.InterMealDose5.TabIndex = 39
        Me.InterMealDose5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Location = New System.Drawing.Point(479, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 25)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "T6"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PreMealDose6
        '
        Me.PreMealDose6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreMealDose6.Location = New System.Drawing.Point(479, 35)
        Me.PreMealDose6.Mask = "##:##"
        Me.PreMealDose6.Name = "mtxt31_T6"
        Me.PreMealDose6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PreMealDose6.Size = New System.Drawing.Size(72, 25)
        Me.PreMealDose6.TabIndex = 41
        Me.PreMealDose6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PostMealDose6
        '
        Me.PostMealDose6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostMealDose6.Location = New System.Drawing.Point(479, 66)
        Me.PostMealDose6.Mask = "##:##"
        Me.PostMealDose6.Name = "mtxt32_T6"
        Me.PostMealDose6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.PostMealDose6.Size = New System.Drawing.Size(72, 25)
        Me.PostMealDose6.TabIndex = 42
        Me.PostMealDose6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InterMealDose6
        '
        Me.InterMealDose6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InterMealDose6.Location = New System.Drawing.Point(479, 97)
        Me.InterMealDose6.Mask = "##:##"
        Me.InterMealDose6.Name = "mtxt33_T6"
        Me.InterMealDose6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.InterMealDose6.Size = New System.Drawing.Size(72, 25)
        Me.InterMealDose6.TabIndex = 43
        Me.InterMealDose6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstPanel
        '
        Me.BstPanel.Controls.Add(Me.Label24)
        Me.BstPanel.Controls.Add(Me.Label25)
        Me.BstPanel.Controls.Add(Me.BstRound6Slot6)
        Me.BstPanel.Controls.Add(Me.Label26)
        Me.BstPanel.Controls.Add(Me.BstRound5Slot6)
        Me.BstPanel.Controls.Add(Me.Label27)
        Me.BstPanel.Controls.Add(Me.BstRound4Slot6)
        Me.BstPanel.Controls.Add(Me.Label28)
        Me.BstPanel.Controls.Add(Me.BstRound6Slot5)
        Me.BstPanel.Controls.Add(Me.BstRound1Slot1)
        Me.BstPanel.Controls.Add(Me.BstRound5Slot5)
        Me.BstPanel.Controls.Add(Me.Label29)
        Me.BstPanel.Controls.Add(Me.BstRound4Slot5)
        Me.BstPanel.Controls.Add(Me.Label30)
        Me.BstPanel.Controls.Add(Me.BstRound6Slot4)
        Me.BstPanel.Controls.Add(Me.BstRound1Slot2)
        Me.BstPanel.Controls.Add(Me.BstRound5Slot4)
        Me.BstPanel.Controls.Add(Me.BstRound1Slot3)
        Me.BstPanel.Controls.Add(Me.BstRound4Slot4)
        Me.BstPanel.Controls.Add(Me.BstRound2Slot1)
        Me.BstPanel.Controls.Add(Me.BstRound6Slot3)
        Me.BstPanel.Controls.Add(Me.BstRound2Slot2)
        Me.BstPanel.Controls.Add(Me.BstRound6Slot2)
        Me.BstPanel.Controls.Add(Me.BstRound2Slot3)
        Me.BstPanel.Controls.Add(Me.BstRound6Slot1)
        Me.BstPanel.Controls.Add(Me.BstRound3Slot1)
        Me.BstPanel.Controls.Add(Me.BstRound5Slot3)
        Me.BstPanel.Controls.Add(Me.BstRound3Slot2)
        Me.BstPanel.Controls.Add(Me.BstRound5Slot2)
        Me.BstPanel.Controls.Add(Me.BstRound3Slot3)
        Me.BstPanel.Controls.Add(Me.BstRound5Slot1)
        Me.BstPanel.Controls.Add(Me.Label31)
        Me.BstPanel.Controls.Add(Me.BstRound4Slot3)
        Me.BstPanel.Controls.Add(Me.BstRound1Slot4)
        Me.BstPanel.Controls.Add(Me.BstRound4Slot2)
        Me.BstPanel.Controls.Add(Me.BstRound2Slot4)
        Me.BstPanel.Controls.Add(Me.BstRound4Slot1)
        Me.BstPanel.Controls.Add(Me.BstRound3Slot4)
        Me.BstPanel.Controls.Add(Me.Label32)
        Me.BstPanel.Controls.Add(Me.Label33)
        Me.BstPanel.Controls.Add(Me.Label34)
        Me.BstPanel.Controls.Add(Me.BstRound1Slot5)
        Me.BstPanel.Controls.Add(Me.Label35)
        Me.BstPanel.Controls.Add(Me.BstRound2Slot5)
        Me.BstPanel.Controls.Add(Me.BstRound3Slot6)
        Me.BstPanel.Controls.Add(Me.BstRound3Slot5)
        Me.BstPanel.Controls.Add(Me.BstRound2Slot6)
        Me.BstPanel.Controls.Add(Me.Label36)
        Me.BstPanel.Controls.Add(Me.BstRound1Slot6)
        Me.BstPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.BstPanel.Location = New System.Drawing.Point(0, 346)
        Me.BstPanel.Name = "pnl05"
        Me.BstPanel.Size = New System.Drawing.Size(566, 214)
        Me.BstPanel.TabIndex = 79
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label24.Location = New System.Drawing.Point(11, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 17)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "▣ BST"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(27, 36)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 17)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "1. 1회"
        '
        'BstRound6Slot6
        '
        Me.BstRound6Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound6Slot6.Location = New System.Drawing.Point(479, 185)
        Me.BstRound6Slot6.Mask = "##:##"
        Me.BstRound6Slot6.Name = "mtxtZ6_T6"
        Me.BstRound6Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound6Slot6.Size = New System.Drawing.Size(72, 25)
        Me.BstRound6Slot6.TabIndex = 76
        Me.BstRound6Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(27, 67)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 17)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "2. 2회"
        '
        'BstRound5Slot6
        '
        Me.BstRound5Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound5Slot6.Location = New System.Drawing.Point(479, 154)
        Me.BstRound5Slot6.Mask = "##:##"
        Me.BstRound5Slot6.Name = "mtxtZ5_T6"
        Me.BstRound5Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound5Slot6.Size = New System.Drawing.Size(72, 25)
        Me.BstRound5Slot6.TabIndex = 75
        Me.BstRound5Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(27, 98)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 17)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "3. 3회"
        '
        'BstRound4Slot6
        '
        Me.BstRound4Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound4Slot6.Location = New System.Drawing.Point(479, 123)
        Me.BstRound4Slot6.Mask = "##:##"
        Me.BstRound4Slot6.Name = "mtxtZ4_T6"
        Me.BstRound4Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound4Slot6.Size = New System.Drawing.Size(72, 25)
        Me.BstRound4Slot6.TabIndex = 74
        Me.BstRound4Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Location = New System.Drawing.Point(89, 3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 25)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "T1"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BstRound6Slot5
        '
        Me.BstRound6Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound6Slot5.Location = New System.Drawing.Point(401, 185)
        Me.BstRound6Slot5.Mask = "##:##"
        Me.BstRound6Slot5.Name = "mtxtZ6_T5"
        Me.BstRound6Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound6Slot5.Size = New System.Drawing.Size(72, 25)
        Me.BstRound6Slot5.TabIndex = 73
        Me.BstRound6Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound1Slot1
        '
        Me.BstRound1Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound1Slot1.Location = New System.Drawing.Point(89, 30)
        Me.BstRound1Slot1.Mask = "##:##"
        Me.BstRound1Slot1.Name = "mtxtZ1_T1"
        Me.BstRound1Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound1Slot1.Size = New System.Drawing.Size(72, 25)
        Me.BstRound1Slot1.TabIndex = 25
        Me.BstRound1Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound5Slot5
        '
        Me.BstRound5Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound5Slot5.Location = New System.Drawing.Point(401, 154)
        Me.BstRound5Slot5.Mask = "##:##"
        Me.BstRound5Slot5.Name = "mtxtZ5_T5"
        Me.BstRound5Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound5Slot5.Size = New System.Drawing.Size(72, 25)
        Me.BstRound5Slot5.TabIndex = 72
        Me.BstRound5Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Maroon
        Me.Label29.Location = New System.Drawing.Point(167, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 25)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "T2"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BstRound4Slot5
        '
        Me.BstRound4Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound4Slot5.Location = New System.Drawing.Point(401, 123)
        Me.BstRound4Slot5.Mask = "##:##"
        Me.BstRound4Slot5.Name = "mtxtZ4_T5"
        Me.BstRound4Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound4Slot5.Size = New System.Drawing.Size(72, 25)
        Me.BstRound4Slot5.TabIndex = 71
        Me.BstRound4Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Maroon
        Me.Label30.Location = New System.Drawing.Point(245, 3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 25)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "T3"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BstRound6Slot4
        '
        Me.BstRound6Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound6Slot4.Location = New System.Drawing.Point(323, 185)
        Me.BstRound6Slot4.Mask = "##:##"
        Me.BstRound6Slot4.Name = "mtxtZ6_T4"
        Me.BstRound6Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound6Slot4.Size = New System.Drawing.Size(72, 25)
        Me.BstRound6Slot4.TabIndex = 70
        Me.BstRound6Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound1Slot2
        '
        Me.BstRound1Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound1Slot2.Location = New System.Drawing.Point(167, 30)
        Me.BstRound1Slot2.Mask = "##:##"
        Me.BstRound1Slot2.Name = "mtxtZ1_T2"
        Me.BstRound1Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound1Slot2.Size = New System.Drawing.Size(72, 25)
        Me.BstRound1Slot2.TabIndex = 28
        Me.BstRound1Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound5Slot4
        '
        Me.BstRound5Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound5Slot4.Location = New System.Drawing.Point(323, 154)
        Me.BstRound5Slot4.Mask = "##:##"
        Me.BstRound5Slot4.Name = "mtxtZ5_T4"
        Me.BstRound5Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound5Slot4.Size = New System.Drawing.Size(72, 25)
        Me.BstRound5Slot4.TabIndex = 69
        Me.BstRound5Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound1Slot3
        '
        Me.BstRound1Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound1Slot3.Location = New System.Drawing.Point(245, 30)
        Me.BstRound1Slot3.Mask = "##:##"
        Me.BstRound1Slot3.Name = "mtxtZ1_T3"
        Me.BstRound1Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound1Slot3.Size = New System.Drawing.Size(72, 25)
        Me.BstRound1Slot3.TabIndex = 29
        Me.BstRound1Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound4Slot4
        '
        Me.BstRound4Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound4Slot4.Location = New System.Drawing.Point(323, 123)
        Me.BstRound4Slot4.Mask = "##:##"
        Me.BstRound4Slot4.Name = "mtxtZ4_T4"
        Me.BstRound4Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound4Slot4.Size = New System.Drawing.Size(72, 25)
        Me.BstRound4Slot4.TabIndex = 68
        Me.BstRound4Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound2Slot1
        '
        Me.BstRound2Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound2Slot1.Location = New System.Drawing.Point(89, 61)
        Me.BstRound2Slot1.Mask = "##:##"
        Me.BstRound2Slot1.Name = "mtxtZ2_T1"
        Me.BstRound2Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound2Slot1.Size = New System.Drawing.Size(72, 25)
        Me.BstRound2Slot1.TabIndex = 30
        Me.BstRound2Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound6Slot3
        '
        Me.BstRound6Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound6Slot3.Location = New System.Drawing.Point(245, 185)
        Me.BstRound6Slot3.Mask = "##:##"
        Me.BstRound6Slot3.Name = "mtxtZ6_T3"
        Me.BstRound6Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound6Slot3.Size = New System.Drawing.Size(72, 25)
        Me.BstRound6Slot3.TabIndex = 67
        Me.BstRound6Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound2Slot2
        '
        Me.BstRound2Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound2Slot2.Location = New System.Drawing.Point(167, 61)
        Me.BstRound2Slot2.Mask = "##:##"
        Me.BstRound2Slot2.Name = "mtxtZ2_T2"
        Me.BstRound2Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound2Slot2.Size = New System.Drawing.Size(72, 25)
        Me.BstRound2Slot2.TabIndex = 31
        Me.BstRound2Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound6Slot2
        '
        Me.BstRound6Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound6Slot2.Location = New System.Drawing.Point(167, 185)
        Me.BstRound6Slot2.Mask = "##:##"
        Me.BstRound6Slot2.Name = "mtxtZ6_T2"
        Me.BstRound6Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound6Slot2.Size = New System.Drawing.Size(72, 25)
        Me.BstRound6Slot2.TabIndex = 66
        Me.BstRound6Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound2Slot3
        '
        Me.BstRound2Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound2Slot3.Location = New System.Drawing.Point(245, 61)
        Me.BstRound2Slot3.Mask = "##:##"
        Me.BstRound2Slot3.Name = "mtxtZ2_T3"
        Me.BstRound2Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound2Slot3.Size = New System.Drawing.Size(72, 25)
        Me.BstRound2Slot3.TabIndex = 32
        Me.BstRound2Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound6Slot1
        '
        Me.BstRound6Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound6Slot1.Location = New System.Drawing.Point(89, 185)
        Me.BstRound6Slot1.Mask = "##:##"
        Me.BstRound6Slot1.Name = "mtxtZ6_T1"
        Me.BstRound6Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound6Slot1.Size = New System.Drawing.Size(72, 25)
        Me.BstRound6Slot1.TabIndex = 65
        Me.BstRound6Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound3Slot1
        '
        Me.BstRound3Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound3Slot1.Location = New System.Drawing.Point(89, 92)
        Me.BstRound3Slot1.Mask = "##:##"
        Me.BstRound3Slot1.Name = "mtxtZ3_T1"
        Me.BstRound3Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound3Slot1.Size = New System.Drawing.Size(72, 25)
        Me.BstRound3Slot1.TabIndex = 33
        Me.BstRound3Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound5Slot3
        '
        Me.BstRound5Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound5Slot3.Location = New System.Drawing.Point(245, 154)
        Me.BstRound5Slot3.Mask = "##:##"
        Me.BstRound5Slot3.Name = "mtxtZ5_T3"
        Me.BstRound5Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound5Slot3.Size = New System.Drawing.Size(72, 25)
        Me.BstRound5Slot3.TabIndex = 64
        Me.BstRound5Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound3Slot2
        '
        Me.BstRound3Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound3Slot2.Location = New System.Drawing.Point(167, 92)
        Me.BstRound3Slot2.Mask = "##:##"
        Me.BstRound3Slot2.Name = "mtxtZ3_T2"
        Me.BstRound3Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound3Slot2.Size = New System.Drawing.Size(72, 25)
        Me.BstRound3Slot2.TabIndex = 34
        Me.BstRound3Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound5Slot2
        '
        Me.BstRound5Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound5Slot2.Location = New System.Drawing.Point(167, 154)
        Me.BstRound5Slot2.Mask = "##:##"
        Me.BstRound5Slot2.Name = "mtxtZ5_T2"
        Me.BstRound5Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound5Slot2.Size = New System.Drawing.Size(72, 25)
        Me.BstRound5Slot2.TabIndex = 63
        Me.BstRound5Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound3Slot3
        '
        Me.BstRound3Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound3Slot3.Location = New System.Drawing.Point(245, 92)
        Me.BstRound3Slot3.Mask = "##:##"
        Me.BstRound3Slot3.Name = "mtxtZ3_T3"
        Me.BstRound3Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound3Slot3.Size = New System.Drawing.Size(72, 25)
        Me.BstRound3Slot3.TabIndex = 35
        Me.BstRound3Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound5Slot1
        '
        Me.BstRound5Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound5Slot1.Location = New System.Drawing.Point(89, 154)
        Me.BstRound5Slot1.Mask = "##:##"
        Me.BstRound5Slot1.Name = "mtxtZ5_T1"
        Me.BstRound5Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound5Slot1.Size = New System.Drawing.Size(72, 25)
        Me.BstRound5Slot1.TabIndex = 62
        Me.BstRound5Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Maroon
        Me.Label31.Location = New System.Drawing.Point(323, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 25)
        Me.Label31.TabIndex = 44
        Me.Label31.Text = "T4"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BstRound4Slot3
        '
        Me.BstRound4Slot3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound4Slot3.Location = New System.Drawing.Point(245, 123)
        Me.BstRound4Slot3.Mask = "##:##"
        Me.BstRound4Slot3.Name = "mtxtZ4_T3"
        Me.BstRound4Slot3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound4Slot3.Size = New System.Drawing.Size(72, 25)
        Me.BstRound4Slot3.TabIndex = 61
        Me.BstRound4Slot3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound1Slot4
        '
        Me.BstRound1Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound1Slot4.Location = New System.Drawing.Point(323, 30)
        Me.BstRound1Slot4.Mask = "##:##"
        Me.BstRound1Slot4.Name = "mtxtZ1_T4"
        Me.BstRound1Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound1Slot4.Size = New System.Drawing.Size(72, 25)
        Me.BstRound1Slot4.TabIndex = 45
        Me.BstRound1Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound4Slot2
        '
        Me.BstRound4Slot2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound4Slot2.Location = New System.Drawing.Point(167, 123)
        Me.BstRound4Slot2.Mask = "##:##"
        Me.BstRound4Slot2.Name = "mtxtZ4_T2"
        Me.BstRound4Slot2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound4Slot2.Size = New System.Drawing.Size(72, 25)
        Me.BstRound4Slot2.TabIndex = 60
        Me.BstRound4Slot2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound2Slot4
        '
        Me.BstRound2Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound2Slot4.Location = New System.Drawing.Point(323, 61)
        Me.BstRound2Slot4.Mask = "##:##"
        Me.BstRound2Slot4.Name = "mtxtZ2_T4"
        Me.BstRound2Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound2Slot4.Size = New System.Drawing.Size(72, 25)
        Me.BstRound2Slot4.TabIndex = 46
        Me.BstRound2Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound4Slot1
        '
        Me.BstRound4Slot1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound4Slot1.Location = New System.Drawing.Point(89, 123)
        Me.BstRound4Slot1.Mask = "##:##"
        Me.BstRound4Slot1.Name = "mtxtZ4_T1"
        Me.BstRound4Slot1.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound4Slot1.Size = New System.Drawing.Size(72, 25)
        Me.BstRound4Slot1.TabIndex = 59
        Me.BstRound4Slot1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound3Slot4
        '
        Me.BstRound3Slot4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound3Slot4.Location = New System.Drawing.Point(323, 92)
        Me.BstRound3Slot4.Mask = "##:##"
        Me.BstRound3Slot4.Name = "mtxtZ3_T4"
        Me.BstRound3Slot4.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound3Slot4.Size = New System.Drawing.Size(72, 25)
        Me.BstRound3Slot4.TabIndex = 47
        Me.BstRound3Slot4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(27, 191)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(43, 17)
        Me.Label32.TabIndex = 58
        Me.Label32.Text = "6. 6회"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Maroon
        Me.Label33.Location = New System.Drawing.Point(401, 3)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 25)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "T5"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(27, 160)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 17)
        Me.Label34.TabIndex = 57
        Me.Label34.Text = "5. 5회"
        '
        'BstRound1Slot5
        '
        Me.BstRound1Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound1Slot5.Location = New System.Drawing.Point(401, 30)
        Me.BstRound1Slot5.Mask = "##:##"
        Me.BstRound1Slot5.Name = "mtxtZ1_T5"
        Me.BstRound1Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound1Slot5.Size = New System.Drawing.Size(72, 25)
        Me.BstRound1Slot5.TabIndex = 49
        Me.BstRound1Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(27, 129)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 17)
        Me.Label35.TabIndex = 56
        Me.Label35.Text = "4. 4회"
        '
        'BstRound2Slot5
        '
        Me.BstRound2Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound2Slot5.Location = New System.Drawing.Point(401, 61)
        Me.BstRound2Slot5.Mask = "##:##"
        Me.BstRound2Slot5.Name = "mtxtZ2_T5"
        Me.BstRound2Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound2Slot5.Size = New System.Drawing.Size(72, 25)
        Me.BstRound2Slot5.TabIndex = 50
        Me.BstRound2Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound3Slot6
        '
        Me.BstRound3Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound3Slot6.Location = New System.Drawing.Point(479, 92)
        Me.BstRound3Slot6.Mask = "##:##"
        Me.BstRound3Slot6.Name = "mtxtZ3_T6"
        Me.BstRound3Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound3Slot6.Size = New System.Drawing.Size(72, 25)
        Me.BstRound3Slot6.TabIndex = 55
        Me.BstRound3Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound3Slot5
        '
        Me.BstRound3Slot5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound3Slot5.Location = New System.Drawing.Point(401, 92)
        Me.BstRound3Slot5.Mask = "##:##"
        Me.BstRound3Slot5.Name = "mtxtZ3_T5"
        Me.BstRound3Slot5.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound3Slot5.Size = New System.Drawing.Size(72, 25)
        Me.BstRound3Slot5.TabIndex = 51
        Me.BstRound3Slot5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BstRound2Slot6
        '
        Me.BstRound2Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound2Slot6.Location = New System.Drawing.Point(479, 61)
        Me.BstRound2Slot6.Mask = "##:##"
        Me.BstRound2Slot6.Name = "mtxtZ2_T6"
        Me.BstRound2Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound2Slot6.Size = New System.Drawing.Size(72, 25)
        Me.BstRound2Slot6.TabIndex = 54
        Me.BstRound2Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Maroon
        Me.Label36.Location = New System.Drawing.Point(479, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(72, 25)
        Me.Label36.TabIndex = 52
        Me.Label36.Text = "T6"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BstRound1Slot6
        '
        Me.BstRound1Slot6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BstRound1Slot6.Location = New System.Drawing.Point(479, 30)
        Me.BstRound1Slot6.Mask = "##:##"
        Me.BstRound1Slot6.Name = "mtxtZ1_T6"
        Me.BstRound1Slot6.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.BstRound1Slot6.Size = New System.Drawing.Size(72, 25)
        Me.BstRound1Slot6.TabIndex = 53
        Me.BstRound1Slot6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmActingTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(566, 595)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmActingTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "액팅시간 설정"
        Me.Panel1.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.InjectionPanel.ResumeLayout(False)
        Me.InjectionPanel.PerformLayout()
        Me.MedicationPanel.ResumeLayout(False)
        Me.MedicationPanel.PerformLayout()
        Me.BstPanel.ResumeLayout(False)
        Me.BstPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents InjectionRound6Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound5Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound4Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound6Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound5Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound4Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound6Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound5Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound4Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound6Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound6Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound6Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound5Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound5Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound5Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound4Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound4Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound4Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents InjectionRound3Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound2Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound1Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents InjectionRound3Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound2Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound1Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents InjectionRound3Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound2Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound1Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents InterMealDose6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PostMealDose6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PreMealDose6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents InterMealDose5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PostMealDose5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PreMealDose5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents InjectionRound3Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound3Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound3Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound2Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound2Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound2Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound1Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InjectionRound1Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents InjectionRound1Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents InterMealDose4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InterMealDose3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InterMealDose2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents InterMealDose1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PostMealDose4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PostMealDose3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PostMealDose2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PostMealDose1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PreMealDose4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PreMealDose3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PreMealDose2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PreMealDose1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InjectionPanel As System.Windows.Forms.Panel
    Friend WithEvents MedicationPanel As System.Windows.Forms.Panel
    Friend WithEvents BstPanel As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BstRound6Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BstRound5Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents BstRound4Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents BstRound6Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound1Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound5Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents BstRound4Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents BstRound6Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound1Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound5Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound1Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound4Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound2Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound6Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound2Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound6Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound2Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound6Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound3Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound5Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound3Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound5Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound3Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound5Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents BstRound4Slot3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound1Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound4Slot2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound2Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound4Slot1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound3Slot4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents BstRound1Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents BstRound2Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound3Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound3Slot5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BstRound2Slot6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents BstRound1Slot6 As System.Windows.Forms.MaskedTextBox
End Class
