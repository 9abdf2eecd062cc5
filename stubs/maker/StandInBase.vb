' Stand-in support: the plain window / user control body the stand-ins for the maker's other
' modules' screens share. It shows the screen's title and what it was handed (user, patient, day).
Imports System.Reflection

Namespace Global.ComPublic

    Public Module StandInText
        ''' <summary>Short text for an argument: plain values as they are, records by their Chart/Ymd/ID/Name.</summary>
        Public Function Describe(o As Object) As String
            If o Is Nothing Then Return ""
            Dim t As Type = o.GetType
            If t.IsPrimitive OrElse TypeOf o Is String OrElse TypeOf o Is Date OrElse TypeOf o Is Decimal Then Return o.ToString
            If TypeOf o Is Control Then Return DirectCast(o, Control).Name
            Dim parts As New List(Of String)
            For Each n In {"ID", "Name", "Chart", "Suname", "Ymd"}
                Dim v As Object = Nothing
                Dim f = t.GetField(n, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If f IsNot Nothing Then
                    v = f.GetValue(o)
                Else
                    Dim p = t.GetProperty(n, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                    If p IsNot Nothing AndAlso p.GetIndexParameters.Length = 0 Then v = p.GetValue(o)
                End If
                If v IsNot Nothing AndAlso Trim(v.ToString) <> "" Then parts.Add(n & "=" & v.ToString)
            Next
            Return t.Name & If(parts.Count > 0, "{" & String.Join(" ", parts) & "}", "")
        End Function

        Public Function Describe(member As String, args() As Object) As String
            Return member & "(" & String.Join(", ", (If(args, {})).Select(Function(a) Describe(a))) & ")"
        End Function
    End Module

    ''' <summary>User-control body of a stand-in screen.</summary>
    Public Class StandInControl
        Inherits UserControl
        Private ReadOnly lblInfo As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.TopLeft}
        Private ReadOnly Title As String

        Public Sub New(title As String)
            Me.Title = title
            Name = title
            lblInfo.Text = title & " (stand-in)"
            Controls.Add(lblInfo)
        End Sub

        Protected Sub ShowArgs(member As String, ParamArray args() As Object)
            lblInfo.Text = Title & " (stand-in)" & vbCrLf & Describe(member, args)
        End Sub
    End Class

    ''' <summary>Window body of a stand-in screen.</summary>
    Public Class StandInForm
        Inherits Form
        Public Public_Main As Object
        Private ReadOnly lblInfo As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.TopLeft}
        Private ReadOnly Title As String

        Public Sub New(title As String)
            Me.Title = title
            Text = title
            Size = New Size(480, 320)
            lblInfo.Text = title & " (stand-in)"
            Controls.Add(lblInfo)
        End Sub

        Public Sub ShowArgs(member As String, ParamArray args() As Object)
            lblInfo.Text = Title & " (stand-in)" & vbCrLf & Describe(member, args)
        End Sub
    End Class

End Namespace
