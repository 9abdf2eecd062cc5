Imports DevComponents.DotNetBar.Controls

Partial Public Class frmEMRByEntry

End Class
