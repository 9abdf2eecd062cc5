' Runs ChojaeSetting each time com_Chojae gains focus, so the combo is set up again on every
' entry.
Imports System.Windows
Imports System.Windows.Forms
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.Module1
Imports FarPoint.Win.Spread.CellType
Imports pelnodexVarSetup

Partial Public Class frmEMRByEntry

    Private Sub com_Chojae_Enter(sender As Object, e As EventArgs) Handles com_Chojae.Enter
        Call ChojaeSetting()
    End Sub

End Class
