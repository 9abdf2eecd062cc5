' Stand-in for the FarPoint Spread for Windows Forms cell types and header renderers (FarPoint.Win.Spread.CellType),
' a third-party grid library that no package registry serves. A cell type says how FpSpread shows and edits a cell;
' renderer colours are stored and otherwise ignored.

Namespace FarPoint.Win.Spread.CellType

    Public Interface ICellType
    End Interface

    Public MustInherit Class BaseCellType
        Implements ICellType
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property MaxLength As Integer = 255
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        Public Property ShrinkToFit As Boolean
    End Class

    Public Class NumberCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property ShowSeparator As Boolean
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        ''' <summary>Text shown beside the box.</summary>
        Public Property Caption As String
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = {}
        Public Property ItemData As String() = {}
        Public Property Editable As Boolean
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        ''' <summary>Text on the button (the cell's value when empty).</summary>
        Public Property Text As String
    End Class

    Public Class FilterBarCellType
        Inherits BaseCellType
        Public Property FormatString As String
    End Class

    ''' <summary>Header colours (stored; the grid draws its own headers).</summary>
    Public Class EnhancedColumnHeaderRenderer
        Public Property ActiveBackgroundColor As Color
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property DarkColor As Color
        Public Property LightColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property HorizontalAlignment As FarPoint.Win.HorizontalAlignment
        Public Property VerticalAlignment As FarPoint.Win.VerticalAlignment
        Public Property Name As String
        Public Property NormalGridLineColor As Color
        Public Property SelectedActiveBackgroundColor As Color
        Public Property SelectedBackgroundColor As Color
        Public Property SelectedGridLineColor As Color
        Public Property TextRotationAngle As Double
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits EnhancedColumnHeaderRenderer
    End Class

    Public Class EnhancedCornerRenderer
        Public Property ActiveBackgroundColor As Color
        Public Property GridLineColor As Color
        Public Property NormalBackgroundColor As Color
    End Class

End Namespace
