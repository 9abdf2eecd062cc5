Imports System.IO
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

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function
End Module
