Imports pelnodexModComSpread.Module1
Imports pelnodexModCommon
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmEMRByEntry

End Class
