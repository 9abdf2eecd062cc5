' Shows the stored jc_chamgo text for one code as checkboxes and two text boxes. ChamgoLoad is the
' entry point: it fills txt_name, then calls ChamgoRead with the claim record held by Public_Main.
' If the result is not blank, it calls ChamgoDisplay, which splits the text on "/" and sets the
' controls.
Option Explicit On

Imports pelnodexModCommon

Public Class frmChamgoAdd
    ''' <summary>
    ''' Public_Main is late-bound. Before ChamgoLoad runs, the caller must replace it with an object
    ''' whose Claim member is a jrRecord.
    ''' </summary>
    Public Public_Main As Object = New Object
    Public Added As Boolean
    Private Sub frmChamgoAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Public Sub ChamgoLoad(spCode As String)
        Dim Chamgo As String = ""
        txt_name.Text = modCommon.YongbupNameSeek(modCommon.myCon, "07" & spCode, "", "", False)
        Chamgo = ChamgoRead(Public_Main.Claim, spCode)
        ' A blank or whitespace-only value leaves every control as it was.
        If Trim(Chamgo) <> "" Then
            ChamgoDisplay(Chamgo)
        End If
    End Sub
    Private Sub ChamgoDisplay(Chamgo As String)
        Dim Chams() As String
        Chams = Split(Chamgo, "/")
        ' The text needs at least one "/"; a single segment is ignored. Padding to index 8 lets
        ' short text such as "A/B" be read safely, because the added empty slots match no letter.
        If UBound(Chams) > 0 Then
            If UBound(Chams) < 8 Then ReDim Preserve Chams(8)
            ' Controls are only checked here, never cleared. For example, "A/B/C/D/E/F/x/G/y"
            ' checks all seven boxes and sets txt_F to "x" and txt_G to "y".
            If UCase(Chams(0)) = "A" Then
                chk_A.Checked = True
            End If
            If UCase(Chams(1)) = "B" Then
                chk_B.Checked = True
            End If
            If UCase(Chams(2)) = "C" Then
                chk_C.Checked = True
            End If
            If UCase(Chams(3)) = "D" Then
                chk_D.Checked = True
            End If
            If UCase(Chams(4)) = "E" Then
                chk_E.Checked = True
            End If
            If UCase(Chams(5)) = "F" Then
                chk_F.Checked = True
                txt_F.Text = Trim(Chams(6))
            End If
            If UCase(Chams(7)) = "G" Then
                chk_G.Checked = True
                txt_G.Text = Trim(Chams(8))
            End If
        End If
    End Sub
    ''' <summary>
    ''' With no As clause this returns Object. The table name is "jc" plus the first six characters
    ''' of JR.Ymd, so "ABCDEFGH" gives "jcABCDEF".
    ''' </summary>
    Private Function ChamgoRead(JR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, spCode As String)
        Dim mTable As New DataTable
        Dim fileDate As String = JR.Ymd
        Dim fileName As String = ""
        Dim mSQL As String
        fileName = "jc" & Mid(fileDate, 1, 6)
        mSQL = ""
        mSQL = mSQL & vbLf & "SELECT jc_chamgo"
        mSQL = mSQL & vbLf & "FROM " & fileName & " "
        mSQL = mSQL & vbLf & "WHERE jc_saup = '" & SqlText(JR.Saup) & "' "
        mSQL = mSQL & vbLf & "  AND jc_weibgu = '" & SqlText(JR.Weibgu) & "' "
        mSQL = mSQL & vbLf & "  AND jc_chart = '" & SqlText(JR.Chart) & "' "
        mSQL = mSQL & vbLf & "  AND jc_yuhyung = '" & SqlText(JR.Yuhyung) & "' "
        mSQL = mSQL & vbLf & "  AND jc_ymd = '" & SqlText(JR.Ymd) & "' "
        mSQL = mSQL & vbLf & "  AND jc_chgubun = '1' "
        mSQL = mSQL & vbLf & "  AND jc_spgubun = '2' "
        mSQL = mSQL & vbLf & "  AND jc_spcode = '" & SqlText(spCode) & "' "
        mSQL = mSQL & vbLf & "  AND jc_jydup = 0 "
        mTable = My_SELECT(myCon, mSQL, WSREC.JinryoDir & JR.Saup)
        ' If several rows match, only the first is used.
        If mTable.Rows.Count = 0 Then
            ChamgoRead = ""
        Else
            ' Concatenating with "" turns DBNull into an empty string before Trim.
            ChamgoRead = Trim(mTable.Rows(0).Item("jc_chamgo") & "")
        End If
        mTable = Nothing
    End Function
    Private Function SqlText(value As String) As String
        ' The `& ""` makes Nothing into "". The MySQL helper then escapes quotes and backslashes
        ' for the literals in ChamgoRead.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value & "")
    End Function
End Class
