' Declares the controls and form-level state of frmByEntry, a DotNetBar OfficeForm that implements
' ComPublic.IPublicMain, IPublicMainBy and IByEntry. The controls come from DotNetBar, DevExpress
' and plain WinForms and are mostly Friend WithEvents, so handlers bound through Handles clauses
' follow whatever instance each field holds. Alongside them sit Public fields that outside code
' reads and writes directly: nurse-code and nurse-record form references, HiraDur client,
' prescription and result-set interfaces, claim calculation records, and user and scheduling
' values. No field here has an initializer, so each starts at its type's default until something
' assigns it.
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Threading
Imports pelnodexModCommon
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain
    Implements ComPublic.IPublicMainBy, IByEntry

    '''<summary>
    '''Designer 지원에 필요한 변수입니다.
    '''</summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one of them detaches
    ''' Handles-bound handlers from the old instance and attaches them to the new one, and setting a
    ''' field to Nothing silently stops those handlers.
    ''' </summary>
    Friend WithEvents btn_Ilsu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_sub2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SuperTabControlPanel15 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTabItem16 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents TabPl_Food As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem17 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel24 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents txt_Pod As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_HD As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel16 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel17 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents btn_Consultation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_jinryoChamgo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents pnl_sub1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_SKcode As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx4 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_Calendar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnl_Form As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btn_mBatch As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mBatch_ns As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mBatch_Injuk As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mBatch_Vital As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_mainFood As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mainBST As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mainActing As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_mainPickup As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can touch the
    ''' form's controls without Invoke, but a long-running handler freezes the form while it runs.
    ''' </summary>
    Friend WithEvents Timer_Reflesh As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents btn_Font As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sTabi_NurseRecord As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel8 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_TPRvb As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_Vital As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel7 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_Treatment As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents pnl_Jinryo_Image As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_Jinryo_Image As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel11 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_IOSheet As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Pnl_Elapsed_Record As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_Elapsed_Record As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Pnl_Doctor_Record As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_Doctor_Record As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel22 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sTabi_PTresult As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel21 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents sw_btnslp As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents sTab_Records As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel12 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel14 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents pnlPState As System.Windows.Forms.Panel
    Friend WithEvents chkPulv As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnSetting As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlSetting As System.Windows.Forms.Panel
    Friend WithEvents btnSettingSave As System.Windows.Forms.Button
    Friend WithEvents chkBSname As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnEnd As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnDispSave As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnDispReset As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnNsPsy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents stab_Ns As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents pnlNurseRecord As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents stabiNs As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents pnlNsDRG As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem3 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents btnCC As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents chkUseBlink As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSelf As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chkNotSelf As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnDementia As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnActingTimeSetting As System.Windows.Forms.Button
    ''' <summary>
    ''' Identifiers with Hangul characters are valid Visual Basic names; renaming one means updating
    ''' every Handles clause and reference that uses it, or the code will not compile.
    ''' </summary>
    Friend WithEvents btnTop_일괄전자서명 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Menu1 As Menu
    Friend WithEvents btn환자안전사고보고 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlPsyList As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents stabi_정신치료내역 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents CMSJuminOpen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 주민번호보이기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These DevExpress controls sit beside the DotNetBar ones, so the project must reference both
    ''' control libraries.
    ''' </summary>
    Friend WithEvents pnlHistorySet As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbHistorySet As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tClickCaller As pelnodexControls.TClickCaller
    ''' <summary>
    ''' Unlike the Friend controls above, this field is Public, so code outside the assembly can
    ''' replace the instance and rewire its Handles-bound handlers.
    ''' </summary>
    Public WithEvents tabMoving As pelnodexModCommon.TabMoving

    ''' <summary>
    ''' A class-level Dim is Private and not WithEvents, so no Handles clause can bind to it; the
    ''' ToolTip is Nothing until it is created with New.
    ''' </summary>
    Dim tipInfo As ToolTip

#Region "forms & variables"

