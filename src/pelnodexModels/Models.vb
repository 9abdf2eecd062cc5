' Stands in for the maker's shared library pelnodexModels (also named cspModels): the row models that
' DpQuery fills (a column xx_name goes to the property Name) and the namespaces the files import.
' Only the properties the module's files use.
Namespace Global.pelnodexModels

    ''' <summary>A ward memo row (sjc), named by the files' import alias sjcItem.</summary>
    Public Class PojcSjc
        Public Property Jc As String
    End Class

    ' Imported by the files; nothing in them is used.
    Friend Module modelEMR
    End Module
    Friend Module mdlMain
    End Module
    Friend Module ModEMRByEntry
    End Module
    Friend Module Cs9999
    End Module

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

    Friend Module clsTable
    End Module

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

' The namespaces below are imported by the files; nothing in them is used.
Namespace Global.pelnodexModels.repositories
    Friend Module Repositories
    End Module
End Namespace

Namespace Global.pelnodexModels.pelnodexClass
    Friend Module CS
    End Module
End Namespace

Namespace Global.pelnodexModels.My
    Friend Module Resources
    End Module
End Namespace

Namespace Global.pelnodexModels.EntryModels
    Friend Module TreatmentFn
    End Module
    Friend Module OrderModels
    End Module
    Friend Module OrderFn
    End Module
    Friend Module OrderCodeFn
    End Module
    Friend Module Jinchal
    End Module
End Namespace

Namespace Global.pelnodexModels.CalculateStructures
    Friend Module MedicalSpecificClass
    End Module
End Namespace
