' Stands in for the records of the maker's shared library ComPublic that its child screens and the entry
' screens pass between them. Only the fields the module's files use.
Imports pelnodexCalculateStructure.clsCalculateStructure

Namespace Global.ComPublic

    ''' <summary>The ward patient chosen in frmJdIb, handed to Read_IB/Read_Acting.</summary>
    Public Structure JdIbRecord
        Public Saup, Chart, Yuhyung, Jinchal, Suname, Sex, Nai As String
        Public Ibymd, Teymd, BsCode As String
        Public itAuto, ichAuto As Integer
        ''' <summary>True when the entry screen should clear the history text on loading.</summary>
        Public ddTextReset As Boolean
    End Structure

    ''' <summary>What the entry screens hand frmPrescriptions.JrSave besides the visit.</summary>
    Public Class JrSaveDto
        Public Property Js As jsRecord()
        Public Property Ymd As String
        Public Property Jinchal As String
        Public Property Pulv As String
        Public Property SaveGubun As Integer
        Public Property DaegiYn As Boolean
        Public Property JdTabTag As String
    End Class

    ''' <summary>A code picked in a code-search child, handed to Read_Code/Read_YakCode/Read_Mc.</summary>
    Public Class CallVariableModel
    End Class

    ''' <summary>The entry screen's settings (SettingControl) pushed to its observers.</summary>
    Public Class PublicMainSettings
        Public Property SearchDays As Integer
        Public Property ViewOnTheDayAddPres As Boolean
    End Class

End Namespace

Namespace Global.pelnodexModCommon

    ''' <summary>The arguments of frmHistorys.mSearch.</summary>
    Public Class ComPublicMSearchArgs
        Public Property Ymd As String
        Public Property FormClear As Boolean
        Public Property HistoryAfterNow As Integer
        Public Property DdTextReset As Boolean
    End Class

End Namespace
