Imports ComPublic
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports pelnodexCalculateStructure.clsCalculateStructure

Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IPublicMain
    Implements IPublicMainBy

End Class
