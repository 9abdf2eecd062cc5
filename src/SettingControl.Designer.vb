<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SettingControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingControl))
        Me.StackPanel1 = New DevExpress.Utils.Layout.StackPanel()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnLayoutClear = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLayoutSave = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.StackPanel3 = New DevExpress.Utils.Layout.StackPanel()
        Me.chk전체내역월말조회 = New DevExpress.XtraEditors.CheckEdit()
        Me.StackPanel2 = New DevExpress.Utils.Layout.StackPanel()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.iiSelectDays = New DevComponents.Editors.IntegerInput()
        Me.StackPanel4 = New DevExpress.Utils.Layout.StackPanel()
        Me.chkAutoPickup = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chk병실명표기 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkUseBlink = New DevExpress.XtraEditors.CheckEdit()
        Me.chk지참약제외 = New DevExpress.XtraEditors.CheckEdit()
        Me.chk처방내역기본 = New DevExpress.XtraEditors.CheckEdit()
        Me.chk삭제권한부여 = New DevExpress.XtraEditors.CheckEdit()
        Me.chk추가처방당일표시 = New DevExpress.XtraEditors.CheckEdit()
        Me.chk픽업리스트기간조회 = New DevExpress.XtraEditors.CheckEdit()
        Me.chk액팅퇴원약 = New DevExpress.XtraEditors.CheckEdit()
        Me.chk수진자명초기화 = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlHistorySet = New DevExpress.XtraEditors.PanelControl()
        Me.cmbHistorySet = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.btn액팅시간설정 = New DevExpress.XtraEditors.SimpleButton()
        Me.chk새창달력일자적용 = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.StackPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.StackPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel3.SuspendLayout()
        CType(Me.chk전체내역월말조회.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel2.SuspendLayout()
        CType(Me.iiSelectDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StackPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StackPanel4.SuspendLayout()
        CType(Me.chkAutoPickup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.chk병실명표기.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUseBlink.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk지참약제외.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk처방내역기본.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk삭제권한부여.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk추가처방당일표시.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk픽업리스트기간조회.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk액팅퇴원약.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk수진자명초기화.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHistorySet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHistorySet.SuspendLayout()
        CType(Me.cmbHistorySet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk새창달력일자적용.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StackPanel1
        '
        Me.StackPanel1.Controls.Add(Me.GroupControl1)
        Me.StackPanel1.Controls.Add(Me.GroupControl2)
        Me.StackPanel1.Controls.Add(Me.GroupControl3)
        Me.StackPanel1.Controls.Add(Me.btn액팅시간설정)
        Me.StackPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StackPanel1.LayoutDirection = DevExpress.Utils.Layout.StackPanelLayoutDirection.TopDown
        Me.StackPanel1.Location = New System.Drawing.Point(0, 0)
        Me.StackPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StackPanel1.Name = "StackPanel1"
        Me.StackPanel1.Size = New System.Drawing.Size(296, 582)
        Me.StackPanel1.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.btnLayoutClear)
        Me.GroupControl1.Controls.Add(Me.btnLayoutSave)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 7)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 7, 3, 4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(290, 62)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "화면설정"
        '
        'btnLayoutClear
        '
        Me.btnLayoutClear.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLayoutClear.Appearance.Options.UseFont = True
        Me.btnLayoutClear.Location = New System.Drawing.Point(115, 24)
        Me.btnLayoutClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLayoutClear.Name = "btnLayoutClear"
        Me.btnLayoutClear.Size = New System.Drawing.Size(104, 31)
        Me.btnLayoutClear.TabIndex = 1
        Me.btnLayoutClear.Text = "초기화"
        '
        'btnLayoutSave
        '
        Me.btnLayoutSave.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLayoutSave.Appearance.Options.UseFont = True
        Me.btnLayoutSave.Location = New System.Drawing.Point(5, 24)
        Me.btnLayoutSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLayoutSave.Name = "btnLayoutSave"
        Me.btnLayoutSave.Size = New System.Drawing.Size(104, 31)
        Me.btnLayoutSave.TabIndex = 0
        Me.btnLayoutSave.Text = "화면저장"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupControl2.Location = New System.Drawing.Point(3, 77)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(290, 120)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "전체내역"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.StackPanel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.StackPanel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.StackPanel4)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 21)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(286, 97)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'StackPanel3
        '
        Me.StackPanel3.Controls.Add(Me.chk전체내역월말조회)
        Me.StackPanel3.Location = New System.Drawing.Point(3, 2)
        Me.StackPanel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.StackPanel3.Name = "StackPanel3"
        Me.StackPanel3.Size = New System.Drawing.Size(200, 29)
        Me.StackPanel3.TabIndex = 2
        '
        'chk전체내역월말조회
        '
        Me.chk전체내역월말조회.Location = New System.Drawing.Point(3, 5)
        Me.chk전체내역월말조회.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk전체내역월말조회.Name = "chk전체내역월말조회"
        Me.chk전체내역월말조회.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk전체내역월말조회.Properties.Appearance.Options.UseFont = True
        Me.chk전체내역월말조회.Properties.AutoWidth = True
        Me.chk전체내역월말조회.Properties.Caption = "월 말까지 조회"
        Me.chk전체내역월말조회.Size = New System.Drawing.Size(102, 19)
        Me.chk전체내역월말조회.TabIndex = 4
        '
        'StackPanel2
        '
        Me.StackPanel2.Controls.Add(Me.LabelControl1)
        Me.StackPanel2.Controls.Add(Me.iiSelectDays)
        Me.StackPanel2.Location = New System.Drawing.Point(3, 33)
        Me.StackPanel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.StackPanel2.Name = "StackPanel2"
        Me.StackPanel2.Size = New System.Drawing.Size(200, 29)
        Me.StackPanel2.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl1.ImageOptions.SvgImage = CType(resources.GetObject("LabelControl1.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.LabelControl1.ImageOptions.SvgImageSize = New System.Drawing.Size(8, 8)
        Me.LabelControl1.Location = New System.Drawing.Point(3, 7)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(65, 15)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "조회 일수"
        '
        'iiSelectDays
        '
        Me.iiSelectDays.AllowEmptyState = False
        '
        '
        '
        Me.iiSelectDays.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiSelectDays.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiSelectDays.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiSelectDays.Location = New System.Drawing.Point(74, 3)
        Me.iiSelectDays.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.iiSelectDays.MaxValue = 31
        Me.iiSelectDays.MinValue = 0
        Me.iiSelectDays.Name = "iiSelectDays"
        Me.iiSelectDays.ShowUpDown = True
        Me.iiSelectDays.Size = New System.Drawing.Size(49, 22)
        Me.iiSelectDays.TabIndex = 9
        '
        'StackPanel4
        '
        Me.StackPanel4.Controls.Add(Me.chkAutoPickup)
        Me.StackPanel4.Location = New System.Drawing.Point(3, 64)
        Me.StackPanel4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.StackPanel4.Name = "StackPanel4"
        Me.StackPanel4.Size = New System.Drawing.Size(200, 29)
        Me.StackPanel4.TabIndex = 4
        '
        'chkAutoPickup
        '
        Me.chkAutoPickup.Location = New System.Drawing.Point(3, 5)
        Me.chkAutoPickup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chkAutoPickup.Name = "chkAutoPickup"
        Me.chkAutoPickup.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoPickup.Properties.Appearance.Options.UseFont = True
        Me.chkAutoPickup.Properties.AutoWidth = True
        Me.chkAutoPickup.Properties.Caption = "PickUp 자동 체크"
        Me.chkAutoPickup.Size = New System.Drawing.Size(115, 19)
        Me.chkAutoPickup.TabIndex = 3
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupControl3.Location = New System.Drawing.Point(3, 205)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(290, 327)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "기타"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.chk병실명표기)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkUseBlink)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk지참약제외)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk처방내역기본)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk삭제권한부여)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk추가처방당일표시)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk픽업리스트기간조회)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk액팅퇴원약)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk수진자명초기화)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnlHistorySet)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk새창달력일자적용)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(2, 21)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(286, 304)
        Me.FlowLayoutPanel2.TabIndex = 2
        Me.FlowLayoutPanel2.WrapContents = False
        '
        'chk병실명표기
        '
        Me.chk병실명표기.Location = New System.Drawing.Point(3, 2)
        Me.chk병실명표기.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk병실명표기.Name = "chk병실명표기"
        Me.chk병실명표기.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk병실명표기.Properties.Appearance.Options.UseFont = True
        Me.chk병실명표기.Properties.AutoWidth = True
        Me.chk병실명표기.Properties.Caption = "병실정보 병실명으로 표기"
        Me.chk병실명표기.Size = New System.Drawing.Size(162, 19)
        Me.chk병실명표기.TabIndex = 4
        '
        'chkUseBlink
        '
        Me.chkUseBlink.Location = New System.Drawing.Point(3, 23)
        Me.chkUseBlink.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chkUseBlink.Name = "chkUseBlink"
        Me.chkUseBlink.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseBlink.Properties.Appearance.Options.UseFont = True
        Me.chkUseBlink.Properties.AutoWidth = True
        Me.chkUseBlink.Properties.Caption = "처방내역 하단탭 깜박임 사용"
        Me.chkUseBlink.Size = New System.Drawing.Size(178, 19)
        Me.chkUseBlink.TabIndex = 5
        '
        'chk지참약제외
        '
        Me.chk지참약제외.Location = New System.Drawing.Point(3, 44)
        Me.chk지참약제외.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk지참약제외.Name = "chk지참약제외"
        Me.chk지참약제외.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk지참약제외.Properties.Appearance.Options.UseFont = True
        Me.chk지참약제외.Properties.AutoWidth = True
        Me.chk지참약제외.Properties.Caption = "약수가 조회시 지참약 제외"
        Me.chk지참약제외.Size = New System.Drawing.Size(166, 19)
        Me.chk지참약제외.TabIndex = 6
        '
        'chk처방내역기본
        '
        Me.chk처방내역기본.Location = New System.Drawing.Point(3, 65)
        Me.chk처방내역기본.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk처방내역기본.Name = "chk처방내역기본"
        Me.chk처방내역기본.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk처방내역기본.Properties.Appearance.Options.UseFont = True
        Me.chk처방내역기본.Properties.AutoWidth = True
        Me.chk처방내역기본.Properties.Caption = "처방내역을 기본으로 지정"
        Me.chk처방내역기본.Size = New System.Drawing.Size(162, 19)
        Me.chk처방내역기본.TabIndex = 7
        '
        'chk삭제권한부여
        '
        Me.chk삭제권한부여.Location = New System.Drawing.Point(3, 86)
        Me.chk삭제권한부여.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk삭제권한부여.Name = "chk삭제권한부여"
        Me.chk삭제권한부여.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk삭제권한부여.Properties.Appearance.Options.UseFont = True
        Me.chk삭제권한부여.Properties.AutoWidth = True
        Me.chk삭제권한부여.Properties.Caption = "삭제 권한 부여"
        Me.chk삭제권한부여.Size = New System.Drawing.Size(102, 19)
        Me.chk삭제권한부여.TabIndex = 8
        '
        'chk추가처방당일표시
        '
        Me.chk추가처방당일표시.Location = New System.Drawing.Point(3, 107)
        Me.chk추가처방당일표시.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk추가처방당일표시.Name = "chk추가처방당일표시"
        Me.chk추가처방당일표시.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk추가처방당일표시.Properties.Appearance.Options.UseFont = True
        Me.chk추가처방당일표시.Properties.AutoWidth = True
        Me.chk추가처방당일표시.Properties.Caption = "환자리스트 - 추가처방 당일만 표시"
        Me.chk추가처방당일표시.Size = New System.Drawing.Size(211, 19)
        Me.chk추가처방당일표시.TabIndex = 9
        '
        'chk픽업리스트기간조회
        '
        Me.chk픽업리스트기간조회.Location = New System.Drawing.Point(3, 128)
        Me.chk픽업리스트기간조회.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk픽업리스트기간조회.Name = "chk픽업리스트기간조회"
        Me.chk픽업리스트기간조회.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk픽업리스트기간조회.Properties.Appearance.Options.UseFont = True
        Me.chk픽업리스트기간조회.Properties.AutoWidth = True
        Me.chk픽업리스트기간조회.Properties.Caption = "픽업리스트 - 기간 조회"
        Me.chk픽업리스트기간조회.Size = New System.Drawing.Size(147, 19)
        Me.chk픽업리스트기간조회.TabIndex = 10
        '
        'chk액팅퇴원약
        '
        Me.chk액팅퇴원약.Location = New System.Drawing.Point(3, 149)
        Me.chk액팅퇴원약.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk액팅퇴원약.Name = "chk액팅퇴원약"
        Me.chk액팅퇴원약.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk액팅퇴원약.Properties.Appearance.Options.UseFont = True
        Me.chk액팅퇴원약.Properties.AutoWidth = True
        Me.chk액팅퇴원약.Properties.Caption = "액팅에서 퇴원약 보이기"
        Me.chk액팅퇴원약.Size = New System.Drawing.Size(150, 19)
        Me.chk액팅퇴원약.TabIndex = 12
        '
        'chk수진자명초기화
        '
        Me.chk수진자명초기화.Location = New System.Drawing.Point(3, 170)
        Me.chk수진자명초기화.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk수진자명초기화.Name = "chk수진자명초기화"
        Me.chk수진자명초기화.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk수진자명초기화.Properties.Appearance.Options.UseFont = True
        Me.chk수진자명초기화.Properties.AutoWidth = True
        Me.chk수진자명초기화.Properties.Caption = "수진자명 초기화 사용하기"
        Me.chk수진자명초기화.Size = New System.Drawing.Size(162, 19)
        Me.chk수진자명초기화.TabIndex = 13
        '
        'pnlHistorySet
        '
        Me.pnlHistorySet.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlHistorySet.Controls.Add(Me.cmbHistorySet)
        Me.pnlHistorySet.Controls.Add(Me.LabelControl2)
        Me.pnlHistorySet.Location = New System.Drawing.Point(3, 193)
        Me.pnlHistorySet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlHistorySet.Name = "pnlHistorySet"
        Me.pnlHistorySet.Size = New System.Drawing.Size(269, 29)
        Me.pnlHistorySet.TabIndex = 11
        '
        'cmbHistorySet
        '
        Me.cmbHistorySet.Location = New System.Drawing.Point(121, 4)
        Me.cmbHistorySet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbHistorySet.Name = "cmbHistorySet"
        Me.cmbHistorySet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbHistorySet.Properties.Items.AddRange(New Object() {"설정안함", "현재일자까지", "현재일자이후"})
        Me.cmbHistorySet.Size = New System.Drawing.Size(123, 20)
        Me.cmbHistorySet.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(19, 7)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(92, 15)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "과거력 표시 설정"
        '
        'btn액팅시간설정
        '
        Me.btn액팅시간설정.Location = New System.Drawing.Point(9, 540)
        Me.btn액팅시간설정.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn액팅시간설정.Name = "btn액팅시간설정"
        Me.btn액팅시간설정.Size = New System.Drawing.Size(278, 31)
        Me.btn액팅시간설정.TabIndex = 15
        Me.btn액팅시간설정.Text = "액팅시간설정"
        '
        'chk새창달력일자적용
        '
        Me.chk새창달력일자적용.Location = New System.Drawing.Point(3, 228)
        Me.chk새창달력일자적용.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.chk새창달력일자적용.Name = "chk새창달력일자적용"
        Me.chk새창달력일자적용.Properties.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk새창달력일자적용.Properties.Appearance.Options.UseFont = True
        Me.chk새창달력일자적용.Properties.AutoWidth = True
        Me.chk새창달력일자적용.Properties.Caption = "새창 달력해당일자로 적용"
        Me.chk새창달력일자적용.Size = New System.Drawing.Size(163, 20)
        Me.chk새창달력일자적용.TabIndex = 14
        '
        'SettingControl
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StackPanel1)
        Me.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "SettingControl"
        Me.Size = New System.Drawing.Size(296, 582)
        CType(Me.StackPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StackPanel1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.StackPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StackPanel3.ResumeLayout(False)
        Me.StackPanel3.PerformLayout()
        CType(Me.chk전체내역월말조회.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StackPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StackPanel2.ResumeLayout(False)
        Me.StackPanel2.PerformLayout()
        CType(Me.iiSelectDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StackPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StackPanel4.ResumeLayout(False)
        Me.StackPanel4.PerformLayout()
        CType(Me.chkAutoPickup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.chk병실명표기.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUseBlink.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk지참약제외.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk처방내역기본.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk삭제권한부여.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk추가처방당일표시.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk픽업리스트기간조회.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk액팅퇴원약.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk수진자명초기화.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHistorySet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHistorySet.ResumeLayout(False)
        Me.pnlHistorySet.PerformLayout()
        CType(Me.cmbHistorySet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk새창달력일자적용.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StackPanel1 As DevExpress.Utils.Layout.StackPanel
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnLayoutSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLayoutClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents StackPanel2 As DevExpress.Utils.Layout.StackPanel
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAutoPickup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents StackPanel3 As DevExpress.Utils.Layout.StackPanel
    Friend WithEvents iiSelectDays As DevComponents.Editors.IntegerInput
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents chk병실명표기 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUseBlink As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk지참약제외 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk처방내역기본 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk삭제권한부여 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk추가처방당일표시 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk픽업리스트기간조회 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk전체내역월말조회 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents StackPanel4 As DevExpress.Utils.Layout.StackPanel
    Friend WithEvents btn액팅시간설정 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pnlHistorySet As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbHistorySet As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chk액팅퇴원약 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk수진자명초기화 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chk새창달력일자적용 As DevExpress.XtraEditors.CheckEdit
End Class
