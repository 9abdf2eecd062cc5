' The maker's shared library pelnodexModComSpread (also named cspModComSpread): the module's files import
' it (as modComSpread, ModComSpread and Module1) but use nothing of it.
Namespace Global.pelnodexModComSpread
    Friend Module modComSpread
    End Module
    Friend Module Module1
    End Module
End Namespace
