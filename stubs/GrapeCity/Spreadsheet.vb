' Stand-in for the GrapeCity spreadsheet namespaces (GrapeCity.Spreadsheet.Data, GrapeCity.Spreadsheet.Win), a third-party
' library that no package registry serves. The module's files only import them and use nothing from them.

Namespace GrapeCity.Spreadsheet.Data
    Friend Module DataNamespace
    End Module
End Namespace

Namespace GrapeCity.Spreadsheet.Win
    Friend Module WinNamespace
    End Module
End Namespace
