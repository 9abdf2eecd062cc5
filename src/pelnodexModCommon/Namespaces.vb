' Parts of the maker's shared library pelnodexModCommon that the module's files import by name but use
' nothing of.
Namespace Global.pelnodexModCommon

    Friend Module modIBSheet
        Friend Class IBSheetList
        End Class
    End Module
    Friend Module modAud
    End Module
    Friend Module modPublic
    End Module
    Friend Module clsVariable
    End Module
    Friend Module clsEmr
    End Module
    Friend Module clsCommFunction
    End Module
    Friend Module SharedDatabase
    End Module
    Friend Module Cs
    End Module
    Friend Module CsArr
    End Module
    Friend Module CsChart
    End Module
    Friend Module CsControl
    End Module
    Friend Module CsCount
    End Module
    Friend Module CsDb
    End Module
    Friend Module CsDrug
    End Module
    Friend Module CsEtc
    End Module
    Friend Module CsFCopy
    End Module
    Friend Module CsFilePath
    End Module
    Friend Module CsFPSpd
    End Module
    Friend Module CsFrm
    End Module
    Friend Module CsGoodLuck
    End Module
    Friend Module CsGrid
    End Module
    Friend Module CsIni
    End Module
    Friend Module CsInput
    End Module
    Friend Module CsJisi
    End Module
    Friend Module CsPatt
    End Module
    Friend Module CsPrint
    End Module
    Friend Module CsSpine
    End Module
    Friend Module CsString
    End Module
    Friend Module CsTreat
    End Module

End Namespace
