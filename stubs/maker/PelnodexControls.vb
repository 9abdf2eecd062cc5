' Stand-ins for controls of the maker's pelnodexControls library: the EMR form menu
' (EMRFormContextMenuStrip), the T-click caller component (TClickCaller) and the user-input
' history control (userInput). They show their title and what they were handed.
Imports System.ComponentModel

Namespace Global.pelnodexControls

    Public Class EMRFormContextMenuStrip
        Inherits ContextMenuStrip
        Public Property PointerComponent As Object

        Public Function GetToolStripItemList(ParamArray args() As Object) As List(Of ToolStripItem)
            Return New List(Of ToolStripItem) From {New ToolStripMenuItem("서식 (stand-in)") With {.Enabled = False}}
        End Function

        Public Sub ShowFormList(ParamArray args() As Object)
            Dim f As New ComPublic.StandInForm("서식 목록")
            f.ShowArgs("ShowFormList", args)
            f.Show()
        End Sub
    End Class

    Public Class TClickCaller
        Inherits Component
        Public Enum TClickKind
            ActiveControl
            ByEntryCharMng
        End Enum
        Public Property Kind As TClickKind
        Public Property ParentForm As Form

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

    Public Class userInput
        Inherits ComPublic.StandInControl
        Public Enum InputKindEnum
            TextControl
            RichTextControl
        End Enum
        Public Property InputKind As InputKindEnum
        Public Property ShowDayTitle As Boolean
        Public Property ShowHistoryTitle As Boolean
        Public Property ShowOnlyHistory As Boolean

        Public Sub New()
            MyBase.New("사용자입력")
        End Sub
        Public Sub HeaderTextDisplay()
        End Sub
        Public Sub FirstSetting(user As Object, chart As String, ymd As String)
            ShowArgs("FirstSetting", user, chart, ymd)
        End Sub
        Public Sub ListLoad()
        End Sub
    End Class

End Namespace
