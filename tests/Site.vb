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
        ' The module's My_SELECT leaves myCon in the last database it read; the start program reads the user on cs2002.
        myCon.ChangeDatabase(WSREC.DBDir)
        Dim u As New userRecord
        Assert.True(Program.ReadUser(id, u), "member " & id)
        Return u
    End Function

    ''' <summary>First column of the first row, or Nothing.</summary>
    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Open()
        Using cmd As New MySqlCommand(sql, myCon.Clone())
            cmd.Connection.Open()
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Dim v = cmd.ExecuteScalar()
            cmd.Connection.Close()
            Return If(IsDBNull(v), Nothing, v)
        End Using
    End Function

    Public Sub Exec(sql As String, ParamArray args() As Object)
        Open()
        Using cmd As New MySqlCommand(sql, myCon.Clone())
            cmd.Connection.Open()
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
    End Sub

    Public Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function
End Module
