' Stands in for the maker's shared library pelnodexModels (also named cspModels): the row models that
' DpQuery fills (a column xx_name goes to the property Name).
' Only the properties the module's files use.
Namespace Global.pelnodexModels

    ''' <summary>A ward memo row (sjc), named by the files' import alias sjcItem.</summary>
    Public Class PojcSjc
        Public Property Jc As String
    End Class

End Namespace

Namespace Global.pelnodexModels.Cs2002

    ''' <summary>A reception row (jd).</summary>
    Public Class Jd
        Public Property Chart As String
        Public Property Time As String
        Public Property Etc6 As String
        Public Property Etc9 As String
    End Class

    ''' <summary>A price-code row (jk/hjk).</summary>
    Public Class Jk
        Public Property GHcheck As String
    End Class

End Namespace

Namespace Global.pelnodexModels.Jinryo

    ''' <summary>An order line (jyyyyyMM row).</summary>
    Public Class Jy
        Public Property Jrauto As Double
        Public Property Ymd As String
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Yongbup As String
        Public Property Oilto As Double
        Public Property Ohaesu As Double
        Public Property Oyongbup As String
        Public Property Docuser As String
        Public Property Giwang As String
    End Class

    ''' <summary>A dose reduction of an order line (jyreduce row).</summary>
    Public Class JyReduce
        Public Property Auto As Double
        Public Property JrAuto As Double
        Public Property JyAuto As Double
        Public Property Ymd As String
        Public Property Ilto As Double
        Public Property Haesu As Double
        Public Property Yongbup As String
        Public Property OIlto As Double
        Public Property OHaesu As Double
        Public Property OYongbup As String
        Public Property User As String
        Public Property [Date] As String
    End Class

End Namespace
