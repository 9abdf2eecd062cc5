' A menu control that opens the ward screen's many sub-forms and records through FormManager,
' reflection-loaded assemblies and a few dialogs, passing along the patient, user and signing
' context it reads from an IByEntry view. SetView must run first: it stores the view and then
' calls Init, which shows or hides menu items from the WSREC setup values, and every context
' property dereferences that view. The context properties re-read the view on each access, so each
' handler uses whatever the view holds at click time. The admission lookup item raises
' IbTewonSelected so the host can switch patients, and the medication-guide items can be gated by
' the host through CanViewMediInfoFunc.
Imports System.Windows.Forms
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModels
Imports pelnodexModCommon
Imports pelnodexControls
Imports pelnodexRefInterface

Public Class Menu
    ''' <summary>
    ''' Passed as the program-name argument to the order list, onset list and physical therapy
    ''' schedule openers.
    ''' </summary>
    Private Const PGNAME As String = "병동등록"
    ''' <summary>
    ''' Assigned only in SetView; before that every property below, Init, and any handler would
    ''' throw NullReferenceException.
    ''' </summary>
    Private _view As IByEntry

    ''' <summary>
    ''' Like the properties after it, this is a live pass-through to the view rather than a cached
    ''' value, so a patient change in the view is seen by the next click without notifying this
    ''' control.
    ''' </summary>
    Private ReadOnly Property Jr As jrRecord
        Get
            Return _view.GetJr
        End Get
    End Property

    Private ReadOnly Property MUsrR As userRecord
        Get
            Return _view.GetUsrR
        End Get
    End Property

    Private ReadOnly Property Wj As wjtRecord
        Get
            Return _view.GetWj
        End Get
    End Property

    Private ReadOnly Property It As ittRecord
        Get
            Return _view.GetIt
        End Get
    End Property

    Private ReadOnly Property Weibgu As String
        Get
            Return _view.GetWeibgu
        End Get
    End Property

    Private ReadOnly Property Hanbang As Boolean
        Get
            Return _view.GetHanbang
        End Get
    End Property

    Private ReadOnly Property Ymd As String
        Get
            Return _view.GetYmd
        End Get
    End Property

    Private ReadOnly Property JINSU As Boolean
        Get
            Return _view.GetJINSU
        End Get
    End Property

    ''' <summary>
    ''' Gated on the user's Bu: only "06" gets the view's JinchalX, so a user with Bu "11" passes an
    ''' empty string to every opener that takes PJinchal.
    ''' </summary>
    Private ReadOnly Property PJinchal As String
        Get
            If MUsrR.Bu <> "06" Then Return String.Empty
            Return _view.JinchalX
        End Get
    End Property
    ''' <summary>
    ''' The sign values below are forwarded unchanged to the record-writing forms; this control
    ''' never interprets them.
    ''' </summary>
    Private ReadOnly Property EMRSignAuto As String
        Get
            Return _view.GetEMRSignAuto
        End Get
    End Property
    Private ReadOnly Property EMRDocSignAuto As String
        Get
            Return _view.GetEMRDocSignAuto
        End Get
    End Property

    Private ReadOnly Property EMRSign As Integer
        Get
            Return _view.GetEMRSign
        End Get
    End Property

    Private ReadOnly Property EMRSignFile As String
        Get
            Return _view.GetEMRSignFile
        End Get
    End Property

    ''' <summary>
    ''' Only toggles Visible. The Setup153 and Setup111 branches only hide items, so when their
    ''' conditions fail the items keep whatever visibility they already had.
    ''' </summary>
    Private Sub Init()
        간호력정신과ToolStripMenuItem.Visible = False
        tsmiTnote.Visible = BaseListR.SocketDaemon.UseTClick

        If WSREC.Setup153 <> "Y" Then
            서식ToolStripMenuItem.Visible = False
            지시오더리스트ToolStripMenuItem.Visible = False
            환자체크리스트ToolStripMenuItem.Visible = False
        End If
        ' Val of a non-numeric or empty setting is 0, so only a value that parses to 3 (for
        ' example "3") switches the menu to the psychiatric layout.
        Dim isPsych = Val(WSREC.Setup191) = 3
        정신과ToolStripMenuItem.Visible = isPsych
        물리치료스케줄현황ToolStripMenuItem.Visible = Not isPsych
        환자별그룹ToolStripMenuItem.Visible = Not isPsych

        ' UCase makes "y" and "Y" equivalent; any other value, including empty, hides all three
        ' 위탁검사 items together.
        Dim isOn As Boolean = UCase(WSREC.Setup114) = "Y"
        tss위탁검사결과조회.Visible = isOn
        위탁검사전송ToolStripMenuItem.Visible = isOn
        위탁검사결과조회ToolStripMenuItem.Visible = isOn

        ' "0", "-1" or an empty setting (Val gives 0) hides both medication-guide items; "1" or
        ' more leaves them as they were.
        If Val(WSREC.Setup111) <= 0 Then
            복약지도정보ToolStripMenuItem.Visible = False
            복약지도정보당일ToolStripMenuItem.Visible = False
        End If

        진료정보교류사업ToolStripMenuItem.Visible = Not Hanbang AndAlso UCase(Strings.Left(WSREC.YoungsuPrt, 1)) = "Y"

    End Sub

    ''' <summary>
    ''' Optional host check consulted by Show복약지도정보; when left Nothing, no check is made.
    ''' </summary>
    Public Property CanViewMediInfoFunc As Func(Of Boolean)

    ''' <summary>
    ''' Copies the color onto MenuStrip1 so the strip matches the control whenever the host recolors
    ''' it.
    ''' </summary>
    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
            MenuStrip1.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Assigns _view before Init because Init reads Hanbang, which goes through the view.
    ''' </summary>
    Public Sub SetView(view As IByEntry)
        _view = view
        Init()
    End Sub

    ''' <summary>
    ''' Handlers like this one read the context properties at the moment of the click and hand them
    ''' to a FormManager opener.
    ''' </summary>
    Private Sub 채혈업무ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 채혈업무ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show채혈업무(MUsrR)
    End Sub

    Private Sub 검사결과ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 검사결과ToolStripMenuItem1.Click
        ' The trailing Nothing fills the opener's last parameter; the radiology handler below
        ' passes the same argument list.
        pelnodexModCommon.FormManager.Show검사결과(MUsrR, Jr, Wj, Hanbang, Ymd, JINSU, Nothing)
    End Sub

    Private Sub 방사선결과ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 방사선결과ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show방사선결과(MUsrR, Jr, Wj, Hanbang, Ymd, JINSU, Nothing)
    End Sub

    Private Sub 지원실별집계ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 지원실별집계ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show지원실별집계(MUsrR, Hanbang)
    End Sub

    Private Sub 외래기초검사조회ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 외래기초검사조회ToolStripMenuItem.Click
        ' Without a chart there is nothing to look up, so the click is ignored silently.
        If String.IsNullOrEmpty(Jr.Chart) Then Exit Sub

        ' The form is given an anonymous object exposing mUsrR and a TextBox whose Text is the
        ' chart, rather than a real main form; ShowDialog blocks until it closes.
        Dim isf As New frmKichoGamsa With {.Public_Main = New With {.mUsrR = MUsrR, .txt_Chart = New TextBox With {.Text = Jr.Chart}}}
        isf.ShowDialog()
    End Sub

    Private Sub 일자별결과리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 일자별결과리스트ToolStripMenuItem.Click
        ' Loads the type by assembly file name and type name through DllReflection and calls
        ' LabResultList on the returned object.
        DllReflection("pelnodexEMRJiwon.dll", "clsEMRJiwon").LabResultList(MUsrR)
    End Sub

    ''' <summary>
    ''' The handler name differs from the item it handles; the Handles clause ties it to
    ''' 병동별지원실결과ToolStripMenuItem.
    ''' </summary>
    Private Sub 지원실결과리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 병동별지원실결과ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show지원실결과리스트(MUsrR, Hanbang, Weibgu)
    End Sub

    Private Sub 위탁검사전송ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 위탁검사전송ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show위탁검사전송(MUsrR)
    End Sub

    Private Sub 위탁검사결과조회ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 위탁검사결과조회ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show위탁검사결과조회(MUsrR)
    End Sub

    Private Sub 병실현황ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 병실현황ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show병실현황(MUsrR)
    End Sub

    Private Sub 지시오더리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 지시오더리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show지시오더리스트(MUsrR, PGNAME)
    End Sub

    Private Sub 오더일자별리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 오더일자별리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show오더일자별리스트(MUsrR, Hanbang, PGNAME, PJinchal)
    End Sub

    Private Sub 오더월별리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 오더월별리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show오더월별리스트(MUsrR, Hanbang, PGNAME, Jr.Saup, PJinchal)
    End Sub

    Private Sub 발병일리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 발병일리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show발병일리스트(MUsrR, PGNAME)
    End Sub

    Private Sub 일자별환자기록ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 일자별환자기록ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show일자별환자기록(MUsrR, Hanbang)
    End Sub

    Private Sub 외출외박리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 외출외박리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show외출외박리스트(MUsrR)
    End Sub

    Private Sub 물리치료스케줄현황ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 물리치료스케줄현황ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show물리치료스케줄현황(MUsrR, PGNAME)
    End Sub

    Private Sub 환자별물리치료스케줄현황ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 환자별물리치료스케줄현황ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show환자별물리치료스케줄현황(MUsrR, PGNAME, Jr, It.Bscode)
    End Sub

    Private Sub 예약현황조회ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 예약현황조회ToolStripMenuItem.Click
        ' Uses the record's own Jinchal, not the Bu-gated PJinchal.
        pelnodexModCommon.FormManager.Show예약현황조회(MUsrR, Ymd, Jr.Jinchal)
    End Sub

    Private Sub 환자체크리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 환자체크리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show환자체크리스트(MUsrR, Hanbang, EMRSignAuto)
    End Sub

    Private Sub 병동기록지ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 병동기록지ToolStripMenuItem.Click
        ' SettingsBool.병동_새창당력일자적용 decides whether the new window gets the view's Ymd or an empty
        ' string. IIf evaluates both branches and returns Object, and the same pattern recurs in
        ' the following handlers.
        pelnodexModCommon.FormManager.Show병동기록지(MUsrR, Jr, It, Hanbang, EMRSign, EMRSignAuto, IIf(SettingsBool.병동_새창당력일자적용, Ymd, ""))
    End Sub

    Private Sub 입퇴원간호기록지ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 입퇴원간호기록지ToolStripMenuItem.Click
        ' The chart comes from the view's WjX rather than Jr.
        pelnodexModCommon.FormManager.Show입퇴원간호기록지(MUsrR, EMRSign, EMRSignAuto, _view.WjX.Chart, IIf(SettingsBool.병동_새창당력일자적용, Ymd, ""))
    End Sub

    Private Sub 간호력정신과ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 간호력정신과ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show간호력정신과(MUsrR, EMRSign, EMRSignAuto, IIf(SettingsBool.병동_새창당력일자적용, Ymd, ""))
    End Sub

    Private Sub WorkListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WorkListToolStripMenuItem.Click
        ' Passes _view.JinchalX directly, so unlike PJinchal this value is sent for users of every
        ' Bu.
        pelnodexModCommon.FormManager.ShowWorkList(MUsrR, Jr.Saup, Ymd, _view.JinchalX, Hanbang, EMRSign, EMRSignAuto, IIf(SettingsBool.병동_새창당력일자적용, Ymd, ""))
    End Sub

    Private Sub KardexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KardexToolStripMenuItem.Click
        pelnodexModCommon.FormManager.ShowKardex(MUsrR, Jr.Saup, EMRSign, EMRSignAuto, Jr.Chart, IIf(SettingsBool.병동_새창당력일자적용, Ymd, ""))
    End Sub

    Private Sub DRG점검표ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DRG점검표ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.ShowDRG점검표(MUsrR, Jr, It)
    End Sub

    Private Sub 환자기본점검표ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 환자기본점검표ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show환자기본점검표(MUsrR, Jr.Chart, EMRSign, EMRSignAuto)
    End Sub

    Private Sub 동의서작성ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 동의서작성ToolStripMenuItem.Click
        hieConsentShow()
    End Sub

    Private Sub 철회서작성ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 철회서작성ToolStripMenuItem.Click
        hieConsentShow(True)
    End Sub
    ''' <summary>
    ''' In VB a Nothing chart also compares equal to "", so both cases show the message. Saup and
    ''' Ymd are trimmed before being sent. consentAbolition is True only from the 철회서작성 item.
    ''' </summary>
    Private Sub hieConsentShow(Optional consentAbolition As Boolean = False)
        If Jr.Chart = "" Then
            Msg("환자를 선택하세요.!!")
            Exit Sub
        End If
        Dim _saup = Trim(Jr.Saup)
        Dim _ymd = Trim(Jr.Ymd)
        Dim thisAssembly = "pelnodexHIEClient.dll"
        Dim thisTypeName = "clsHIEClient"
        Dim Obj = DllReflection(thisAssembly, thisTypeName)
        ' consentChecking is invoked on the reflection-loaded object together with the shared
        ' connection, setup records and BasePath.
        Obj.consentChecking(myCon, WSREC, WKSREC, _saup, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, _ymd, MUsrR, BasePath, consentAbolition)
    End Sub
    Private Sub 입퇴원조회ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 입퇴원조회ToolStripMenuItem.Click

        ' The callback's data tuple maps Item1 to chart, Item2 to yuhyung and Item3 to ibYmd,
        ' matching the event's parameters.
        FormManager.Show입퇴원조회(False,
                              Sub(data)
                                  Dim newJinchal As String = ""
                                  ' bshJinchalSeek receives the chart, the admission date and the
                                  ' view's Ymd, and also receives newJinchal as a variable to
                                  ' fill. Its return value is what the event later sends as
                                  ' jinchal.
                                  Dim newYoungsuGubun = bshJinchalSeek(myCon, data.Item1, data.Item3, Ymd, newJinchal)
                                  ' The first three characters of newJinchal are what IsMyWard
                                  ' compares against the user's Jinchal.
                                  Dim newsBD As String = Strings.Left(newJinchal, 3)

                                  ' The check applies only when Bu is "11" and Jinchal is not
                                  ' "00". For example, Bu "11" with Jinchal "00", or any other Bu,
                                  ' always reaches RaiseEvent.
                                  If MUsrR.Bu = "11" Then
                                      If (MUsrR.Jinchal <> "00") Then
                                          Dim IsMyward As Boolean = BsBaseData.IsMyWard(MUsrR.Jinchal, newsBD)
                                          If IsMyward = False Then
                                              Msg("다른 병실의 환자는 조회할 수 없습니다.")
                                              Exit Sub
                                          End If
                                      End If
                                  End If

                                  ' Raised only after the check passes; a failed check shows the
                                  ' message and the host is never told.
                                  RaiseEvent IbTewonSelected(data.Item1, data.Item2, newYoungsuGubun, data.Item3)
                              End Sub)


    End Sub
    ''' <summary>
    ''' Handled by the host, which is expected to load the selected admission.
    ''' </summary>
    Public Event IbTewonSelected As IbTewonSelectedEventHandler
    Public Delegate Sub IbTewonSelectedEventHandler(chart As String, yuhyung As String, jinchal As String, ibYmd As String)

    Private Sub 입퇴원등록ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 입퇴원등록ToolStripMenuItem.Click
        ' Opens registration for the current chart with the admission's Ibymd.
        pelnodexModCommon.FormManager.Show입퇴원등록(MUsrR, Jr.Chart, It.Ibymd)
    End Sub

    Private Sub 통증리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 통증리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show통증리스트(MUsrR, Jr, It, EMRSign, EMRSignAuto)
    End Sub

    Private Sub 환자별그룹ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 환자별그룹ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show환자별그룹(MUsrR)
    End Sub

    Private Sub 처치코드등록ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 처치코드등록ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show처치코드등록(MUsrR, EMRSign, EMRSignAuto)
    End Sub

    Private Sub 처방추가삭제메세지ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 처방추가삭제메세지ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show처방추가삭제메세지(MUsrR)
    End Sub

    Private Sub 전동전실리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 전동전실리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show전동전실리스트(MUsrR)
    End Sub

    Private Sub 유치도뇨관삽입관리ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 유치도뇨관삽입관리ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show유치도뇨관삽입관리(MUsrR, Jr.Chart, It.Ibymd, It.Byungsil, Jr.Saup, Jr.Weibgu, Jr.Yuhyung, Jr.Jinchal)
    End Sub

    ''' <summary>
    ''' The group helper passes the full Jr and It records and all three sign values. The single
    ''' helper passes only the chart, Weibgu, Ymd and EMRSignAuto.
    ''' </summary>
    Private Sub ShowGroupPsyTherapy(psyGubun As String)
        pelnodexModCommon.FormManager.ShowGroupPsyTherapy(MUsrR, Jr, It, psyGubun, PJinchal, EMRSign, EMRSignAuto, EMRDocSignAuto)
    End Sub
    Private Sub ShowSinglePsyTherapy(psyGubun As String)
        pelnodexModCommon.FormManager.ShowSinglePsyTherapy(MUsrR, psyGubun, Weibgu, Ymd, PJinchal, EMRSignAuto, Jr.Chart)
    End Sub

    Private Sub 집단정신치료역동상호작용적ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 집단정신치료역동상호작용적ToolStripMenuItem.Click
        ShowGroupPsyTherapy("NN022")
    End Sub

    Private Sub 집단정신치료지지표현적ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 집단정신치료지지표현적ToolStripMenuItem.Click
        ShowGroupPsyTherapy("NN021")
    End Sub

    Private Sub 작업및오락요법기록지ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 작업및오락요법기록지ToolStripMenuItem.Click
        ShowGroupPsyTherapy("NN040")
    End Sub

    Private Sub 집단정신치료정신치료극ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 집단정신치료정신치료극ToolStripMenuItem.Click
        ShowGroupPsyTherapy("NN023")
    End Sub

    Private Sub 인지행동치료집단ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 인지행동치료집단ToolStripMenuItem.Click
        ShowGroupPsyTherapy("NN062")
    End Sub

    Private Sub 정신의학적재활요법ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 정신의학적재활요법ToolStripMenuItem.Click
        ShowGroupPsyTherapy("NN090")
    End Sub

    Private Sub 개인정신치료IToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 개인정신치료IToolStripMenuItem.Click
        ShowSinglePsyTherapy("NN001")
    End Sub

    Private Sub 개인정신치료IIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 개인정신치료IIToolStripMenuItem.Click
        ShowSinglePsyTherapy("NN002")
    End Sub

    Private Sub 개인정신치료IIIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 개인정신치료IIIToolStripMenuItem.Click
        ShowSinglePsyTherapy("NN003")
    End Sub

    Private Sub 개인정신치료IVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 개인정신치료IVToolStripMenuItem.Click
        ShowSinglePsyTherapy("NN004")
    End Sub

    Private Sub 개인정신치료VToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 개인정신치료VToolStripMenuItem.Click
        ShowSinglePsyTherapy("NN005")
    End Sub

    Private Sub 개인정신치료기록일괄확인ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 개인정신치료기록일괄확인ToolStripMenuItem.Click
        ' Goes through the group helper with "NN000", even though the five 개인정신치료 items use the
        ' single helper.
        ShowGroupPsyTherapy("NN000")
    End Sub

    Private Sub 정신치료기록조회ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 정신치료기록조회ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show정신치료기록조회(MUsrR, Jr, It, PJinchal, EMRSign, EMRSignAuto, EMRDocSignAuto)
    End Sub

    Private Sub 격리강박리스트ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 격리강박리스트ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show격리강박리스트(MUsrR)
    End Sub

    Private Sub 쪽지ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 쪽지ToolStripMenuItem.Click
        pelnodexModCommon.FormManager.Show쪽지(MUsrR)
    End Sub

    ''' <summary>
    ''' Rebuilds the dropdown on every hover so its forms match the patient selected at that moment.
    ''' Without Clear, each hover would append another copy of the list.
    ''' </summary>
    Private Sub 서식ToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles 서식ToolStripMenuItem.MouseEnter
        서식ToolStripMenuItem.DropDownItems.Clear()
        서식ToolStripMenuItem.DropDownItems.AddRange(EmrFormContextMenuStrip1.GetToolStripItemList(MUsrR, Jr.Saup, Jr.Chart, Jr.Ymd, Jr.Weibgu, Jr.Yuhyung, Jr.Jinchal, EMRSignAuto).ToArray)
    End Sub


    ''' <summary>
    ''' Only a right click shows the form list; a left click leaves the normal dropdown behaviour.
    ''' </summary>
    Private Sub 서식ToolStripMenuItem_MouseUp(sender As Object, e As MouseEventArgs) Handles 서식ToolStripMenuItem.MouseUp
        If e.Button = MouseButtons.Right Then
            EmrFormContextMenuStrip1.ShowFormList(MUsrR, Jr.Chart, Jr.Ymd, Jr.Weibgu)
        End If
    End Sub

    Private Sub tsmiTnote_Click(sender As Object, e As EventArgs) Handles tsmiTnote.Click

        ' _view is passed as the parent form, and the Kind "병동" is sent with the chart and the
        ' view's Ymd.
        Ref.PelnodexTClick.ShowTnoteForm(New CreateTnoteFormArgs With {.ParentForm = _view, .Chart = Jr.Chart, .Ymd = Ymd, .Kind = "병동"})
    End Sub

    ''' <summary>
    ''' Returns without doing anything when the host check returns False. A new PatientMedicine is
    ''' built from the view on each call, so no state carries over between clicks.
    ''' </summary>
    Private Async Function Show복약지도정보(oneDayPrint As Boolean) As Task
        If CanViewMediInfoFunc IsNot Nothing Then
            If Not CanViewMediInfoFunc.Invoke() Then Exit Function
        End If

        Dim pm As New PatientMedicine(_view)
        Await pm.PatientMedicineGuide(oneDayPrint)
    End Function

    ''' <summary>
    ''' Async Sub is needed for a Handles event handler. The two medication-guide items differ only
    ''' in the oneDayPrint flag, which is True for the 당일 item.
    ''' </summary>
    Private Async Sub 복약지도정보ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 복약지도정보ToolStripMenuItem.Click
        Await Show복약지도정보(False)
    End Sub

    Private Async Sub 복약지도정보당일ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 복약지도정보당일ToolStripMenuItem.Click
        Await Show복약지도정보(True)
    End Sub

End Class
