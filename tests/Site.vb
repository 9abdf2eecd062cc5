Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The site as the start program sets it up (its own OpenSite and ReadUser over start/dradeLor.ini, on the
''' MariaDB that db/schema.sql fills), plus a few reads the tests check results with.
''' </summary>
Public Module Site
    Public Const Chart As String = "00000001"

    Public Sub Open()
        If myCon IsNot Nothing AndAlso myCon.State = ConnectionState.Open Then Return
        Program.OpenSite(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dradeLor.ini"))
    End Sub

    Public Function User(Optional id As String = "admin") As userRecord
        Open()
        Dim u As New userRecord
        Assert.True(Program.ReadUser(id, u), "member " & id)
        Return u
    End Function

    ''' <summary>First column of the first row, or Nothing.</summary>
    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Using cmd = Command(sql, args)
            Dim v = cmd.ExecuteScalar()
            cmd.Connection.Close()
            Return If(IsDBNull(v), Nothing, v)
        End Using
    End Function

    Public Sub Exec(sql As String, ParamArray args() As Object)
        Using cmd = Command(sql, args)
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
    End Sub

    ''' <summary>The statement on a connection of its own (opened), with args as @p0, @p1 ...</summary>
    Private Function Command(sql As String, args() As Object) As MySqlCommand
        Open()
        Dim cmd As New MySqlCommand(sql, myCon.Clone())
        cmd.Connection.Open()
        For i As Integer = 0 To args.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, args(i))
        Next
        Return cmd
    End Function

    ''' <summary>A designer member (Friend WithEvents control) or field of a screen or control.</summary>
    Public Function Member(o As Object, name As String) As Object
        Const all = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p = o.GetType().GetProperty(name, all)
        Return If(p IsNot Nothing, p.GetValue(o), o.GetType().GetField(name, all).GetValue(o))
    End Function

    ''' <summary>An inpatient of a test's own (wj, bh, it), admitted on ib to room bscode; sex and birthday from jumin.</summary>
    Public Sub AddInpatient(chart As String, suname As String, jumin As String, yuhyung As String, ib As String, bscode As String)
        Exec("INSERT INTO wj (wj_chart, wj_suname, wj_jumin, wj_sex, wj_birthday, wj_jinchal, wj_kwamok, wj_fymd, wj_lymd) VALUES (@p0, @p1, @p2, @p3, @p4, '01', '01', @p5, @p5)", chart, suname, jumin, Mid(jumin, 7, 1), "19" & Left(jumin, 6), ib)
        Exec("INSERT INTO bh (bh_chart, bh_yuhyung, bh_chymd, bh_jongbl, bh_saupkiho, bh_piboname) VALUES (@p0, @p1, @p2, '1', '10000001', @p3)", chart, yuhyung, ib, suname)
        Exec("INSERT INTO it (it_chart, it_saup, it_yuhyung, it_jinchal, it_kwamok, it_gubun, it_jongbl, it_ibymd, it_ibtime, it_teymd, it_bscode, it_byungsil) VALUES (@p0, '01', @p1, '01', '01', '1', '1', @p2, '0900', '', @p3, @p3)", chart, yuhyung, ib, bscode)
    End Sub

    ''' <summary>Removes a test patient's rows of the base tables.</summary>
    Public Sub RemovePatient(chart As String)
        For Each t In {"wj WHERE wj_chart", "bh WHERE bh_chart", "it WHERE it_chart", "ingchart WHERE ing_chart", "sjc WHERE sjc_chart", "hsjc WHERE sjc_chart", "po WHERE po_chart", "patientstate WHERE ps_chart"}
            Exec("DELETE FROM " & t & " = @p0", chart)
        Next
    End Sub

    ''' <summary>A drug code of a test's own (ys, named in jk); Nothing as name removes it.</summary>
    Public Sub TestCode(code As String, Optional name As String = Nothing)
        Exec("DELETE FROM ys WHERE ys_code = @p0", code)
        Exec("DELETE FROM jk WHERE jk_code = @p0", code)
        If name Is Nothing Then Return
        Exec("INSERT INTO ys (ys_code) VALUES (@p0)", code)
        Exec("INSERT INTO jk (jk_code, jk_ymd, jk_kormyung) VALUES (@p0, '20200101', @p1)", code, name)
    End Sub

    ''' <summary>Removes a chart's jr/jy rows of a month (yyyyMM) of a database, where its tables exist.</summary>
    Public Sub RemoveOrders(chart As String, db As String, ym As String)
        If Scalar("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @p0 AND table_name = @p1", db, "jr" & ym) = 0 Then Return
        Exec("DELETE FROM " & db & ".jy" & ym & " WHERE jy_chart = @p0", chart)
        Exec("DELETE FROM " & db & ".jr" & ym & " WHERE jr_chart = @p0", chart)
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function
End Module
