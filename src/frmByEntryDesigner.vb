' Declares this form's rich text box field, shared across its partial class.
Imports DevComponents.DotNetBar

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' WithEvents lets methods here handle its events through Handles clauses.
    ''' </summary>
    Public WithEvents txt_Jungsang As DevComponents.DotNetBar.Controls.RichTextBoxEx

End Class
