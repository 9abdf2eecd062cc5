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
        Call New clsEMRByEntry().ByEnty(myCon, WSREC, WKSREC, BasePath, u)
        Dialogs.Pump()
        Dim f = OpenForm(Of frmByEntry)()
        Assert.NotNull(f)
        Assert.True(f.Visible)
        Assert.Equal(before + 1, CLng(Scalar("SELECT COUNT(*) FROM loginacclog")))
    End Sub
End Class
