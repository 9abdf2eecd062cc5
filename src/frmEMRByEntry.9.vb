Imports pelnodexCalculateStructure.clsCalculateStructure
Imports ComPublic
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Partial Public Class frmEMRByEntry

    Implements IByEntry

End Class
