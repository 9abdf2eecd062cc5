' The start program: the host's part before the module runs. It reads dradeLor.ini, opens myCon, fills
' WSREC/WKSREC/BaseListR, reads the user from member and calls clsEMRByEntry.
'   start.exe byentry USERID | byungsil USERID CHART | emr USERID | emrchart USERID CHART   [--hanbang]
Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Public Module Program

    <STAThread>
    Sub Main(args As String())
        Dim 인자 = args.Where(Function(a) Not a.StartsWith("--")).ToArray()
        Dim YangHanGubun As String = If(args.Contains("--hanbang"), "한방", "")
        Dim 인자수 As Integer = If({"byentry", "emr"}.Contains(인자.FirstOrDefault()), 2, If({"byungsil", "emrchart"}.Contains(인자.FirstOrDefault()), 3, 0))
        If 인자수 = 0 OrElse 인자.Length < 인자수 Then
            Console.Error.WriteLine("start.exe byentry|emr USERID, byungsil|emrchart USERID CHART [--hanbang]")
            Environment.Exit(2)
        End If

        OpenSite(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dradeLor.ini"))
        Dim usr As New clsVarSetup.userRecord
        If Not ReadUser(인자(1), usr) Then
            Console.Error.WriteLine("No member " & 인자(1))
            Environment.Exit(1)
        End If

        ' The chart's latest admission gives Byungsil / EMRByEntry_Chart their admission fields.
        Dim Chart As String = "", Yuhyung As String = "", Ibymd As String = "", Jinchal As String = "", Teymd As String = ""
        If 인자.Length > 2 Then
            Chart = 인자(2)
            Dim cmd As New MySqlCommand("SELECT * FROM " & WSREC.DBDir & ".it WHERE it_chart = @chart ORDER BY it_ibymd DESC LIMIT 1", myCon)
            cmd.Parameters.AddWithValue("@chart", Chart)
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    Yuhyung = Trim(.Item("it_yuhyung") & "")
                    Ibymd = Trim(.Item("it_ibymd") & "")
                    Jinchal = Trim(.Item("it_jinchal") & "")
                    Teymd = Trim(.Item("it_teymd") & "")
                End With
            End If
        End If

        Application.EnableVisualStyles()
        Dim entry As New clsEMRByEntry
        Select Case 인자(0)
            Case "byentry"
                entry.ByEnty(myCon, WSREC, WKSREC, BasePath, usr, YangHanGubun)
            Case "byungsil"
                entry.Byungsil(myCon, WSREC, WKSREC, BasePath, usr, Chart, Yuhyung, Ibymd, Jinchal, Teymd)
            Case "emr"
                entry.EMRByEnty(usr, YangHanGubun, BasePath)
            Case "emrchart"
                entry.EMRByEntry_Chart(usr, YangHanGubun, Chart, Yuhyung, Jinchal, Ibymd, Teymd)
        End Select

        ' The entry screen is shown modeless; the loop runs until it closes (no screen: the access check said no).
        Dim main As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) TypeOf f Is frmByEntry OrElse TypeOf f Is frmEMRByEntry)
        If main IsNot Nothing Then Application.Run(main)
        myCon.Close()
    End Sub

    ''' <summary>Runs the module under ko-KR, as on the site's PCs; reads the settings file, opens myCon and fills WSREC, WKSREC and BaseListR.</summary>
    Public Sub OpenSite(iniFile As String)
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("ko-KR")
        BasePath = Path.GetDirectoryName(iniFile)
        APPPATH = BasePath

        myCon = New MySqlConnection(IniFile_Read(iniFile, "Connection", "ConnectionString"))
        myCon.Open()

        ' Site settings: each WSREC field takes the value of the key of the same name, when set. The boxes are
        ' held as ValueType (an Object would be copied on each pass, losing the fields set).
        Dim o As ValueType = WSREC
        SetFields(o, iniFile, "WSREC")
        WSREC = o
        WSREC.ChartImgDir = Path.Combine(BasePath, WSREC.ChartImgDir & "") ' a relative folder is the start program's
        ReDim WKSREC(99)
        For i As Integer = 0 To WKSREC.Length - 1
            o = WKSREC(i)
            SetFields(o, iniFile, "WKSREC")
            WKSREC(i) = o
        Next
        BaseListDataRead()
    End Sub

    ''' <summary>The member row of this ID as a userRecord; False when there is none.</summary>
    Public Function ReadUser(id As String, ByRef usr As clsVarSetup.userRecord) As Boolean
        Dim cmd As New MySqlCommand("SELECT * FROM " & WSREC.DBDir & ".member WHERE user_id = @id", myCon)
        cmd.Parameters.AddWithValue("@id", id)
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        If dt.Rows.Count = 0 Then Return False
        With dt.Rows(0)
            usr.ID = Trim(.Item("user_id") & "")
            usr.Name = Trim(.Item("user_name") & "")
            usr.Bu = Trim(.Item("user_bu") & "")
            usr.SeBu = Trim(.Item("user_sebu") & "")
            usr.Part = Trim(.Item("user_part") & "")
            usr.Jinchal = Trim(.Item("user_jinchal") & "")
        End With
        USERNAME = usr.Name
        Return True
    End Function

    Private Sub SetFields(rec As ValueType, iniFile As String, section As String)
        For Each fi As FieldInfo In rec.GetType().GetFields()
            Dim v As String = IniFile_Read(iniFile, section, fi.Name)
            If v <> "" Then fi.SetValue(rec, Convert.ChangeType(v, fi.FieldType))
        Next
    End Sub

End Module
