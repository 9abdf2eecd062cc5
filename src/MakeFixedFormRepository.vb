' Looks up form codes and names in the makefixform table in either direction, only among rows with
' mff_sayonggubun = '1', and returns the first grouped row's value or an empty string when no row
' matches.
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Public Class MakeFixedFormRepository
    Public Shared Function GetNameByCode(code As String) As String


        ' A Nothing code is turned into an empty string before escaping, so the query then matches
        ' only rows whose code is empty.
        Dim sql As String = String.Format(" 
SELECT mff_name FROM makefixform 
WHERE  mff_code = '{0}' AND mff_sayonggubun = '1'
GROUP BY mff_code ", MySqlHelper.EscapeString(If(code, "")))
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            Return CStr(dt.Rows(0)("mff_name"))
        Else
            Return ""
        End If
    End Function

    Public Shared Function GetCodeByName(Name As String) As String


        Dim sql As String = String.Format(" 
SELECT mff_code FROM makefixform
WHERE mff_name = '{0}' AND mff_sayonggubun = '1'
GROUP BY mff_code ", MySqlHelper.EscapeString(If(Name, "")))
        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            Return CStr(dt.Rows(0)("mff_code"))
        Else
            Return ""
        End If
    End Function
End Class
