' Lets the user view, set or clear one chart's long-term care grade, stored as an sjc row with
' index '4'. On load, the chart is shown and the combo is preselected by matching each item's
' first character against the sjc_jc value read through SjcSeek. Save and delete both go through
' the sjcInsert upsert, then close the form. Chart must be set before the form loads.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon
Imports pelnodexModCommon.SjcData
Imports pelnodexModCommon.modCommon
Imports sjcItem = pelnodexModels.PojcSjc

Public Class frmLtCareGrade
    Friend Chart As String
    Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 추가 초기화 코드를 추가하세요.
    End Sub
    Private Sub EnvironmentSetting()

        With cmbLtGrade
            .Properties.Items.Clear()
            .Properties.Items.Add("해당없음")
            .Properties.Items.Add("1등급")
            .Properties.Items.Add("2등급")
            .Properties.Items.Add("3등급")
            .Properties.Items.Add("4등급")
            .Properties.Items.Add("5등급")
        End With
        lblChart.Text = Chart

        ' When nothing matches, each pass resets the index to 0, so "해당없음" stays selected; a match
        ' exits before that reset.
        For i = 0 To cmbLtGrade.Properties.Items.Count - 1
            ' SjcSeek runs once per item; a stored "3" matches "3등급".
            If Strings.Left(cmbLtGrade.Properties.Items(i), 1) = SjcSeek("4", Chart) Then
                cmbLtGrade.SelectedItem = cmbLtGrade.Properties.Items(i)
                Exit For
            End If
            cmbLtGrade.SelectedIndex = 0
        Next i
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim v As String = Strings.Left(cmbLtGrade.SelectedItem, 1)
        Dim v1 As String = lblChart.Text
        ' "해당없음" gives "해", which is not numeric, so choosing it saves nothing and only closes.
        If IsNumeric(v) Then
            sjcInsert(v1, v)
        End If

        Me.Close()
    End Sub
    Private Sub sjcInsert(ByVal Chart As String, ByVal Grade As String)
        ' The ON DUPLICATE KEY UPDATE clause comes from DuplicateStringSeek, not from this method.
        Dim sqlvalue As String = DuplicateStringSeek(myCon, WSREC.DBDir, "sjc")
        Dim INS_SQL As String = ""

        ' Chart and grade are escaped, and Nothing becomes empty; the rtf and etc columns are
        ' always written empty.
        INS_SQL &= (String.Format(vbCrLf & "INSERT INTO sjc " & vbCrLf & _
                    "( sjc_index, sjc_chart, sjc_jc, sjc_rtf, sjc_etc1, sjc_etc2, sjc_etc3 " & vbCrLf & _
                    ") VALUES ( " & vbCrLf & _
                    "'4', '{0}', '{1}', '', '', '', '' " & vbCrLf & _
                    ") ON DUPLICATE KEY UPDATE " & vbCrLf & _
                    "{2}", MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Chart, "")), MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Grade, "")), sqlvalue))
        My_EXECUTE(myCon, INS_SQL, WSREC.DBDir)
    End Sub
    Private Function SjcSeek(ByVal sjcIndex As String, ByVal sChart As String) As String
        Dim where As String = String.Format("AND sjc_index = '{0}' AND sjc_chart = '{1}'", MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sjcIndex, "")), MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sChart, "")))

        Dim rtnData = GetModel("sjc_jc", where, False)
        Return rtnData.jc
    End Function

    Private Sub frmLtCareGrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EnvironmentSetting()
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        Dim chart As String = lblChart.Text
        ' Deleting passes an empty grade to the same upsert instead of removing the row.
        sjcInsert(chart, "")
        Me.Close()
    End Sub
End Class
