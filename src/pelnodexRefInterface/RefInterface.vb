' The maker's shared library pelnodexRefInterface (also named cspRefInterface): the module's files import
' it but use nothing of it.
Namespace Global.pelnodexRefInterface
    Friend Module modRefInterface
    End Module
    Friend Class clsRefInterface
    End Class
End Namespace
