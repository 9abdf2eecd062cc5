' What the ComPublic library's child screens share: their base user control, through which the
' entry screen hands itself to them (Public_Main).

Namespace Global.ComPublic

    ''' <summary>A child screen the entry screens place in their panels (they set Public_Main to themselves).</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
        Public Public_Main As IPublicMain
    End Class

End Namespace
