' Stand-in for the DevComponents control suite (Editors: third-party, not served by any registry): the combo item,
' the integer input (a NumericUpDown) and the date input (a DateTimePicker). Button, calendar and background
' settings are kept and otherwise ignored.
Imports System.ComponentModel

Namespace DevComponents.Editors
    ''' <summary>An entry of a combo; shows its Text.</summary>
    Public Class ComboItem
        Inherits Component

        Public Property Text As String = ""

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Settings of an editor's drop-down or free-text button.</summary>
    Public Class InputButtonSettings
        Public Property Shortcut As DotNetBar.eShortcut
        Public Property Visible As Boolean
    End Class

    ''' <summary>An integer editor with up/down buttons.</summary>
    Public Class IntegerInput
        Inherits NumericUpDown

        Public Property AllowEmptyState As Boolean = True
        Public Property BackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property ShowUpDown As Boolean

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(v As Integer)
                MyBase.Value = v
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(v As Integer)
                Maximum = v
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(v As Integer)
                Minimum = v
            End Set
        End Property
    End Class
End Namespace

Namespace DevComponents.Editors.DateTimeAdv
    ''' <summary>Settings of the drop-down calendar (kept).</summary>
    Public Class MonthCalendarSettings
        Public Property BackgroundStyle As New DotNetBar.ElementStyle
        Public Property CommandsBackgroundStyle As New DotNetBar.ElementStyle
        Public Property NavigationBackgroundStyle As New DotNetBar.ElementStyle
        Public Property CalendarDimensions As Size
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date
    End Class

    ''' <summary>A date editor with a drop-down calendar; text that is no date leaves the value as it is.</summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private _format As eDateTimePickerFormat

        Public Sub New()
            SetEmpty(False)
        End Sub

        Public Property AllowEmptyState As Boolean = True
        Public Property BackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property IsPopupCalendarOpen As Boolean
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
        Public Property Style As DotNetBar.eDotNetBarStyle
        Public Property WatermarkAlignment As eTextAlignment

        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return _format
            End Get
            Set(value As eDateTimePickerFormat)
                _format = value
                SetEmpty(_empty)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                If _empty Then Return ""
                ' Short (the default) shows the date as the product's ko-KR machines do, e.g. 2024-01-05.
                If _format = eDateTimePickerFormat.Short Then Return Value.ToString("yyyy-MM-dd")
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim d As Date
                If Date.TryParse(value, d) Then
                    SetEmpty(False)
                    Me.Value = d
                ElseIf Trim(value) = "" AndAlso AllowEmptyState Then
                    SetEmpty(True)
                End If
            End Set
        End Property

        ' The empty state (AllowEmptyState): no date, shown blank, until a date is set or picked;
        ' otherwise the date is drawn as Format says.
        Private _empty As Boolean

        Private Sub SetEmpty(empty As Boolean)
            _empty = empty
            MyBase.CustomFormat = " "
            MyBase.Format = If(empty, DateTimePickerFormat.Custom, If(_format = eDateTimePickerFormat.Short, DateTimePickerFormat.Short, DateTimePickerFormat.Long))
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If _empty Then SetEmpty(False)
            MyBase.OnValueChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
