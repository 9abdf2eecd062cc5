Imports dradeLor.clsEMRByEntry
Imports pelnodexModCommon.TabMoving
Imports ComPublic.PublicMainSettings

Public Class SettingControl
    ''' <summary>
    ''' The main form this control reads from and writes to; LoadSettings and the handlers reach its
    ''' child forms and memo panels through it, so SetVariables must run first.
    ''' </summary>
    Private _parent As frmEMRByEntry
    Private _tabMoving As pelnodexModCommon.TabMoving

    ''' <summary>
    ''' Stays False until LoadSettings has set every control, so the CheckedChanged and ValueChanged
    ''' handlers that fire while the controls are being filled return early instead of saving or
    ''' pushing values back.
    ''' </summary>
    Private _settingLoaded As Boolean

    ''' <summary>
    ''' Receivers of the shared PublicMainSettings snapshot; SetSettingsToObservers gives each one a
    ''' new instance.
    ''' </summary>
    Private _settingsObservers As List(Of ComPublic.IByEntrySettingsObserver)

    ''' <summary>
    ''' Must run before LoadSettings, which dereferences both fields and the observer list. Calling
    ''' it again replaces the observer list instead of adding to it.
    ''' </summary>
    Public Sub SetVariables(parent As frmEMRByEntry, tabMoving As pelnodexModCommon.TabMoving)
        Me._parent = parent
        Me._tabMoving = tabMoving

        _settingsObservers = New List(Of ComPublic.IByEntrySettingsObserver)
        _settingsObservers.AddRange({_parent.frmJd_ib, _parent.frmPrescription})
    End Sub

    Public Sub LoadSettings()
        Dim settings = New My.MySettings
        ' The null-conditional Count gives Nothing when no collection is stored, and the If treats
        ' Nothing as False, so a first run with no saved layout maximizes the form instead.
        If (settings.EMRByEntry_ControlsSize?.Count > 0) Then
            pelnodexModCommon.modCommon.ControlsSize_Load(_parent, settings.EMRByEntry_ControlsSize)
        Else
            _parent.WindowState = FormWindowState.Maximized
        End If

        ' Each option is copied both to its check box and to the child forms that use it, so the
        ' forms match the saved values before any handler can run.
        chk병실명표기.Checked = settings.BsNameUse
        _parent.frmPrescription.UseBlink = settings.UseBlink
        chkUseBlink.Checked = settings.UseBlink
        _parent.frmYscode.NotSelf = settings.NotSelf
        _parent.frmPrescription.NotSelf = settings.NotSelf
        chk지참약제외.Checked = settings.NotSelf
        iiSelectDays.Value = pelnodexModCommon.SettingsInt.신병동_조회일수
        chkAutoPickup.Checked = settings.EMRByEntry_AutoPickupCheck
        _parent.frmPrescription.AutoPickupCheck = settings.EMRByEntry_AutoPickupCheck
        ' BaseTab is stored as an integer: 1 means checked, and any other value means unchecked,
        ' matching the 1/0 written by its handler.
        chk처방내역기본.Checked = settings.EMRByEntry_BaseTab = 1
        chk삭제권한부여.Checked = settings.EMRByEntry_DCAuth
        _parent.frmPrescription.DCAuth = settings.EMRByEntry_DCAuth
        _parent.frmCalendar.DCAuth = settings.EMRByEntry_DCAuth
        chk추가처방당일표시.Checked = pelnodexModCommon.SettingsBool.병동_추가처방당일만표시
        chk픽업리스트기간조회.Checked = pelnodexModCommon.SettingsBool.신병동_픽업리스트기간조회
        chk전체내역월말조회.Checked = pelnodexModCommon.SettingsBool.신병동_전체내역월말조회
        chk액팅퇴원약.Checked = pelnodexModCommon.SettingsBool.병동_액팅에서퇴원약보이기
        chk수진자명초기화.Checked = pelnodexModCommon.SettingsBool.병동_수진자명초기화
        chk새창달력일자적용.Checked = pelnodexModCommon.SettingsBool.병동_새창당력일자적용
        cmbHistorySet.SelectedIndex = settings.HistorySet

        ' Tab layout and memo panel sizes are restored after the simple options. The observers are
        ' updated last, so they read the day count and check box states set above.
        SettingLoad_TabMoving()
        SettingLoad_pnlMemosSize()
        SetSettingsToObservers()

        Me._settingLoaded = True
    End Sub

    Private Sub SettingSave_TabMoving()
        ' An empty save string skips the write, which leaves any earlier stored tab layout in
        ' place.
        If _tabMoving.GetSaveString() <> "" Then
            Dim settings As New My.MySettings
            settings.EMRByEntry_TabMainSetting = _tabMoving.GetSaveString
            settings.Save()
        End If
    End Sub

    Private Sub SettingLoad_TabMoving()
        Dim settings As New My.MySettings
        Dim loadData As String = settings.EMRByEntry_TabMainSetting

        _tabMoving.Load(loadData)
    End Sub

    Private Sub SettingClear_TabMoving()
        Dim settings As New My.MySettings
        settings.EMRByEntry_TabMainSetting = Nothing
        settings.Save()
    End Sub

    ''' <summary>
    ''' Stores the three memo panel sizes as "width,height" pairs joined by "|". For example, panels
    ''' of 300×200, 250×180 and 400×150 give "300,200|250,180|400,150".
    ''' </summary>
    Private Sub SettingSave_pnlMemosSize()
        Dim pnlSpecialSize As String = ($"{_parent.pnlSpecial.Width},{_parent.pnlSpecial.Height}")
        Dim pnlFirstCCSize As String = ($"{_parent.pnlFirstCC.Width},{_parent.pnlFirstCC.Height}")
        Dim pnlWardMemoSize As String = ($"{_parent.pnlWardMemo.Width},{_parent.pnlWardMemo.Height}")

        Dim settings As New My.MySettings
        settings.pnlMemosSize = pnlSpecialSize & "|" + pnlFirstCCSize & "|" + pnlWardMemoSize
        settings.Save()
    End Sub

    Private Sub SettingLoad_pnlMemosSize()
        Dim settings As New My.MySettings
        Dim loadData As String = settings.pnlMemosSize

        ' An empty string means no layout was saved or it was cleared, so the panels keep the
        ' sizes they already have.
        If loadData = "" Then
            Return
        End If

        ' Expects exactly three "|"-separated pairs in the order Special, FirstCC, WardMemo. Each
        ' pair is split again on ",", so "300,200" gives width 300 and height 200.
        Dim size As List(Of String) = loadData.Split("|").ToList()

        _parent.pnlSpecial.Size = New Size(size(0).Split(",")(0), size(0).Split(",")(1))
        _parent.pnlFirstCC.Size = New Size(size(1).Split(",")(0), size(1).Split(",")(1))
        _parent.pnlWardMemo.Size = New Size(size(2).Split(",")(0), size(2).Split(",")(1))
    End Sub

    Private Sub SettingClear_pnlMomeosSize()
        Dim settings As New My.MySettings
        settings.pnlMemosSize = Nothing
        settings.Save()
    End Sub

    ''' <summary>
    ''' Each observer gets its own new PublicMainSettings holding only the current day count and the
    ''' same-day additional-prescription check box state.
    ''' </summary>
    Private Sub SetSettingsToObservers()
        _settingsObservers.ForEach(
            Sub(x)
                x.PubSetting = New ComPublic.PublicMainSettings With {.SearchDays = iiSelectDays.Value,
                                                                      .ViewOnTheDayAddPres = chk추가처방당일표시.Checked
}

            End Sub)
    End Sub

    ''' <summary>
    ''' Creates a fresh settings object, lets the caller change it, then saves it. Callers also push
    ''' the new value to the child forms inside the action, so the form change and the save happen
    ''' together.
    ''' </summary>
    Private Sub SaveMySettings(settingsAction As Action(Of My.MySettings))
        Dim setting As New My.MySettings
        settingsAction.Invoke(setting)
        setting.Save()
    End Sub

    Private Sub btnLayoutSave_Click(sender As Object, e As EventArgs) Handles btnLayoutSave.Click
        SettingSave_TabMoving()
        SettingSave_pnlMemosSize()

        ' The stored control-size collection is passed to ControlsSize_MakeCollection inside the
        ' save action, so whatever it writes into that collection is saved afterwards.
        SaveMySettings(Sub(setting) pelnodexModCommon.modCommon.ControlsSize_MakeCollection(_parent, setting.EMRByEntry_ControlsSize))

        pelnodexModCommon.modCommon.Msg("현재 화면구성이 저장되었습니다.", MessageBoxButtons.OK, pelnodexModCommon.MsgIcon.Information, "")
    End Sub

    Private Sub btnLayoutClear_Click(sender As Object, e As EventArgs) Handles btnLayoutClear.Click
        SettingClear_TabMoving()
        SettingClear_pnlMomeosSize()
        ' Clearing only empties the stored values and does not resize anything now; the message
        ' tells the user the reset takes effect on the next login.
        SaveMySettings(Sub(setting) setting.EMRByEntry_ControlsSize = Nothing)

        pelnodexModCommon.modCommon.Msg("화면구성의 설정이 초기화되었습니다. 재접속시 적용됩니다.", MessageBoxButtons.OK, pelnodexModCommon.MsgIcon.Information, "")
    End Sub

    Private Sub chk병실명표기_CheckedChanged(sender As Object, e As EventArgs) Handles chk병실명표기.CheckedChanged
        If Not _settingLoaded Then Return
        ' Saves only when the box has focus, so a change made by the user counts and a change set
        ' in code does not.
        If Not chk병실명표기.Focused Then Return

        SaveMySettings(Sub(setting) setting.BsNameUse = chk병실명표기.Checked)
    End Sub

    Private Sub iiSelectDays_ValueChanged(sender As Object, e As EventArgs) Handles iiSelectDays.ValueChanged
        If Not _settingLoaded Then Return

        ' The day count goes to the shared pelnodexModCommon store rather than My.MySettings, and
        ' the observers then get a snapshot holding the new value.
        pelnodexModCommon.SettingsInt.신병동_조회일수 = iiSelectDays.Value
        SetSettingsToObservers()
    End Sub

    Private Sub chkAutoPickup_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoPickup.CheckedChanged
        If Not _settingLoaded Then Return

        SaveMySettings(Sub(setting)
                           setting.EMRByEntry_AutoPickupCheck = chkAutoPickup.Checked
                           _parent.frmPrescription.AutoPickupCheck = setting.EMRByEntry_AutoPickupCheck
                       End Sub)
    End Sub

    Private Sub chk처방내역기본_CheckedChanged(sender As Object, e As EventArgs) Handles chk처방내역기본.CheckedChanged
        If Not _settingLoaded Then Return

        ' Stores 1 when checked and 0 when not, which is the reverse of the test in LoadSettings.
        SaveMySettings(Sub(setting) setting.EMRByEntry_BaseTab = If(chk처방내역기본.Checked, 1, 0))
    End Sub

    Private Sub chkDCAuth_CheckedChanged(sender As Object, e As EventArgs) Handles chk삭제권한부여.CheckedChanged
        If Not _settingLoaded Then Return

        ' The deletion-permission flag must reach both the prescription and calendar forms,
        ' matching what LoadSettings does.
        SaveMySettings(Sub(setting)
                           setting.EMRByEntry_DCAuth = chk삭제권한부여.Checked
                           _parent.frmPrescription.DCAuth = setting.EMRByEntry_DCAuth
                           _parent.frmCalendar.DCAuth = setting.EMRByEntry_DCAuth
                       End Sub)
    End Sub

    Private Sub chkUseBlink_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseBlink.CheckedChanged
        If Not _settingLoaded Then Return

        SaveMySettings(Sub(setting)
                           setting.UseBlink = chkUseBlink.Checked
                           _parent.frmPrescription.UseBlink = setting.UseBlink
                       End Sub)
    End Sub

    Private Sub chk지참약제외_CheckedChanged(sender As Object, e As EventArgs) Handles chk지참약제외.CheckedChanged
        If Not _settingLoaded Then Return

        ' Exclusion of brought-in medication applies to two forms, frmYscode and frmPrescription,
        ' and both are updated from the saved value.
        SaveMySettings(Sub(setting)
                           setting.NotSelf = chk지참약제외.Checked
                           _parent.frmYscode.NotSelf = setting.NotSelf
                           _parent.frmPrescription.NotSelf = setting.NotSelf
                       End Sub)
    End Sub

    Private Sub chk추가처방당일표시_CheckedChanged(sender As Object, e As EventArgs) Handles chk추가처방당일표시.CheckedChanged
        If Not _settingLoaded Then Return

        ' Same-day additional-prescription display is one of the two values carried in the
        ' observer snapshot, so the refresh passes the new state to the observers.
        pelnodexModCommon.SettingsBool.병동_추가처방당일만표시 = chk추가처방당일표시.Checked
        SetSettingsToObservers()
    End Sub

    Private Sub chk픽업리스트기간조회_CheckedChanged(sender As Object, e As EventArgs) Handles chk픽업리스트기간조회.CheckedChanged
        If Not _settingLoaded Then Return

        ' The check box state is written to the shared pelnodexModCommon boolean store, then the
        ' observer snapshot is rebuilt.
        pelnodexModCommon.SettingsBool.신병동_픽업리스트기간조회 = chk픽업리스트기간조회.Checked
        SetSettingsToObservers()
    End Sub

    Private Sub chk전체내역월말조회_CheckedChanged(sender As Object, e As EventArgs) Handles chk전체내역월말조회.CheckedChanged
        If Not _settingLoaded Then Return

        ' The month-end full-history lookup flag follows the same path: shared store first, then a
        ' snapshot refresh.
        pelnodexModCommon.SettingsBool.신병동_전체내역월말조회 = chk전체내역월말조회.Checked
        SetSettingsToObservers()
    End Sub

    Private Sub btn액팅시간설정_Click(sender As Object, e As EventArgs) Handles btn액팅시간설정.Click
        ' Each click builds a new clsEMRByEntry just to open the acting-time setting with the
        ' parent's Hanbang value.
        Dim objEmr As New clsEMRByEntry
        objEmr.ActingTimeSettingLoad(_parent.Hanbang)
    End Sub

    Private Sub cmbHistorySet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHistorySet.SelectedIndexChanged
        ' The combo's selected position is stored directly as HistorySet, and LoadSettings
        ' restores it as SelectedIndex.
        SaveMySettings(Sub(setting) setting.HistorySet = cmbHistorySet.SelectedIndex)
    End Sub

    Private Sub chk액팅퇴원약_seletedindexChanged(sender As Object, e As EventArgs) Handles chk액팅퇴원약.CheckedChanged
        If Not _settingLoaded Then Return

        ' The discharge-medication-in-acting flag goes to the shared store. The snapshot sent
        ' afterwards carries only the day count and same-day display values.
        pelnodexModCommon.SettingsBool.병동_액팅에서퇴원약보이기 = chk액팅퇴원약.Checked
        SetSettingsToObservers()
    End Sub

    Private Sub chk수진자명초기화_CheckedChanged(sender As Object, e As EventArgs) Handles chk수진자명초기화.CheckedChanged
        If Not _settingLoaded Then Return

        ' Patient-name reset is written to the shared boolean store, followed by the same observer
        ' refresh.
        pelnodexModCommon.SettingsBool.병동_수진자명초기화 = chk수진자명초기화.Checked
        SetSettingsToObservers()
    End Sub

    Private Sub chk새창달력일자적용_CheckedChanged(sender As Object, e As EventArgs) Handles chk새창달력일자적용.CheckedChanged
        If Not _settingLoaded Then Return

        ' The calendar-date-for-new-window flag is written to the shared boolean store, followed
        ' by the same observer refresh.
        pelnodexModCommon.SettingsBool.병동_새창당력일자적용 = chk새창달력일자적용.Checked
        SetSettingsToObservers()
    End Sub

End Class
