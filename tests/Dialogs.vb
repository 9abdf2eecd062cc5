Imports System.Reflection

''' <summary>
''' Answers the message boxes and other modal windows the module opens while a test drives it, and keeps
''' their texts. Made on the test's own thread, its timer ticks inside each modal loop.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    ''' <summary>The modal windows answered, in order (closed, not disposed: what they were handed can be read).</summary>
    Public ReadOnly Forms As New List(Of Form)
    Public Answer As DialogResult = DialogResult.Yes
    ''' <summary>When set, sees each modal window first; True leaves that window to the test (which drives and closes it there).</summary>
    Public Drive As Func(Of Form, Boolean)
    Private WithEvents Ticker As New Timer With {.Interval = 30}

    Public Sub New()
        Ticker.Start()
    End Sub

    Public ReadOnly Property All As String
        Get
            Return String.Join(" | ", Texts)
        End Get
    End Property

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal Then Continue For
            If Drive IsNot Nothing AndAlso Drive(f) Then Continue For
            Dim textField = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(If(textField IsNot Nothing, CStr(textField.GetValue(f)), f.Text))
            Forms.Add(f)
            Dim buttons = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim kind As MessageBoxButtons = If(buttons IsNot Nothing, CType(buttons.GetValue(f), MessageBoxButtons), MessageBoxButtons.OKCancel)
            Select Case kind
                Case MessageBoxButtons.YesNo, MessageBoxButtons.YesNoCancel
                    f.DialogResult = If(Answer = DialogResult.No, DialogResult.No, DialogResult.Yes)
                Case Else
                    f.DialogResult = If(Answer = DialogResult.No OrElse Answer = DialogResult.Cancel, DialogResult.Cancel, DialogResult.OK)
            End Select
            f.Close()
        Next
    End Sub

    ''' <summary>Lets the forms handle what is queued (loads, shown events, timers).</summary>
    Public Shared Sub Pump(Optional times As Integer = 5)
        For i As Integer = 1 To times
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Closes every window the test left open.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Try
                f.Close()
                f.Dispose()
            Catch
            End Try
        Next
        Ticker.Dispose()
    End Sub
End Class
