Imports System.Windows.Forms
Imports System.Windows
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Partial Public Class frmEMRByEntry
    ''' <summary>
    ''' While its IsWorking is set, main tab changes skip the refresh; Nothing counts as not
    ''' working.
    ''' </summary>
    Private Property tabMoving As pelnodexModCommon.TabMoving

End Class
