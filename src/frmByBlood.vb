' Declares the designer half of a DotNetBar Office-style form whose fields hold two date inputs, a
' text box with labels, panels, a two-tab control whose tab panels each carry a SuperGrid, a third
' grid, four buttons and a timer. The WithEvents fields let handlers declared with Handles attach
' to these controls. Dispose releases the designer container before the base form, and the
' constructor's only step is InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no container was created, so the check avoids a null
            ' call; when disposing is False, the container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base Dispose still runs if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SaveDatePicker As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ReceiptDatePicker As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents txt_Blooder As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX

    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX

    Friend WithEvents tab_Main As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sgc_BloodDaegi As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sgc_BloodEnd As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents sgc_BloodList As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents btn_mExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mEqSend As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mBarCode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    Private BarCode As String = ""
    Private OpenFlag As Boolean = True
    ''' <summary>
    ''' Starts as a new Object rather than Nothing, so reading it before any assignment gives a
    ''' non-null reference.
    ''' </summary>
    Public Public_Main As Object = New Object

    Public CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
