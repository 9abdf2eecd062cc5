Imports pelnodexModCommon.modCommon
Public Class frmActingTime
    ''' <summary>
    ''' Set only by the constructor; picks both the code list and the table that ktTbl names.
    ''' </summary>
    Private Hanbang As Boolean
    ''' <summary>
    ''' Routes every read and write to table kt, or to hkt when Hanbang is True.
    ''' </summary>
    Private ReadOnly Property ktTbl() As String
        Get
            Return If(Hanbang = False, "kt", "hkt")
        End Get
    End Property

    ''' <summary>
    ''' The first character of each code picks the panel holding its six time boxes: 3 for
    ''' MedicationPanel, 4 for InjectionPanel, Z for BstPanel.
    ''' </summary>
    Private GubunArr() As String
    Public Sub New(Hanbang As Boolean)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        If Hanbang = True Then
            GubunArr = {"31", "32", "33"}
        Else
            GubunArr = {"31", "32", "33", "41", "42", "43", "44", "45", "46", "Z1", "Z2", "Z3", "Z4", "Z5", "Z6"}
        End If
        Me.Hanbang = Hanbang
        '== 폼 크기 조절
        If Hanbang = True Then
            InjectionPanel.Visible = False
            Me.Height -= InjectionPanel.Height
            BstPanel.Visible = False
            Me.Height -= BstPanel.Height
        End If
    End Sub
    Private Sub frmActingTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListLoad()
    End Sub
    Private Sub LineSave(Gubun As String)
        ' Boxes are found by name, so Gubun "31" reads mtxt31_T1 through mtxt31_T6 from the
        ' matching panel.
        Dim T As String = "mtxt" + Gubun + "_T"

        Dim LineArr As New List(Of String)

        For i As Integer = 1 To 6
            Dim tmpTbox As MaskedTextBox = Nothing
            Select Case Strings.Left(Gubun, 1)
                Case "3" : tmpTbox = DirectCast(MedicationPanel.Controls(T + i.ToString), MaskedTextBox)
                Case "4" : tmpTbox = DirectCast(InjectionPanel.Controls(T + i.ToString), MaskedTextBox)
                Case "Z" : tmpTbox = DirectCast(BstPanel.Controls(T + i.ToString), MaskedTextBox)
            End Select

            ' A box that does not exist adds no slot, which shortens the saved string and shifts
            ' later slots.
            If Not tmpTbox Is Nothing Then
                Dim Myung As String = Trim(Replace(tmpTbox.Text, ":", ""))
                ' The text is stripped of colons and must be four digits forming a valid HH:MM,
                ' e.g. "08:30" becomes "0830", while "25:00" fails IsDate and is replaced.
                If IsNumeric(Myung) = False OrElse Len(Myung) <> 4 OrElse IsDate(Strings.Left(Myung, 2) & ":" & Mid(Myung, 3, 2)) = False Then
                    ' Invalid Z slots are stored as four spaces and other codes as "0000", and
                    ' both show as empty when reloaded.
                    If Strings.Left(Gubun, 1) = "Z" Then
                        Myung = "    "
                    Else
                        Myung = "0000"
                    End If

                End If

                LineArr.Add(Myung)
            End If

        Next

        ' REPLACE inserts or overwrites the single row for this code, e.g. Gubun "31" writes
        ' kt_code "2531" with up to six 4-character times joined.
        Dim SQL As String = " REPLACE " + ktTbl + " SET "
        SQL += " kt_code = '25" & Gubun & "', "
        SQL += " kt_myung = '" & Join(LineArr.ToArray, "") & "' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub
    Private Sub ListLoad()
        For Each arg In GubunArr
            ' The loop variable is copied so the lambda below captures this iteration's code.
            Dim Gubun As String = arg
            Dim LoadAction As New Action(Of String)(Sub(Myung)
                                                        For i As Integer = 1 To 6
                                                            Dim T As String = "mtxt" + Gubun + "_T"
                                                            Dim tmpTbox As MaskedTextBox = Nothing
                                                            Dim Time As String
                                                            Select Case Strings.Left(Gubun, 1)
                                                                Case "3" : tmpTbox = DirectCast(MedicationPanel.Controls(T + i.ToString), MaskedTextBox)
                                                                Case "4" : tmpTbox = DirectCast(InjectionPanel.Controls(T + i.ToString), MaskedTextBox)
                                                                Case "Z" : tmpTbox = DirectCast(BstPanel.Controls(T + i.ToString), MaskedTextBox)
                                                            End Select

                                                            If Not tmpTbox Is Nothing Then
                                                                ' Slot i takes the four characters starting at
                                                                ' i*4-3, so "0800130018002200" fills slots 1 to 4
                                                                ' and leaves slots 5 and 6 empty, since Mid past the
                                                                ' end returns "".
                                                                Time = Mid(Myung, (i * 4 - 3), 4)
                                                                If Time = "0000" Then Time = ""
                                                                tmpTbox.Text = Time
                                                            End If
                                                        Next

                                                    End Sub)

            Dim SQL As String = " SELECT kt_myung FROM " + ktTbl
            SQL += " WHERE kt_code = '25" & Gubun & "' "
            Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

            ' A missing row or blank kt_myung gives non-Z codes the default times 08:00, 13:00,
            ' 18:00 and 22:00, while Z codes stay empty.
            If dt.Rows.Count > 0 Then
                ' RTrim turns an all-space Z value saved by LineSave into "", so it takes the
                ' blank path.
                Dim Myung As String = RTrim(dt.Rows(0)("kt_myung") & "")
                If Myung = "" Then
                    If Strings.Left(Gubun, 1) = "Z" Then
                        Myung = ""
                    Else
                        Myung = "0800130018002200"

                    End If

                End If
                LoadAction.Invoke(Myung)
            Else
                If Strings.Left(Gubun, 1) = "Z" Then
                    LoadAction.Invoke("")
                Else
                    LoadAction.Invoke("0800130018002200")
                End If

            End If

            dt.Dispose()
            dt = Nothing
        Next

    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        For Each arg In GubunArr
            LineSave(arg)
        Next

        Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
        ' Reloading shows the normalized values, so entries rejected while saving now appear
        ' empty.
        ListLoad()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
