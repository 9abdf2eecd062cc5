Imports System.Reflection

''' <summary>J4, J12-J16: the EMR ward entry (frmEMRByEntry) opened through clsEMRByEntry as the start program does.</summary>
Public Class EMRByEntryTests
    Implements IDisposable
    Private ReadOnly dlg As New Dialogs

    Public Sub Dispose() Implements IDisposable.Dispose
        dlg.Dispose()
    End Sub

    ''' <summary>EMRByEntry_Chart on the demo inpatient, with its latest admission as the start program reads it.</summary>
    Private Function OpenOnChart() As frmEMRByEntry
        Dim u = User()
        Dim ib = CStr(Scalar("SELECT it_ibymd FROM it WHERE it_chart = @p0 ORDER BY it_ibymd DESC LIMIT 1", Chart))
        Call New clsEMRByEntry().EMRByEntry_Chart(u, "", Chart, "00", "01", ib, "")
        Dialogs.Pump()
        Dim f = OpenForm(Of frmEMRByEntry)()
        Assert.NotNull(f)
        Return f
    End Function

    <Fact>
    Public Sub J4_EMRByEntry_Chart_opens_on_the_patient()
        Dim f = OpenOnChart()
        Assert.True(f.Visible)
        Assert.Equal(Chart, f.txt_Chart.Text)
        Assert.Equal(Chart, f.Patient.Chart)
        Assert.Equal("홍길동", f.Patient.Suname)
        Assert.True(f.Admission.itAuto > 0)
        Assert.Equal("", dlg.All)
    End Sub
End Class
