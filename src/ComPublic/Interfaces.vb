' Stands in for the interfaces of the maker's shared library ComPublic: what an entry screen offers the
' child screens it hosts (they call back through Public_Main) and what SettingControl pushes to them.
Imports pelnodexCalculateStructure.clsCalculateStructure

Namespace Global.ComPublic

    ''' <summary>The entry screen as its children see it.</summary>
    Public Interface IPublicMain
        Sub Environment_Setting()
        Sub Main_Display()
        Sub User_Setting()
        Sub Table_Name()
        Sub Kicho_DbSetting()
        Sub ChartCheck(ByVal Chart As String, ByVal Yuhyung As String)
        ''' <summary>A ward patient was chosen (frmJdIb).</summary>
        Sub Read_IB(ByVal jdR As JdIbRecord)
        ''' <summary>A patient was chosen in the acting list (frmJdIb).</summary>
        Sub Read_Acting(ByVal jdR As JdIbRecord)
        ''' <summary>The day or the inpatient/outpatient choice changed (frmCalendar).</summary>
        Sub Read_CalDB()
        Sub Read_JinryoGaesan()
        Function Read_HistoryToNurse(ddR As ddRecord) As Boolean
    End Interface

    ''' <summary>The saving side of an entry screen.</summary>
    Public Interface IPublicMainBy
        Function SaveRtn(ByVal saveGubun As Integer, Optional ByVal EMRCertTrue As Boolean = False) As Boolean
        Sub clientButtonEvent(ByVal parentButtonIndex As Integer)
    End Interface

    ''' <summary>A child screen that takes the entry screen's settings.</summary>
    Public Interface IByEntrySettingsObserver
        Property PubSetting As PublicMainSettings
    End Interface

End Namespace
