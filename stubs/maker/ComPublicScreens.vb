' Stand-ins for the screens of the maker's ComPublic library that the ward entry screens host
' (nursing records and codes, nursing DRG, batch nursing, vital, treatment, TPR, I/O sheet,
' PT results, psych list, clinical image, doctor records, history, code search, ys codes, food,
' consultation, disease codes, HsubOrder, dementia, HbA1c, insulin, T progress note, clinic chart,
' splash). Each one is a plain window or user control that shows its title and what it was handed;
' a save reports success and there are never unsaved edits.

Namespace Global.ComPublic

    Public Class frmNurseRecords
        Inherits StandInControl
        Public EditExists As Boolean = False
        Public ImportantOnly As Boolean
        Public Panel1 As New Panel
        Public sprNurseRecord As New FarPoint.Win.Spread.FpSpread

        Public Sub New(nurseGubun As Integer)
            MyBase.New("간호기록")
            Dim sh As New FarPoint.Win.Spread.SheetView With {.SheetName = "간호기록", .ColumnCount = 3, .RowCount = 0}
            sh.Columns(0).Label = "시간"
            sh.Columns(1).Label = "간호문제"
            sh.Columns(2).Label = "간호활동"
            sprNurseRecord.Sheets.Add(sh)
            sprNurseRecord.Dock = DockStyle.Bottom
            Controls.Add(sprNurseRecord)
        End Sub
        Public Sub Environment_Setting(ParamArray args() As Object)
            ShowArgs("Environment_Setting", args)
        End Sub
        Public Sub CC_Kicho()
            ShowArgs("CC_Kicho")
        End Sub
        Public Sub CodeRecord(chk As String, nurseString As String)
            ShowArgs("CodeRecord", chk, nurseString)
        End Sub
        Public Sub CodeRecord2(chk As String, nurseString1 As String, nurseString2 As String)
            ShowArgs("CodeRecord2", chk, nurseString1, nurseString2)
        End Sub
        Public Sub mSearch()
            If ImportantOnly Then ShowArgs("mSearch", "중요간호기록만")
        End Sub
        Public Sub mSave(Optional a As Boolean = False, Optional nextSave As Boolean = False)
            EditExists = False
            ShowArgs("mSave", a)
        End Sub
        Public Sub mDelete()
            ShowArgs("mDelete")
        End Sub
        Public Sub mPrint()
            ShowArgs("mPrint")
        End Sub
    End Class

    Public Class frmNurseCode
        Inherits StandInForm
        Public chk_NuresPro As New CheckBox
        Public Sub New(nurseGubun As Integer, b As Boolean)
            MyBase.New("간호코드")
        End Sub
        Public Sub nurseSoLoad(Optional a As Boolean = False, Optional b As String = "", Optional c As String = "")
            ShowArgs("nurseSoLoad", a, b, c)
        End Sub
    End Class

    Public Class frmNsDRG
        Inherits StandInControl
        Public btnSave As New Button
        Public Sub New(shiftCombo As Object)
            MyBase.New("점검기록(Nurse DRG)")
        End Sub
        Public Sub mCancel()
        End Sub
        Public Sub mSave()
        End Sub
        Public Sub nsDRGSave(ymd As String, shiftCombo As Object)
            ShowArgs("nsDRGSave", ymd)
        End Sub
    End Class

    Public Class frmNsBatchAdd
        Inherits StandInControl
        Public btnSave As New Button
        Public Sub New()
            MyBase.New("일괄간호기록")
        End Sub
        Public Sub BaseSetting(ParamArray args() As Object)
            ShowArgs("BaseSetting", args)
        End Sub
        Public Sub pListAdd(ParamArray args() As Object)
            ShowArgs("pListAdd", args)
        End Sub
        Public Sub CodeRecord(chk As String, nurseString As String)
            ShowArgs("CodeRecord", chk, nurseString)
        End Sub
        Public Sub CodeRecord2(chk As String, nurseString1 As String, nurseString2 As String)
            ShowArgs("CodeRecord2", chk, nurseString1, nurseString2)
        End Sub
    End Class

    ''' <summary>Common body of the nursing sheets with save/delete/print/search.</summary>
    Public Class StandInRecordSheet
        Inherits StandInControl
        Public btnSave As New Button
        Public btnDelete As New Button
        Public EditExists As Boolean = False
        Public DBNAME As String = ""
        Public JRTABLE As String = ""
        Public JYTABLE As String = ""
        Public Sub New(title As String)
            MyBase.New(title)
        End Sub
        Public Sub Environment_Setting(ParamArray args() As Object)
            ShowArgs("Environment_Setting", args)
        End Sub
        Public Sub mSearch(Optional a As Boolean = False)
        End Sub
        Public Sub mSave(Optional a As Boolean = False)
            EditExists = False
            ShowArgs("mSave", a)
        End Sub
        Public Sub mDelete()
            ShowArgs("mDelete")
        End Sub
        Public Sub mPrint()
            ShowArgs("mPrint")
        End Sub
    End Class

    Public Class frmVital
        Inherits StandInRecordSheet
        Public Sub New()
            MyBase.New("Vital Sign")
        End Sub
    End Class

    Public Class frmTreatment
        Inherits StandInRecordSheet
        Public Sub New()
            MyBase.New("간호및처치")
        End Sub
    End Class

    Public Class frmTPR
        Inherits StandInRecordSheet
        Public Sub New()
            MyBase.New("임상관찰(TPR)")
        End Sub
    End Class

    Public Class frmIOSheet
        Inherits StandInRecordSheet
        Public Sub New()
            MyBase.New("I/O Sheet")
        End Sub
    End Class

    Public Class frmPTresult
        Inherits StandInRecordSheet
        Public Sub New()
            MyBase.New("PT결과")
        End Sub
    End Class

    Public Class frmPsyList
        Inherits StandInControl
        Public Sub New()
            MyBase.New("정신치료내역")
        End Sub
        Public Sub mCancel()
        End Sub
    End Class

    Public Class frmDoctorRecords
        Inherits StandInControl
        Public Sub New()
            MyBase.New("의사기록")
        End Sub
        Public Sub Environment_Setting()
        End Sub
        Public Sub mCancel()
        End Sub
        Public Sub mSearch(kind As String)
            ShowArgs("mSearch", kind)
        End Sub
    End Class

    Public Class frmHistorys
        Inherits StandInControl
        Public Sub New()
            MyBase.New("과거력")
        End Sub
        Public Sub HistoryYmdAdd(a As String, b As Boolean, c As Integer)
        End Sub
        Public Sub mCancel()
        End Sub
        Public Sub mSearch(args As Object)
            ShowArgs("mSearch", args)
        End Sub
    End Class

    Public Class frmFoods
        Inherits StandInControl
        Public btnSave As New Button
        Public Sub New()
            MyBase.New("식이")
        End Sub
        Public Sub Environment_Setting()
        End Sub
        Public Sub FoodClear()
        End Sub
    End Class

    Public Class frmHsubOrder
        Inherits StandInControl
        Public Sub New()
            MyBase.New("한방질병")
        End Sub
    End Class

    Public Class frmDementia
        Inherits StandInControl
        Public btnSave_Dementia As New Button
        Public btnCancel_Dementia As New Button
        Public Sub New()
            MyBase.New("치매")
        End Sub
        Public Sub BaseLoad()
        End Sub
    End Class

    Public Class frmHbA1c
        Inherits StandInControl
        Public Sub New()
            MyBase.New("HbA1c")
        End Sub
        Public Sub FirstLoad(ParamArray args() As Object)
            ShowArgs("FirstLoad", args)
        End Sub
    End Class

    Public Class frmInsulinData
        Inherits StandInControl
        Public pnlTop As New Panel
        Public Sub New(b As Boolean)
            MyBase.New("인슐린")
        End Sub
        Public Sub FirstSetting(ParamArray args() As Object)
            ShowArgs("FirstSetting", args)
        End Sub
        Public Sub ListLoad()
        End Sub
    End Class

    Public Class frmTsProg
        Inherits StandInControl
        Public Sub New()
            MyBase.New("T Progress Note")
        End Sub
        Public Sub FirstSetting(ParamArray args() As Object)
            ShowArgs("FirstSetting", args)
        End Sub
        Public Sub ProgressClear()
        End Sub
        Public Sub ProgressRead(ParamArray args() As Object)
            ShowArgs("ProgressRead", args)
        End Sub
    End Class

    Public Class frmSkCodes
        Inherits StandInControl
        Public DBNAME As String = ""
        Public JITEM As String = ""
        Public JRTABLE As String = ""
        Public JSTABLE As String = ""
        Public Sub New()
            MyBase.New("상병코드")
        End Sub
        Public Sub CBSK(ParamArray args() As Object)
            ShowArgs("CBSK", args)
        End Sub
        Public Sub CodeRecord(var As Object)
            ShowArgs("CodeRecord", var)
        End Sub
        Public Sub HistoryRecord(ddR As Object)
            ShowArgs("HistoryRecord", ddR)
        End Sub
        Public Sub historySkInsert(ParamArray args() As Object)
            ShowArgs("historySkInsert", args)
        End Sub
        Public Sub mCancel()
        End Sub
    End Class

    Public Class frmJinryoImage
        Inherits StandInForm
        Public btnSaveFile As New Button
        Public btnDeleteFile As New Button
        Public Sub New()
            MyBase.New("진료이미지")
        End Sub
        Public Sub ImageLoad(ymd As String, Optional b As Boolean = False)
            ShowArgs("ImageLoad", ymd)
        End Sub
        Public Sub mCancel(Optional b As Boolean = False)
        End Sub
    End Class

    Public Class frmCodeSearch
        Inherits StandInForm
        Public Sub New()
            MyBase.New("코드검색")
        End Sub
        Public Sub Environment_Setting(kind As String)
            ShowArgs("Environment_Setting", kind)
        End Sub
        Public Sub mCancle(kind As String)
        End Sub
        Public Sub CodeSearch()
        End Sub
    End Class

    Public Class frmYscodes
        Inherits StandInForm
        Public mUsrR As Object
        Public Hanbang As Boolean
        Public NotSelf As Boolean
        Public Jinchal As String = ""
        Public Weibgu As String = ""
        Public Ymd As String = ""
        Public PGName As String = ""
        Public Saup As String = ""
        Public Sub New()
            MyBase.New("약수가")
        End Sub
        Public Sub Tab_Click()
            ShowArgs("Tab_Click", mUsrR, Saup, Weibgu, Ymd)
        End Sub
    End Class

    Public Class frmConsultation
        Inherits StandInForm
        Public DBNAME As String = ""
        Public JITEM As String = ""
        Public JCTABLE As String = ""
        Public JRTABLE As String = ""
        Public com_Chamgo As New ComboBox
        Public tab_Main As New DevComponents.DotNetBar.SuperTabControl
        Public txt_JyDup As New TextBox
        Public txt_Yscode As New TextBox
        Public txt_Ysmyung As New TextBox
        Public Sub New()
            MyBase.New("상담기록지")
        End Sub
        Public Sub Tab_Display(index As Integer)
            ShowArgs("Tab_Display", index)
        End Sub
        Public Sub mCancel()
        End Sub
    End Class

    Public Class frmJinryoChart
        Inherits StandInForm
        Public Sub New()
            MyBase.New("진료차트")
        End Sub
        Public Sub Environment_Setting(kind As Integer)
            ShowArgs("Environment_Setting", kind)
        End Sub
    End Class

    Public Class FrmSplash
        Inherits StandInForm
        Public Sub New()
            MyBase.New("처리중")
            Size = New Size(240, 80)
            StartPosition = FormStartPosition.CenterScreen
        End Sub
    End Class

End Namespace
