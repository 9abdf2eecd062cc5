' Declares the designer-generated part of an Office-style form that implements three interfaces.
' It holds event-bound controls, references to many companion forms, record structures and arrays
' for patient and billing data, and a set of table-name strings. Other partial parts of the class
' are expected to fill these fields in before use, because each starts at its type's default
' value.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEMRByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements ComPublic.IPublicMain, ComPublic.IPublicMainBy, IByEntry

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets Handles clauses in other parts of this partial class
    ''' bind to it. Assigning a new control to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SettingControl1 As SettingControl
    Friend WithEvents pnlHistorySk As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents stabiHistorySk As DevComponents.DotNetBar.TabItem
    Friend WithEvents btnChojinChart As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlPsyList As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents stabi_정신치료내역 As DevComponents.DotNetBar.TabItem
    Friend WithEvents cmsJuminOpen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 주민번호보이기ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn장기요양등급 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDeDiaper As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tClickCaller As pelnodexControls.TClickCaller
    Friend WithEvents pnlWardMemo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Splitter9 As System.Windows.Forms.Splitter
    Friend WithEvents pnlFirstCC As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Splitter8 As System.Windows.Forms.Splitter
    Friend WithEvents pnlSpecial As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnNhic As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents subNhic As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TabPl_TProgressNote As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents stabi_투석실경과기록 As DevComponents.DotNetBar.TabItem
    ''' <summary>
    ''' As with itemContainer, this field's name equals its type name when case is ignored, so the
    ''' type has to be written as pelnodexModCommon.TabMoving inside this class.
    ''' </summary>
    Friend WithEvents tabMoving As pelnodexModCommon.TabMoving

    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can attach to it, and any events it needs
    ''' must be wired with AddHandler.
    ''' </summary>
    Private tipInfo As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' The type is nested in frmByEntry, so changing that class's nested types also changes this
    ''' form.
    ''' </summary>
    Public ctR As frmByEntry.ctRecord
    ''' <summary>
    ''' These three fields are declared as interfaces, so any implementing object can be assigned.
    ''' They remain Nothing until code sets them, and callers must check for that.
    ''' </summary>
    Public durClient As HiraDur.IHIRAClient
    Public durPres As HiraDur.IHIRAPrescription
    Public durRltSet As HiraDur.IHIRAResultSet

    ''' <summary>
    ''' Each companion form reference starts as Nothing. Because the fields are Public, outside code
    ''' can also read or replace them.
    ''' </summary>
    Public frmCalendar As ComPublic.frmCalendar
    Public frmJd_ib As ComPublic.frmJdIb
    Public frmPrescription As ComPublic.frmPrescriptions
    Public frmChamgo As ComPublic.frmConsultation
    Public frmSkcodes As ComPublic.frmSkCodes
    Public frmTreatment As ComPublic.frmTreatment
    Public frmHistory As ComPublic.frmHistorys
    Public frmfood As ComPublic.frmFoods
    Public frmDoctorRecord As ComPublic.frmDoctorRecords
    ''' <summary>
    ''' This field shares its type with frmDoctorRecord, so the two can hold separate instances at
    ''' the same time.
    ''' </summary>
    Public frmElapsedRecord As ComPublic.frmDoctorRecords
    Public frmNurseRecord As ComPublic.frmNurseRecords
    Public frmNuresCode As ComPublic.frmNurseCode
    ''' <summary>
    ''' The three code-search fields share one form type and can each point to their own instance.
    ''' </summary>
    Public frmCodeSearch_Bunryu As ComPublic.frmCodeSearch
    Public frmCodeSearch_Skcode As ComPublic.frmCodeSearch
    Public frmCodeSearch_McCode As ComPublic.frmCodeSearch
    Public frmYscode As ComPublic.frmYscodes
    Public frmHsubOrder As ComPublic.frmHsubOrder

    Public frmJinryoImage As ComPublic.frmJinryoImage
    Public frmVital As ComPublic.frmVital
    Public frmTPR As ComPublic.frmTPR
    Public frmIOSheet As ComPublic.frmIOSheet
    Public frmPTresult As ComPublic.frmPTresult
    Public frmNsDRG As ComPublic.frmNsDRG
    Public frmNsBatchAdd As ComPublic.frmNsBatchAdd
    Public frmDementia As ComPublic.frmDementia
    Public frmHbA1c As ComPublic.frmHbA1c
    Public frmInsulinData As ComPublic.frmInsulinData
    Public frmPsyList As ComPublic.frmPsyList
    Public frmTsProgressNote As ComPublic.frmTsProg

    Public EMRSIGN As Integer
    ''' <summary>
    ''' In VB.NET a trailing As applies to every name in the list, so all three of these fields are
    ''' String.
    ''' </summary>
    Public EMRSignFile, EMRSignAuto, EMRDocSignAuto As String
    Public JINSU As Boolean
    Public EMRJINSU As Integer
    Public PJINCHAL As String
    Public PGNAME As String
    Public Hanbang As Boolean
    Public EntrySetting As Boolean
    Public logAuto As Double
    ''' <summary>
    ''' Until assigned, this field holds the default Date value, not the current time.
    ''' </summary>
    Public Schedule As Date
    Public FromEntry As Boolean
    Public Weibgu As String
    Public Station As String
    Public SUJUNGJI As String
    ''' <summary>
    ''' All four names on this line are Integer and start at 0.
    ''' </summary>
    Public MAXJYSEQ, MAXJISEQ, SCHONGTO, SHAESU As Integer
    Public Patient As pelnodexCalculateStructure.clsCalculateStructure.jrRecord
    ''' <summary>
    ''' The arrays stay Nothing until code sizes them with ReDim or assigns them. Indexing or
    ''' calling UBound on them before that throws.
    ''' </summary>
    Public Jy() As pelnodexCalculateStructure.clsCalculateStructure.jyRecord
    Public Js() As pelnodexCalculateStructure.clsCalculateStructure.jsRecord
    Public ChartSections() As pelnodexCalculateStructure.clsCalculateStructure.jcRecord
    Public JN As pelnodexCalculateStructure.clsCalculateStructure.jnRecord
    Public Admission As pelnodexCalculateStructure.clsCalculateStructure.ittRecord
    Public Accident As pelnodexCalculateStructure.clsCalculateStructure.wjtRecord
    Public KBYS As pelnodexCalculateStructure.clsCalculateStructure.kibonRecord
    Public careR As pelnodexCalculateStructure.clsCalculateStructure.careSupplyRecord
    Public CurrentUser As pelnodexVarSetup.clsVarSetup.userRecord
    Public GanhoSummary As frmByEntry.GanhoRec
    ''' <summary>
    ''' Like the arrays above, this array must be allocated before its elements are read or written.
    ''' </summary>
    Public GHDD() As frmByEntry.GhCal

    ''' <summary>
    ''' These table-name strings start as Nothing and must be set before any code builds queries
    ''' from them.
    ''' </summary>
    Public DBNAME As String
    Public JITEM As String
    Public JRTABLE As String
    Public JYTABLE As String
    Public JSTABLE As String
    Public JCTABLE As String
    Public JITABLE As String
    Public JNTABLE As String
    Public KBTABLE As String
    Public SYTABLE As String
    Public CHTABLE As String
    Public LATABLE As String
    Public SNTABLE As String

    ''' <summary>
    ''' Dim at class level declares these fields Private, just as the explicit Private fields below
    ''' are.
    ''' </summary>
    Dim setupNhic As String
    Dim FormLoadChk As Boolean
    Dim Saving As Boolean
    ''' <summary>
    ''' The dictionary is Nothing until it is created with New, so any lookup before that throws.
    ''' </summary>
    Dim DicYakguk As Dictionary(Of String, String)

    Private itemValueChanged As Boolean
    Private _TxtJungsang As System.Windows.Forms.RichTextBox
    Private CodePage As String
End Class
