<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChamgoAdd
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
        Me.txt_name = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chk_A = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_B = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_C = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_D = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_E = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chk_F = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txt_F = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.chk_G = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txt_G = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'txt_name
        '
        Me.txt_name.Border.Class = "TextBoxBorder"
        Me.txt_name.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_name.Location = New System.Drawing.Point(395, 101)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.PreventEnterBeep = True
        Me.txt_name.Size = New System.Drawing.Size(100, 21)
        Me.txt_name.TabIndex = 0
        '
        'chk_A
        '
        '
        '
        '
        Me.chk_A.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_A.Location = New System.Drawing.Point(395, 140)
        Me.chk_A.Name = "chk_A"
        Me.chk_A.Size = New System.Drawing.Size(100, 23)
        Me.chk_A.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_A.TabIndex = 1
        Me.chk_A.Text = "CheckBoxX1"
        '
        'chk_B
        '
        '
        '
        '
        Me.chk_B.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_B.Location = New System.Drawing.Point(395, 169)
        Me.chk_B.Name = "chk_B"
        Me.chk_B.Size = New System.Drawing.Size(100, 23)
        Me.chk_B.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_B.TabIndex = 1
        Me.chk_B.Text = "CheckBoxX1"
        '
        'chk_C
        '
        '
        '
        '
        Me.chk_C.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_C.Location = New System.Drawing.Point(395, 198)
        Me.chk_C.Name = "chk_C"
        Me.chk_C.Size = New System.Drawing.Size(100, 23)
        Me.chk_C.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_C.TabIndex = 1
        Me.chk_C.Text = "CheckBoxX1"
        '
        'chk_D
        '
        '
        '
        '
        Me.chk_D.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_D.Location = New System.Drawing.Point(395, 227)
        Me.chk_D.Name = "chk_D"
        Me.chk_D.Size = New System.Drawing.Size(100, 23)
        Me.chk_D.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_D.TabIndex = 1
        Me.chk_D.Text = "CheckBoxX1"
        '
        'chk_E
        '
        '
        '
        '
        Me.chk_E.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_E.Location = New System.Drawing.Point(395, 256)
        Me.chk_E.Name = "chk_E"
        Me.chk_E.Size = New System.Drawing.Size(100, 23)
        Me.chk_E.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_E.TabIndex = 1
        Me.chk_E.Text = "CheckBoxX1"
        '
        'chk_F
        '
        '
        '
        '
        Me.chk_F.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_F.Location = New System.Drawing.Point(395, 285)
        Me.chk_F.Name = "chk_F"
        Me.chk_F.Size = New System.Drawing.Size(100, 23)
        Me.chk_F.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_F.TabIndex = 1
        Me.chk_F.Text = "CheckBoxX1"
        '
        'txt_F
        '
        Me.txt_F.Border.Class = "TextBoxBorder"
        Me.txt_F.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_F.Location = New System.Drawing.Point(395, 326)
        Me.txt_F.Name = "txt_F"
        Me.txt_F.PreventEnterBeep = True
        Me.txt_F.Size = New System.Drawing.Size(100, 21)
        Me.txt_F.TabIndex = 0
        '
        'chk_G
        '
        '
        '
        '
        Me.chk_G.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_G.Location = New System.Drawing.Point(395, 368)
        Me.chk_G.Name = "chk_G"
        Me.chk_G.Size = New System.Drawing.Size(100, 23)
        Me.chk_G.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_G.TabIndex = 1
        Me.chk_G.Text = "CheckBoxX1"
        '
        'txt_G
        '
        Me.txt_G.Border.Class = "TextBoxBorder"
        Me.txt_G.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_G.Location = New System.Drawing.Point(395, 408)
        Me.txt_G.Name = "txt_G"
        Me.txt_G.PreventEnterBeep = True
        Me.txt_G.Size = New System.Drawing.Size(100, 21)
        Me.txt_G.TabIndex = 0
        '
        'frmChamgoAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(865, 540)
        Me.Controls.Add(Me.chk_G)
        Me.Controls.Add(Me.chk_F)
        Me.Controls.Add(Me.chk_E)
        Me.Controls.Add(Me.chk_D)
        Me.Controls.Add(Me.chk_C)
        Me.Controls.Add(Me.chk_B)
        Me.Controls.Add(Me.chk_A)
        Me.Controls.Add(Me.txt_G)
        Me.Controls.Add(Me.txt_F)
        Me.Controls.Add(Me.txt_name)
        Me.DoubleBuffered = True
        Me.Name = "frmChamgoAdd"
        Me.Text = "frmChamgoAdd"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txt_name As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chk_A As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_B As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_C As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_D As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_E As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_F As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txt_F As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents chk_G As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txt_G As DevComponents.DotNetBar.Controls.TextBoxX
End Class
