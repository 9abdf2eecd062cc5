Imports ComPublic

Partial Public Class frmEMRByEntry

End Class
