<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.검사결과ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.채혈업무ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.검사결과ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.방사선결과ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.지원실별집계ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.병동별지원실결과ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.외래기초검사조회ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.일자별결과리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss위탁검사결과조회 = New System.Windows.Forms.ToolStripSeparator()
        Me.위탁검사전송ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.위탁검사결과조회ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.현황조회ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.병실현황ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.지시오더리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.오더일자별리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.오더월별리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.발병일리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.일자별환자기록ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.외출외박리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.물리치료스케줄현황ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.환자별물리치료스케줄현황ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.예약현황조회ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.환자체크리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.기록지ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.병동기록지ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.입퇴원간호기록지ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.간호력정신과ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KardexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DRG점검표ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.환자기본점검표ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.서식ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.기타업무ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.입퇴원조회ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.입퇴원등록ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.통증리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.환자별그룹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.복약지도정보ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.복약지도정보당일ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.처치코드등록ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.처방추가삭제메세지ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.전동전실리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.유치도뇨관삽입관리ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.진료정보교류사업ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.동의서작성ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.철회서작성ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.정신과ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.집단정신치료역동상호작용적ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.집단정신치료지지표현적ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.작업및오락요법기록지ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.집단정신치료정신치료극ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.인지행동치료집단ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.정신의학적재활요법ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.개인정신치료IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.개인정신치료IIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.개인정신치료IIIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.개인정신치료IVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.개인정신치료VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.개인정신치료기록일괄확인ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.정신치료기록조회ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.격리강박리스트ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.쪽지ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmrFormContextMenuStrip1 = New pelnodexControls.EMRFormContextMenuStrip()
        Me.tsmiTnote = New ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("굴림체", 9.75!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.검사결과ToolStripMenuItem, Me.현황조회ToolStripMenuItem, Me.기록지ToolStripMenuItem, Me.서식ToolStripMenuItem, Me.기타업무ToolStripMenuItem, Me.정신과ToolStripMenuItem, Me.쪽지ToolStripMenuItem, Me.tsmiTnote})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(30, 496)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '검사결과ToolStripMenuItem
        '
        Me.검사결과ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.채혈업무ToolStripMenuItem, Me.검사결과ToolStripMenuItem1, Me.방사선결과ToolStripMenuItem, Me.지원실별집계ToolStripMenuItem, Me.병동별지원실결과ToolStripMenuItem, Me.외래기초검사조회ToolStripMenuItem, Me.일자별결과리스트ToolStripMenuItem, Me.tss위탁검사결과조회, Me.위탁검사전송ToolStripMenuItem, Me.위탁검사결과조회ToolStripMenuItem})
        Me.검사결과ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.검사결과ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.검사결과ToolStripMenuItem.Name = "검사결과ToolStripMenuItem"
        Me.검사결과ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.검사결과ToolStripMenuItem.Size = New System.Drawing.Size(23, 76)
        Me.검사결과ToolStripMenuItem.Text = "검" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "사" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "결" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "과"
        '
        '채혈업무ToolStripMenuItem
        '
        Me.채혈업무ToolStripMenuItem.Name = "채혈업무ToolStripMenuItem"
        Me.채혈업무ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.채혈업무ToolStripMenuItem.Text = "채혈업무"
        '
        '검사결과ToolStripMenuItem1
        '
        Me.검사결과ToolStripMenuItem1.Name = "검사결과ToolStripMenuItem1"
        Me.검사결과ToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.검사결과ToolStripMenuItem1.Text = "검사결과"
        '
        '방사선결과ToolStripMenuItem
        '
        Me.방사선결과ToolStripMenuItem.Name = "방사선결과ToolStripMenuItem"
        Me.방사선결과ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.방사선결과ToolStripMenuItem.Text = "방사선결과"
        '
        '지원실별집계ToolStripMenuItem
        '
        Me.지원실별집계ToolStripMenuItem.Name = "지원실별집계ToolStripMenuItem"
        Me.지원실별집계ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.지원실별집계ToolStripMenuItem.Text = "지원실별집계"
        '
        '병동별지원실결과ToolStripMenuItem
        '
        Me.병동별지원실결과ToolStripMenuItem.Name = "병동별지원실결과ToolStripMenuItem"
        Me.병동별지원실결과ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.병동별지원실결과ToolStripMenuItem.Text = "병동별지원실결과"
        '
        '외래기초검사조회ToolStripMenuItem
        '
        Me.외래기초검사조회ToolStripMenuItem.Name = "외래기초검사조회ToolStripMenuItem"
        Me.외래기초검사조회ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.외래기초검사조회ToolStripMenuItem.Text = "외래기초검사조회"
        '
        '일자별결과리스트ToolStripMenuItem
        '
        Me.일자별결과리스트ToolStripMenuItem.Name = "일자별결과리스트ToolStripMenuItem"
        Me.일자별결과리스트ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.일자별결과리스트ToolStripMenuItem.Text = "일자별결과리스트"
        '
        'tss위탁검사결과조회
        '
        Me.tss위탁검사결과조회.Name = "tss위탁검사결과조회"
        Me.tss위탁검사결과조회.Size = New System.Drawing.Size(183, 6)
        '
        '위탁검사전송ToolStripMenuItem
        '
        Me.위탁검사전송ToolStripMenuItem.Name = "위탁검사전송ToolStripMenuItem"
        Me.위탁검사전송ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.위탁검사전송ToolStripMenuItem.Text = "위탁검사전송"
        '
        '위탁검사결과조회ToolStripMenuItem
        '
        Me.위탁검사결과조회ToolStripMenuItem.Name = "위탁검사결과조회ToolStripMenuItem"
        Me.위탁검사결과조회ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.위탁검사결과조회ToolStripMenuItem.Text = "위탁검사결과조회"
        '
        '현황조회ToolStripMenuItem
        '
        Me.현황조회ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.병실현황ToolStripMenuItem, Me.ToolStripSeparator5, Me.지시오더리스트ToolStripMenuItem, Me.오더일자별리스트ToolStripMenuItem, Me.오더월별리스트ToolStripMenuItem, Me.발병일리스트ToolStripMenuItem, Me.ToolStripSeparator2, Me.일자별환자기록ToolStripMenuItem, Me.외출외박리스트ToolStripMenuItem, Me.물리치료스케줄현황ToolStripMenuItem, Me.환자별물리치료스케줄현황ToolStripMenuItem, Me.예약현황조회ToolStripMenuItem, Me.ToolStripSeparator1, Me.환자체크리스트ToolStripMenuItem})
        Me.현황조회ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.현황조회ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.현황조회ToolStripMenuItem.Name = "현황조회ToolStripMenuItem"
        Me.현황조회ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.현황조회ToolStripMenuItem.Size = New System.Drawing.Size(23, 76)
        Me.현황조회ToolStripMenuItem.Text = "현" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "황" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "조" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "회"
        '
        '병실현황ToolStripMenuItem
        '
        Me.병실현황ToolStripMenuItem.Name = "병실현황ToolStripMenuItem"
        Me.병실현황ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.병실현황ToolStripMenuItem.Text = "병실현황"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(239, 6)
        '
        '지시오더리스트ToolStripMenuItem
        '
        Me.지시오더리스트ToolStripMenuItem.Name = "지시오더리스트ToolStripMenuItem"
        Me.지시오더리스트ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.지시오더리스트ToolStripMenuItem.Text = "지시오더리스트"
        '
        '오더일자별리스트ToolStripMenuItem
        '
        Me.오더일자별리스트ToolStripMenuItem.Name = "오더일자별리스트ToolStripMenuItem"
        Me.오더일자별리스트ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.오더일자별리스트ToolStripMenuItem.Text = "오더일자별리스트"
        '
        '오더월별리스트ToolStripMenuItem
        '
        Me.오더월별리스트ToolStripMenuItem.Name = "오더월별리스트ToolStripMenuItem"
        Me.오더월별리스트ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.오더월별리스트ToolStripMenuItem.Text = "오더월별리스트"
        '
        '발병일리스트ToolStripMenuItem
        '
        Me.발병일리스트ToolStripMenuItem.Name = "발병일리스트ToolStripMenuItem"
        Me.발병일리스트ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.발병일리스트ToolStripMenuItem.Text = "발병일리스트"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(239, 6)
        '
        '일자별환자기록ToolStripMenuItem
        '
        Me.일자별환자기록ToolStripMenuItem.Name = "일자별환자기록ToolStripMenuItem"
        Me.일자별환자기록ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.일자별환자기록ToolStripMenuItem.Text = "일자별 환자기록"
        '
        '외출외박리스트ToolStripMenuItem
        '
        Me.외출외박리스트ToolStripMenuItem.Name = "외출외박리스트ToolStripMenuItem"
        Me.외출외박리스트ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.외출외박리스트ToolStripMenuItem.Text = "외출/외박 리스트"
        '
        '물리치료스케줄현황ToolStripMenuItem
        '
        Me.물리치료스케줄현황ToolStripMenuItem.Name = "물리치료스케줄현황ToolStripMenuItem"
        Me.물리치료스케줄현황ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.물리치료스케줄현황ToolStripMenuItem.Text = "물리치료스케줄현황"
        '
        '환자별물리치료스케줄현황ToolStripMenuItem
        '
        Me.환자별물리치료스케줄현황ToolStripMenuItem.Name = "환자별물리치료스케줄현황ToolStripMenuItem"
        Me.환자별물리치료스케줄현황ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.환자별물리치료스케줄현황ToolStripMenuItem.Text = "환자별물리치료스케줄현황"
        '
        '예약현황조회ToolStripMenuItem
        '
        Me.예약현황조회ToolStripMenuItem.Name = "예약현황조회ToolStripMenuItem"
        Me.예약현황조회ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.예약현황조회ToolStripMenuItem.Text = "예약현황조회"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(239, 6)
        '
        '환자체크리스트ToolStripMenuItem
        '
        Me.환자체크리스트ToolStripMenuItem.Name = "환자체크리스트ToolStripMenuItem"
        Me.환자체크리스트ToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.환자체크리스트ToolStripMenuItem.Text = "환자 체크리스트"
        '
        '기록지ToolStripMenuItem
        '
        Me.기록지ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.병동기록지ToolStripMenuItem, Me.입퇴원간호기록지ToolStripMenuItem, Me.간호력정신과ToolStripMenuItem, Me.WorkListToolStripMenuItem, Me.KardexToolStripMenuItem, Me.DRG점검표ToolStripMenuItem, Me.환자기본점검표ToolStripMenuItem})
        Me.기록지ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.기록지ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.기록지ToolStripMenuItem.Name = "기록지ToolStripMenuItem"
        Me.기록지ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.기록지ToolStripMenuItem.Size = New System.Drawing.Size(23, 63)
        Me.기록지ToolStripMenuItem.Text = "기" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "록" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "지"
        '
        '병동기록지ToolStripMenuItem
        '
        Me.병동기록지ToolStripMenuItem.Name = "병동기록지ToolStripMenuItem"
        Me.병동기록지ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.병동기록지ToolStripMenuItem.Text = "병동기록지"
        '
        '입퇴원간호기록지ToolStripMenuItem
        '
        Me.입퇴원간호기록지ToolStripMenuItem.Name = "입퇴원간호기록지ToolStripMenuItem"
        Me.입퇴원간호기록지ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.입퇴원간호기록지ToolStripMenuItem.Text = "입퇴원간호기록지"
        '
        '간호력정신과ToolStripMenuItem
        '
        Me.간호력정신과ToolStripMenuItem.Name = "간호력정신과ToolStripMenuItem"
        Me.간호력정신과ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.간호력정신과ToolStripMenuItem.Text = "간호력(정신과)"
        '
        'WorkListToolStripMenuItem
        '
        Me.WorkListToolStripMenuItem.Name = "WorkListToolStripMenuItem"
        Me.WorkListToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.WorkListToolStripMenuItem.Text = "Work List"
        '
        'KardexToolStripMenuItem
        '
        Me.KardexToolStripMenuItem.Name = "KardexToolStripMenuItem"
        Me.KardexToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.KardexToolStripMenuItem.Text = "Kardex"
        '
        'DRG점검표ToolStripMenuItem
        '
        Me.DRG점검표ToolStripMenuItem.Name = "DRG점검표ToolStripMenuItem"
        Me.DRG점검표ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DRG점검표ToolStripMenuItem.Text = "DRG 점검표"
        '
        '환자기본점검표ToolStripMenuItem
        '
        Me.환자기본점검표ToolStripMenuItem.Name = "환자기본점검표ToolStripMenuItem"
        Me.환자기본점검표ToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.환자기본점검표ToolStripMenuItem.Text = "환자기본점검표"
        '
        '서식ToolStripMenuItem
        '
        Me.서식ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.서식ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.서식ToolStripMenuItem.Name = "서식ToolStripMenuItem"
        Me.서식ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.서식ToolStripMenuItem.Size = New System.Drawing.Size(23, 50)
        Me.서식ToolStripMenuItem.Text = "서" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "식"
        '
        '기타업무ToolStripMenuItem
        '
        Me.기타업무ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.입퇴원조회ToolStripMenuItem, Me.입퇴원등록ToolStripMenuItem, Me.통증리스트ToolStripMenuItem, Me.환자별그룹ToolStripMenuItem, Me.복약지도정보ToolStripMenuItem, Me.복약지도정보당일ToolStripMenuItem, Me.처치코드등록ToolStripMenuItem, Me.처방추가삭제메세지ToolStripMenuItem, Me.전동전실리스트ToolStripMenuItem, Me.유치도뇨관삽입관리ToolStripMenuItem, Me.진료정보교류사업ToolStripMenuItem})
        Me.기타업무ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.기타업무ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.기타업무ToolStripMenuItem.Name = "기타업무ToolStripMenuItem"
        Me.기타업무ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.기타업무ToolStripMenuItem.Size = New System.Drawing.Size(23, 76)
        Me.기타업무ToolStripMenuItem.Text = "기" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "타" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "업" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "무"
        '
        '입퇴원조회ToolStripMenuItem
        '
        Me.입퇴원조회ToolStripMenuItem.Name = "입퇴원조회ToolStripMenuItem"
        Me.입퇴원조회ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.입퇴원조회ToolStripMenuItem.Text = "입퇴원조회"
        '
        '입퇴원등록ToolStripMenuItem
        '
        Me.입퇴원등록ToolStripMenuItem.Name = "입퇴원등록ToolStripMenuItem"
        Me.입퇴원등록ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.입퇴원등록ToolStripMenuItem.Text = "입퇴원등록"
        '
        '통증리스트ToolStripMenuItem
        '
        Me.통증리스트ToolStripMenuItem.Name = "통증리스트ToolStripMenuItem"
        Me.통증리스트ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.통증리스트ToolStripMenuItem.Text = "통증리스트"
        '
        '환자별그룹ToolStripMenuItem
        '
        Me.환자별그룹ToolStripMenuItem.Name = "환자별그룹ToolStripMenuItem"
        Me.환자별그룹ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.환자별그룹ToolStripMenuItem.Text = "환자별그룹"
        '
        '복약지도정보ToolStripMenuItem
        '
        Me.복약지도정보ToolStripMenuItem.Name = "복약지도정보ToolStripMenuItem"
        Me.복약지도정보ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.복약지도정보ToolStripMenuItem.Text = "복약지도정보"
        '
        '복약지도정보당일ToolStripMenuItem
        '
        Me.복약지도정보당일ToolStripMenuItem.Name = "복약지도정보당일ToolStripMenuItem"
        Me.복약지도정보당일ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.복약지도정보당일ToolStripMenuItem.Text = "복약지도정보(당일)"
        '
        '처치코드등록ToolStripMenuItem
        '
        Me.처치코드등록ToolStripMenuItem.Name = "처치코드등록ToolStripMenuItem"
        Me.처치코드등록ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.처치코드등록ToolStripMenuItem.Text = "처치 코드 등록"
        '
        '처방추가삭제메세지ToolStripMenuItem
        '
        Me.처방추가삭제메세지ToolStripMenuItem.Name = "처방추가삭제메세지ToolStripMenuItem"
        Me.처방추가삭제메세지ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.처방추가삭제메세지ToolStripMenuItem.Text = "처방추가삭제메세지"
        '
        '전동전실리스트ToolStripMenuItem
        '
        Me.전동전실리스트ToolStripMenuItem.Name = "전동전실리스트ToolStripMenuItem"
        Me.전동전실리스트ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.전동전실리스트ToolStripMenuItem.Text = "전동/전실 리스트"
        '
        '유치도뇨관삽입관리ToolStripMenuItem
        '
        Me.유치도뇨관삽입관리ToolStripMenuItem.Name = "유치도뇨관삽입관리ToolStripMenuItem"
        Me.유치도뇨관삽입관리ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.유치도뇨관삽입관리ToolStripMenuItem.Text = "유치도뇨관 삽입관리"
        '
        '진료정보교류사업ToolStripMenuItem
        '
        Me.진료정보교류사업ToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.진료정보교류사업ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.동의서작성ToolStripMenuItem, Me.철회서작성ToolStripMenuItem})
        Me.진료정보교류사업ToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.진료정보교류사업ToolStripMenuItem.Name = "진료정보교류사업ToolStripMenuItem"
        Me.진료정보교류사업ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.진료정보교류사업ToolStripMenuItem.Text = "진료정보교류사업"
        '
        '동의서작성ToolStripMenuItem
        '
        Me.동의서작성ToolStripMenuItem.Name = "동의서작성ToolStripMenuItem"
        Me.동의서작성ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.동의서작성ToolStripMenuItem.Text = "동의서작성"
        '
        '철회서작성ToolStripMenuItem
        '
        Me.철회서작성ToolStripMenuItem.Name = "철회서작성ToolStripMenuItem"
        Me.철회서작성ToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.철회서작성ToolStripMenuItem.Text = "철회서작성"
        '
        '정신과ToolStripMenuItem
        '
        Me.정신과ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.집단정신치료역동상호작용적ToolStripMenuItem, Me.집단정신치료지지표현적ToolStripMenuItem, Me.작업및오락요법기록지ToolStripMenuItem, Me.집단정신치료정신치료극ToolStripMenuItem, Me.인지행동치료집단ToolStripMenuItem, Me.정신의학적재활요법ToolStripMenuItem, Me.ToolStripSeparator3, Me.개인정신치료IToolStripMenuItem, Me.개인정신치료IIToolStripMenuItem, Me.개인정신치료IIIToolStripMenuItem, Me.개인정신치료IVToolStripMenuItem, Me.개인정신치료VToolStripMenuItem, Me.개인정신치료기록일괄확인ToolStripMenuItem, Me.정신치료기록조회ToolStripMenuItem, Me.ToolStripSeparator4, Me.격리강박리스트ToolStripMenuItem})
        Me.정신과ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.정신과ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.정신과ToolStripMenuItem.Name = "정신과ToolStripMenuItem"
        Me.정신과ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.정신과ToolStripMenuItem.Size = New System.Drawing.Size(23, 63)
        Me.정신과ToolStripMenuItem.Text = "정" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "신" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "과"
        '
        '집단정신치료역동상호작용적ToolStripMenuItem
        '
        Me.집단정신치료역동상호작용적ToolStripMenuItem.Name = "집단정신치료역동상호작용적ToolStripMenuItem"
        Me.집단정신치료역동상호작용적ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.집단정신치료역동상호작용적ToolStripMenuItem.Text = "집단정신치료-역동상호작용적"
        '
        '집단정신치료지지표현적ToolStripMenuItem
        '
        Me.집단정신치료지지표현적ToolStripMenuItem.Name = "집단정신치료지지표현적ToolStripMenuItem"
        Me.집단정신치료지지표현적ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.집단정신치료지지표현적ToolStripMenuItem.Text = "집단정신치료-지지표현적"
        '
        '작업및오락요법기록지ToolStripMenuItem
        '
        Me.작업및오락요법기록지ToolStripMenuItem.Name = "작업및오락요법기록지ToolStripMenuItem"
        Me.작업및오락요법기록지ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.작업및오락요법기록지ToolStripMenuItem.Text = "작업 및 오락요법 기록지"
        '
        '집단정신치료정신치료극ToolStripMenuItem
        '
        Me.집단정신치료정신치료극ToolStripMenuItem.Name = "집단정신치료정신치료극ToolStripMenuItem"
        Me.집단정신치료정신치료극ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.집단정신치료정신치료극ToolStripMenuItem.Text = "집단정신치료-정신치료극"
        '
        '인지행동치료집단ToolStripMenuItem
        '
        Me.인지행동치료집단ToolStripMenuItem.Name = "인지행동치료집단ToolStripMenuItem"
        Me.인지행동치료집단ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.인지행동치료집단ToolStripMenuItem.Text = "인지행동치료-집단"
        '
        '정신의학적재활요법ToolStripMenuItem
        '
        Me.정신의학적재활요법ToolStripMenuItem.Name = "정신의학적재활요법ToolStripMenuItem"
        Me.정신의학적재활요법ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.정신의학적재활요법ToolStripMenuItem.Text = "정신의학적재활요법"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(261, 6)
        '
        '개인정신치료IToolStripMenuItem
        '
        Me.개인정신치료IToolStripMenuItem.Name = "개인정신치료IToolStripMenuItem"
        Me.개인정신치료IToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.개인정신치료IToolStripMenuItem.Text = "개인정신치료I"
        '
        '개인정신치료IIToolStripMenuItem
        '
        Me.개인정신치료IIToolStripMenuItem.Name = "개인정신치료IIToolStripMenuItem"
        Me.개인정신치료IIToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.개인정신치료IIToolStripMenuItem.Text = "개인정신치료II"
        '
        '개인정신치료IIIToolStripMenuItem
        '
        Me.개인정신치료IIIToolStripMenuItem.Name = "개인정신치료IIIToolStripMenuItem"
        Me.개인정신치료IIIToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.개인정신치료IIIToolStripMenuItem.Text = "개인정신치료III"
        '
        '개인정신치료IVToolStripMenuItem
        '
        Me.개인정신치료IVToolStripMenuItem.Name = "개인정신치료IVToolStripMenuItem"
        Me.개인정신치료IVToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.개인정신치료IVToolStripMenuItem.Text = "개인정신치료IV"
        '
        '개인정신치료VToolStripMenuItem
        '
        Me.개인정신치료VToolStripMenuItem.Name = "개인정신치료VToolStripMenuItem"
        Me.개인정신치료VToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.개인정신치료VToolStripMenuItem.Text = "개인정신치료V"
        '
        '개인정신치료기록일괄확인ToolStripMenuItem
        '
        Me.개인정신치료기록일괄확인ToolStripMenuItem.Name = "개인정신치료기록일괄확인ToolStripMenuItem"
        Me.개인정신치료기록일괄확인ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.개인정신치료기록일괄확인ToolStripMenuItem.Text = "개인정신치료기록일괄확인"
        '
        '정신치료기록조회ToolStripMenuItem
        '
        Me.정신치료기록조회ToolStripMenuItem.Name = "정신치료기록조회ToolStripMenuItem"
        Me.정신치료기록조회ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.정신치료기록조회ToolStripMenuItem.Text = "정신치료기록 조회"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(261, 6)
        '
        '격리강박리스트ToolStripMenuItem
        '
        Me.격리강박리스트ToolStripMenuItem.Name = "격리강박리스트ToolStripMenuItem"
        Me.격리강박리스트ToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.격리강박리스트ToolStripMenuItem.Text = "격리/강박리스트"
        '
        '쪽지ToolStripMenuItem
        '
        Me.쪽지ToolStripMenuItem.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.쪽지ToolStripMenuItem.ForeColor = System.Drawing.Color.DarkRed
        Me.쪽지ToolStripMenuItem.Name = "쪽지ToolStripMenuItem"
        Me.쪽지ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(4, 10, 4, 10)
        Me.쪽지ToolStripMenuItem.Size = New System.Drawing.Size(23, 50)
        Me.쪽지ToolStripMenuItem.Text = "쪽" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "지"
        '
        'EmrFormContextMenuStrip1
        '
        Me.EmrFormContextMenuStrip1.Name = "EmrFormContextMenuStrip1"
        Me.EmrFormContextMenuStrip1.PointerComponent = Nothing
        Me.EmrFormContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'tsmiTnote
        '
        Me.tsmiTnote.Name = "tsmiTnote"
        Me.tsmiTnote.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.tsmiTnote.Size = New System.Drawing.Size(23, 17)
        Me.tsmiTnote.Text = "T" & vbCrLf & "노" & vbCrLf & "트"
        Me.tsmiTnote.ForeColor = Color.DarkBlue
        '
        'Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "Menu"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Size = New System.Drawing.Size(33, 576)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 검사결과ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 현황조회ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 기록지ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 서식ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 기타업무ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 정신과ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 쪽지ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 채혈업무ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 검사결과ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 방사선결과ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 지원실별집계ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 외래기초검사조회ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 병동별지원실결과ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 위탁검사전송ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 위탁검사결과조회ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 병실현황ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 지시오더리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 오더일자별리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 오더월별리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 발병일리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 일자별환자기록ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 외출외박리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 물리치료스케줄현황ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 환자별물리치료스케줄현황ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 예약현황조회ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 환자체크리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 병동기록지ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 입퇴원간호기록지ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 간호력정신과ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KardexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DRG점검표ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 환자기본점검표ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 입퇴원조회ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 입퇴원등록ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 통증리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 환자별그룹ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 복약지도정보ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 복약지도정보당일ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 처치코드등록ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 처방추가삭제메세지ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 전동전실리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 집단정신치료역동상호작용적ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 집단정신치료지지표현적ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 작업및오락요법기록지ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 집단정신치료정신치료극ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 인지행동치료집단ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 정신의학적재활요법ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 개인정신치료IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 개인정신치료IIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 개인정신치료IIIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 개인정신치료IVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 개인정신치료VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 개인정신치료기록일괄확인ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 정신치료기록조회ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 격리강박리스트ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss위탁검사결과조회 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmrFormContextMenuStrip1 As pelnodexControls.EMRFormContextMenuStrip
    Friend WithEvents 일자별결과리스트ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 유치도뇨관삽입관리ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 진료정보교류사업ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 동의서작성ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 철회서작성ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiTnote As ToolStripMenuItem
End Class
