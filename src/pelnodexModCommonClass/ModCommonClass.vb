' The maker's shared library pelnodexModCommonClass: the module's files import it but use nothing of it.
Namespace Global.pelnodexModCommonClass
    Friend Module modCommonClass
    End Module
End Namespace
