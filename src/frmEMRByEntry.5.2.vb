Imports ComPublic
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Partial Public Class frmEMRByEntry

End Class
