' Parts of the maker's shared library ComPublic that the module's files import by name but use nothing of.
' (ComPublic.ComPublic is left out: a member named ComPublic inside ComPublic would capture the name
' ComPublic in the library's own files; its Imports line only warns.)
Namespace Global.ComPublic

    Friend Module modPublicFunction
    End Module
    Friend Module modPublicDoctor
    End Module
    Friend Module clsRecord
    End Module
    Friend Module clsNewBorn
    End Module
    Friend Module clsMain
    End Module
    Friend Module clsJinryoRecord
    End Module
    Friend Module clsHistoryExam
    End Module
    Friend Module clsHistory
    End Module
    Friend Module clsHashList
    End Module
    Friend Module clsEncrypt
    End Module
    Friend Module clsData
    End Module
    Friend Module RightOfUser
    End Module
    Friend Module PublicVariableMod
    End Module
    Friend Module PublicVariable
    End Module
    Friend Module PublicVar
    End Module
    Friend Module PublicRoutine
    End Module
    Friend Module PublicFunction
    End Module
    Friend Module GroupControl
    End Module
    Friend Module Database
    End Module
    Friend Module CommonProc
    End Module
    Friend Module CommonConst
    End Module

End Namespace

Namespace Global.ComPublic.RefOrder.Models
    Friend Module RefOrderModels
    End Module
End Namespace

Namespace Global.ComPublic.OdbcDatabase
    Friend Module OdbcDatabase
    End Module
End Namespace

Namespace Global.ComPublic.CommFN
    Friend Module CommFN
    End Module
End Namespace
