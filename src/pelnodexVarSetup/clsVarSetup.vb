' Stands in for the maker's shared library pelnodexVarSetup (also named cspVarSetup): the user, the site
' settings (WSREC, WKSREC) and the table-creation record. Only the fields the module's files use.
Namespace Global.pelnodexVarSetup

    Public Class clsVarSetup

        ''' <summary>The logged-in user (member row) and the rights and certificate state of the session.</summary>
        Public Structure userRecord
            Public ID, Name, Bu, SeBu, Part, Jinchal As String
            Public aSelect, aInsert, aDelete, aPrint As String
            Public certIndex As Integer
            Public certPass As String
            Public certSave, certYes As Boolean
        End Structure

        ''' <summary>The site settings (WSREC): database names, folders and the numbered site options.</summary>
        Public Structure SuRec
            Public DBDir, JinryoDir, MisDir, DiskDir, GdiskDir, ChartImgDir, Setup4, Setup28 As String
            Public Setup30, Setup32, Setup40, Setup44, Setup45, Setup46, Setup47, Setup48 As String
            Public Setup49, Setup60, Setup64, Setup75, Setup84, Setup102, Setup104, Setup107 As String
            Public Setup111, Setup114, Setup115, Setup122, Setup136, Setup153, Setup163, Setup175 As String
            Public Setup177, Setup178, Setup179, Setup183, Setup189, Setup191, Setup194, Setup204 As String
            Public Setup206, Setup208, Setup209, Setup211, Setup237, Setup238, Setup240 As String
            Public AutoRegist As Boolean
            Public ByungAllPrt, ChurbangPrtProg As String
            Public CityYn As Boolean
            Public EntryFix, GanhoGubun, Gigan As String
            Public GonghyuRepeat, HanbangYn, HanLocalYn, Jaboyn As Boolean
            Public JungmyungPrt, JuyoKwamok, KichoGum0, KichoGum1, KichoGum2, KichoGum3, KichoGum4, KichoGum5 As String
            Public KichoGum6, KichoGum7, KichoGum8, KichoGum9, Local, preCheckMethod, preCheckSite As String
            Public SanjaeYn, TitleInfoSetting, UseCommonForm As Boolean
            Public Yewe, YoungsuPrt As String
            Public 지원데이타체크_향정마약만 As Boolean
        End Structure

        ''' <summary>The settings of one saup (WKSREC(saup)).</summary>
        Public Structure KwaSuRec
            Public Yoyangno, kSetup4, kSetup10, kSetup28 As String
        End Structure

        ''' <summary>
        ''' A table TableCreate makes when missing: database, table (e.g. jy202612) and the template
        ''' database holding its prototype (jy); or, with IsView, a view over ViewSource (db.table).
        ''' </summary>
        Public Class CreateTableRecord
            Public DbName As String
            Public TableName As String
            Public TemplateDb As String
            Public IsView As Boolean
            Public ViewSource As String

            Public Sub New(dbName As String, tableName As String, templateDb As String, Optional isView As Boolean = False, Optional viewSource As String = "")
                Me.DbName = dbName
                Me.TableName = tableName
                Me.TemplateDb = templateDb
                Me.IsView = isView
                Me.ViewSource = viewSource
            End Sub
        End Class

    End Class

End Namespace
