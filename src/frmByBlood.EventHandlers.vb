Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports DevComponents.DotNetBar

Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Resets every field of the passed key in place, setting the two numeric fields to 0 and each
    ''' string field to an empty string. Because the key is passed ByRef, the reset applies to the
    ''' caller's variable itself.
    ''' </summary>
    Private Sub GKeyClear(ByRef tGKey As GdKey)

        tGKey.gdAuto = 0
        tGKey.jrAuto = 0
        tGKey.Saup = ""
        tGKey.Weibgu = ""
        tGKey.Chart = ""
        tGKey.Yuhyung = ""
        tGKey.Jinchal = ""
        tGKey.Ymd = ""
        tGKey.Gubun = ""
        tGKey.SebuGubun = ""
        tGKey.Suname = ""
        tGKey.Byungsil = ""
        tGKey.Sex = ""
        tGKey.Nai = ""
        tGKey.Chamgo = ""
        tGKey.birthDay = ""

    End Sub

    Private Sub frmByBlood_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim CurrentYMD As String = ""

        ' Today's date is built as yyyyMMdd digits. myVal turns it into a number, and the
        ' 0000-00-00 mask puts dashes after the fourth and sixth digits so CDate can parse it.
        CurrentYMD = Format(Now, "yyyyMMdd")

        ReceiptDatePicker.Value = CDate(Format(myVal(CurrentYMD), "0000-00-00"))
        SaveDatePicker.Value = CDate(Format(myVal(CurrentYMD), "0000-00-00"))

        ' The three grids are filled before OpenFlag is cleared. While OpenFlag is True,
        ' dt_jYmd_ValueChanged skips ListRead, and ListRead then runs once explicitly below.
        BloodDaegi_ListD()
        BloodEnd_ListD()
        Blood_ListD()

        OpenFlag = False

        ListRead()

    End Sub

    Private Sub btn_mExit_Click(sender As Object, e As EventArgs) Handles btn_mExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Printing needs at least one row ticked in the YN column of sgc_BloodList and print
    ''' permission ("1" in aPrint). The key itself comes from the active row of the grid on the
    ''' selected tab.
    ''' </summary>
    Private Sub btn_mBarCode_Click(sender As Object, e As EventArgs) Handles btn_mBarCode.Click

        Dim n As Integer
        Dim iRow As SuperGrid.GridRow
        Dim iPanel As SuperGrid.GridPanel

        Dim tgdKey As GdKey

        iPanel = New SuperGrid.GridPanel
        iRow = New SuperGrid.GridRow
        tgdKey = New GdKey

        With sgc_BloodList.PrimaryGrid
            n = 0
            For Ra As Integer = 0 To .Rows.Count - 1
                ' Counts ticked rows by comparing each row's YN cell value with True. A count of
                ' zero stops the handler before the permission check.
                If CType(.Rows(Ra), SuperGrid.GridRow).Cells("YN").Value = True Then n = n + 1
            Next Ra
        End With

        If n = 0 Then
            Msg("출력할 대기자를 선택하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Trim(CurrentUser.aPrint) <> "1" Then
            Msg(CurrentUser.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Tab index 0 reads the active row of sgc_BloodDaegi, and any other tab reads
        ' sgc_BloodEnd. Cancel uses the same choice.
        If tab_Main.SelectedTabIndex = 0 Then
            iRow = sgc_BloodDaegi.PrimaryGrid.ActiveRow
            SelectedGdKey(iRow, tgdKey)
        Else
            iRow = sgc_BloodEnd.PrimaryGrid.ActiveRow
            SelectedGdKey(iRow, tgdKey)
        End If

        BarCodeCheck(tgdKey)

    End Sub

    Private Sub btn_mCancel_Click(sender As Object, e As EventArgs) Handles btn_mCancel.Click
        Dim iPanel As SuperGrid.GridPanel
        Dim iRow As SuperGrid.GridRow
        Dim tgdKey As GdKey

        iPanel = New SuperGrid.GridPanel
        iRow = New SuperGrid.GridRow
        tgdKey = New GdKey

        If tab_Main.SelectedTabIndex = 0 Then
            iRow = sgc_BloodDaegi.PrimaryGrid.ActiveRow
            SelectedGdKey(iRow, tgdKey)
        Else
            iRow = sgc_BloodEnd.PrimaryGrid.ActiveRow
            SelectedGdKey(iRow, tgdKey)
        End If

        ' The list is re-read after the cancel so both grids reflect the changed waiting state.
        BlWaitCancel(tgdKey)
        ListRead()

    End Sub

    Private Sub btn_mEqSend_Click(sender As Object, e As EventArgs) Handles btn_mEqSend.Click
        Dim iPanel As SuperGrid.GridPanel
        Dim jPanel As SuperGrid.GridPanel
        Dim tgdKey As GdKey
        Dim iRow As SuperGrid.GridRow
        Dim Blooder As String

        iPanel = sgc_BloodDaegi.PrimaryGrid
        jPanel = sgc_BloodList.PrimaryGrid
        tgdKey = New GdKey

        ' Receiving is refused unless the user has insert permission, tab 0 is selected, at least
        ' one YN row is ticked and a blooder name is entered. The checks run in that order, each
        ' showing a message and exiting.
        If Trim(CurrentUser.aInsert) <> "1" Then
            Msg(CurrentUser.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If tab_Main.SelectedTabIndex <> 0 Then
            Msg("채혈대기 상태에서만 검체접수 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim n As Integer
        With jPanel
            n = 0
            For Ra As Integer = 0 To .Rows.Count - 1
                If CType(.Rows(Ra), SuperGrid.GridRow).Cells("YN").Value = True Then n = n + 1
            Next Ra
        End With
        If n = 0 Then
            Msg("채혈할 대기자를 선택하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Unlike the other buttons, the key always comes from the active row of sgc_BloodDaegi,
        ' since only tab 0 gets this far.
        With iPanel
            iRow = .ActiveRow
            SelectedGdKey(iRow, tgdKey)
        End With

        Blooder = Trim(txt_Blooder.Text)
        If Trim(Blooder) = "" Then
            Msg("채혈담당을 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' BarCodeSave runs before BlWaitSave, and both get the same key. BlWaitSave also receives
        ' the trimmed blooder name.
        BarCodeSave(tgdKey)
        BlWaitSave(tgdKey, Blooder)

        ListRead()

        ' After saving, sgc_BloodList is rebuilt as 30 blank rows. Column 0 holds the row number 1
        ' to 30, columns 1 and 2 hold False, and every other column holds an empty string. Adding
        ' one cell per column index keeps each row's cell count equal to Columns.Count.
        With jPanel
            .Rows.Clear()
            For i As Integer = 0 To 29
                Dim sRow As New SuperGrid.GridRow
                For K As Integer = 0 To jPanel.Columns.Count - 1
                    Select Case K
                        Case 0 : sRow.Cells.Add(New SuperGrid.GridCell(i + 1))
                        Case 1, 2 : sRow.Cells.Add(New SuperGrid.GridCell(False))
                        Case Else : sRow.Cells.Add(New SuperGrid.GridCell(""))
                    End Select
                Next K
                .Rows.Add(sRow)
            Next i
        End With
        Msg("검체접수가 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")

    End Sub

    ''' <summary>
    ''' Clicking the tab strip, each timer tick and a receipt-date change all refresh the lists
    ''' through ListRead.
    ''' </summary>
    Private Sub tab_Main_TabStripMouseClick(sender As Object, e As MouseEventArgs) Handles tab_Main.TabStripMouseClick
        ListRead()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ListRead()
    End Sub

    ''' <summary>
    ''' A row click on the waiting grid passes True to InspDisp, while the completed grid's handler
    ''' passes False.
    ''' </summary>
    Private Sub sgc_BloodDaegi_RowClick(sender As Object, e As SuperGrid.GridRowClickEventArgs) Handles sgc_BloodDaegi.RowClick
        Dim iRow As SuperGrid.GridRow
        Dim tgdKey As GdKey

        iRow = e.GridRow
        tgdKey = New GdKey

        SelectedGdKey(iRow, tgdKey)
        InspDisp(tgdKey, "", True)

    End Sub

    Private Sub sgc_BloodEnd_RowClick(sender As Object, e As SuperGrid.GridRowClickEventArgs) Handles sgc_BloodEnd.RowClick
        Dim iRow As SuperGrid.GridRow
        Dim tgdKey As GdKey

        iRow = e.GridRow
        tgdKey = New GdKey

        SelectedGdKey(iRow, tgdKey)
        InspDisp(tgdKey, "", False)

    End Sub

    Private Sub dt_jYmd_ValueChanged(sender As Object, e As EventArgs) Handles ReceiptDatePicker.ValueChanged
        ' The date picker is set during Load, so the refresh is suppressed until OpenFlag is
        ' cleared.
        If OpenFlag = True Then Exit Sub
        ListRead()
    End Sub

End Class
