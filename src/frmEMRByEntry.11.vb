Imports System.Windows.Forms
Imports System.Windows
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Partial Public Class frmEMRByEntry

End Class
