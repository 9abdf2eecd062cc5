Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports System.Windows
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Partial Public Class frmEMRByEntry


End Class
