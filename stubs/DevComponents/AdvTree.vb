' Stand-in for the DevComponents control suite (AdvTree: third-party, not served by any registry): the tree is a
' WinForms TreeView; its node style, connector and style list are kept.
Imports System.ComponentModel

Namespace DevComponents.AdvTree
    Public Class AdvTree
        Inherits TreeView
        Implements ISupportInitialize

        Public Property BackgroundStyle As New DotNetBar.ElementStyle
        Public Property LicenseKey As String
        Public Property NodeStyle As DotNetBar.ElementStyle
        Public Property NodesConnector As NodeConnector
        Public ReadOnly Property Styles As New List(Of DotNetBar.ElementStyle)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The lines between nodes (colour kept).</summary>
    Public Class NodeConnector
        Inherits Component
        Public Property LineColor As Color
    End Class
End Namespace
