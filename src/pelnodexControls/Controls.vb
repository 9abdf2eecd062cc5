' Controls of the maker's shared library pelnodexControls (also named cspControls) that the module's files
' import by name but use nothing of. (EMRFormContextMenuStrip, TClickCaller and userInput are stand-ins in
' stubs/maker.)
Namespace Global.pelnodexControls
    Friend Class EGDCodeControl
    End Class
    Friend Class DCodeControl
    End Class
End Namespace
