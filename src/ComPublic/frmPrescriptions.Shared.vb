' What the ComPublic library's child screens share: their base user control, through which the
' entry screen hands itself to them (Public_Main), and the order screens' own reads and writes.
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Namespace Global.ComPublic

    ''' <summary>A child screen the entry screens place in their panels (they set Public_Main to themselves).</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
        Public Public_Main As IPublicMain
    End Class

    ''' <summary>The order sheet's own reads and writes, with their values as parameters.</summary>
    Friend Module OrderDb
        Friend Function Rows(sql As String, ParamArray nameValues() As Object) As DataTable
            Dim dt As New DataTable
            Using cmd As New MySqlCommand(sql, myCon)
                For i = 0 To nameValues.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(nameValues(i), nameValues(i + 1))
                Next
                dt.Load(cmd.ExecuteReader())
            End Using
            Return dt
        End Function

        Friend Function Exec(sql As String, ParamArray nameValues() As Object) As Integer
            Using cmd As New MySqlCommand(sql, myCon)
                For i = 0 To nameValues.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(nameValues(i), nameValues(i + 1))
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Module

End Namespace