#Region "form & variables"

    ''' <summary>
    ''' Public form references start as Nothing; any caller must create or assign them before use,
    ''' or member access throws NullReferenceException.
    ''' </summary>
    Public frmNuresCode As ComPublic.frmNurseCode
    Public frmNurseRecord As ComPublic.frmNurseRecords

#End Region

    ''' <summary>
    ''' Interface-typed fields hold no implementation until one is assigned, so each call through
    ''' them needs a prior assignment or a Nothing check.
    ''' </summary>
    Public durClient As HiraDur.IHIRAClient
    Public durPres As HiraDur.IHIRAPrescription
    Public durRltSet As HiraDur.IHIRAResultSet

#End Region

#Region "Structures"

#Region "structures"

    ''' <summary>
    ''' Only the declared type is fixed here; the field holds that type's default until a
    ''' calculation fills it.
    ''' </summary>
    Public Claim As pelnodexCalculateStructure.clsCalculateStructure.jrRecord
    ''' <summary>
    ''' Arrays declared with empty parentheses have no bounds and are Nothing, so reading Length or
    ''' indexing before ReDim or assignment throws NullReferenceException.
    ''' </summary>
    Public JyRecords() As pelnodexCalculateStructure.clsCalculateStructure.jyRecord
    Public JsRecords() As pelnodexCalculateStructure.clsCalculateStructure.jsRecord
    Public JcRecords() As pelnodexCalculateStructure.clsCalculateStructure.jcRecord
    Public JnRecord As pelnodexCalculateStructure.clsCalculateStructure.jnRecord
    Public AdmissionRecord As pelnodexCalculateStructure.clsCalculateStructure.ittRecord
    Public AccidentRecord As pelnodexCalculateStructure.clsCalculateStructure.wjtRecord
    Public KBYS As pelnodexCalculateStructure.clsCalculateStructure.kibonRecord
    Public careR As pelnodexCalculateStructure.clsCalculateStructure.careSupplyRecord

#End Region

#Region "user Variables"

    ''' <summary>
    ''' Public so that code holding the form can read or replace the current user record directly.
    ''' </summary>
    Public CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord
    Public _ctRecordValue As ctRecord
    ''' <summary>
    ''' Like the record arrays above, this array is Nothing until it is sized or assigned.
    ''' </summary>
    Public GhCalItems() As GhCal
    Public GanhoData As GanhoRec

    ''' <summary>
    ''' An Integer field starts at 0, so 0 cannot be told apart from "never set" without another
    ''' flag.
    ''' </summary>
    Public EMRSIGN As Integer

    ''' <summary>
    ''' All of these Integers start at 0 and Schedule starts at Date's default value, so code that
    ''' tracks a maximum sequence from here begins counting from 0.
    ''' </summary>
    Public MaxJySequence As Integer
    Public MaxJiSequence As Integer
    Public SCHONGTO As Integer
    Public SHAESU As Integer
    Public Schedule As Date
    Public EmrJinsuValue As Integer

#End Region
#End Region

    ''' <summary>
    ''' The dictionary is Nothing until created with New; once created it compares keys
    ''' case-sensitively by default, and Add with a key already present throws ArgumentException,
    ''' where the indexer overwrites the value instead.
    ''' </summary>
    Private DrugClassDictionary As Dictionary(Of String, String)

    ''' <summary>
    ''' An uninitialized String field is Nothing rather than an empty string; String.IsNullOrEmpty
    ''' treats both the same way, while a call such as .Length on it throws.
    ''' </summary>
    Dim cSetup142 As String

    ''' <summary>
    ''' Starts as False and, being Public, can be set by whatever code holds a reference to the
    ''' form.
    ''' </summary>
    Public EntrySetting As Boolean

#Region "Private variables"


#End Region

#Region "form loads"

#End Region

#Region "클립보드 관련 변수"

#End Region

    ''' <summary>
    ''' Neither rich text box is WithEvents or Public, and declaring them does not create them or
    ''' add them to the form's Controls collection; that must happen before they can be shown or
    ''' used.
    ''' </summary>
    Dim rtfText As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Dim _TxtJungsang As System.Windows.Forms.RichTextBox
End Class
