' Declares the form's fields for an insurance-type combo box, a masked time box, several check
' boxes, a tab control, diagnosis and operation text boxes, and combo items, as part of the
' frmByEntry partial class. Every field is WithEvents, so event handlers elsewhere in the class
' can bind to them.
Imports ComPublic.PublicRoutine
Imports ComPublic.PublicVariable
Imports ComPublic.PublicFunction
Imports ComPublic.PublicVariableMod
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Threading.Thread
Imports ComPublic
Imports DevComponents.DotNetBar.BalloonTipText
Imports System.ComponentModel

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "codes from dradeLor.designer.vb"

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves its Handles-clause
    ''' handlers from the old instance to the new one. Being Public, other classes can also read or
    ''' replace them.
    ''' </summary>
    Public WithEvents InsuranceTypeCombo As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents txt_tdbTime As DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
    Public WithEvents chk_NotIbwon As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_Pregnant As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_Request As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents sTab_etc As DevComponents.DotNetBar.SuperTabControl
    Public WithEvents txt_Diagnosis As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txt_Operation As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' The six check boxes numbered 0 to 5 are separate fields rather than an array, so code must
    ''' name each one.
    ''' </summary>
    Public WithEvents chk_chkList5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_chkList4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_chkList3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_chkList2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_chkList1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents chk_chkList0 As DevComponents.DotNetBar.Controls.CheckBoxX
    ''' <summary>
    ''' Unlike the controls above, these nine combo items are Private, so only this class can reach
    ''' them.
    ''' </summary>
    Private WithEvents ComboItem10 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem12 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem13 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem14 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem15 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem16 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem17 As DevComponents.Editors.ComboItem
    Private WithEvents ComboItem18 As DevComponents.Editors.ComboItem

#End Region

End Class
