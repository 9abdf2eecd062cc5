''' <summary>J1-J4: clsEMRByEntry opens the entry screens as the host program calls it.</summary>
Public Class EntryPointTests
    Implements IDisposable
    Private ReadOnly dlg As New Dialogs

    Public Sub Dispose() Implements IDisposable.Dispose
        dlg.Dispose()
    End Sub

    <Fact>
    Public Sub J1_ByEnty_opens_the_ward_entry_and_logs_the_login()
        Dim u = User()
        Dim before = CLng(Scalar("SELECT COUNT(*) FROM loginacclog"))
        ' ByEnty gets the connection and site records passed in directly. Counting rows before and
        ' after shows that exactly one login row was logged.
        Call New clsEMRByEntry().ByEnty(myCon, WSREC, WKSREC, BasePath, u)
        Dialogs.Pump()
        Dim f = OpenForm(Of frmByEntry)()
        Assert.NotNull(f)
        Assert.True(f.Visible)
        Assert.Equal(before + 1, CLng(Scalar("SELECT COUNT(*) FROM loginacclog")))
    End Sub

    <Fact>
    Public Sub J3_EMRByEnty_opens_the_EMR_ward_entry_for_the_user()
        Call New clsEMRByEntry().EMRByEnty(User())
        Dialogs.Pump()
        Dim f = OpenForm(Of frmEMRByEntry)()
        Assert.NotNull(f)
        Assert.True(f.Visible)
        Assert.Equal("병동등록 [admin] 관리자", f.Text)
        Assert.Equal("01", f.com_Jinchal.SelectedValue)
        ' logAuto is the key of the login row this screen wrote, with kind 1. J17 expects kind 2
        ' after exit.
        Assert.Equal("admin|병동등록|1", CStr(Scalar("SELECT CONCAT_WS('|', lal_user, lal_program, lal_kind) FROM loginacclog WHERE lal_auto = @p0", f.logAuto)))
    End Sub
End Class
