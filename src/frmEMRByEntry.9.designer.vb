Partial Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

End Class
