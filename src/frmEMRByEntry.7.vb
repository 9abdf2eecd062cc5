Partial Public Class frmEMRByEntry
End Class
