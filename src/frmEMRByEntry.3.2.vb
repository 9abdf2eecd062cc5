Imports ComPublic
Imports pelnodexModCommon.modCommon
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Partial Public Class frmEMRByEntry
End Class
