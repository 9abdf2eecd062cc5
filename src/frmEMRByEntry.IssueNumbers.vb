' Fills com_Gyobu and txt_Gigan for the current visit from a monthly kb table. The visit's saup,
' chart, jinchal and ymd pick the rows, and each combo item is written as number:chongto. When the
' visit has no rows, a single item is built from maxGyobu instead.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Spread
Imports System.Windows.Forms
Imports ComPublic

Partial Public Class frmEMRByEntry

    ''' <summary>
    ''' maxGyobu is read only when nothing matches. For example, maxGyobu 3 gives the lone item
    ''' "3:0", with ChongTo left at its initial "0".
    ''' </summary>
    Public Sub GyobuQuery(maxGyobu As Integer)

        Dim tRd As DataTable = Nothing
        Dim SQLs As String = ""
        Dim Gyobu$ = ""
        Dim ChongTo$ = "0"
        ' Mid keeps the first six characters of the yyyyMMdd visit date, its year and month, so
        ' each month's rows sit in their own kb table.
        Dim TbSource As String = "kb" + Mid(Patient.Ymd, 1, 6)

        SQLs = "SELECT kb_gyobu, kb_gigan, kb_chongto FROM " + TbSource
        SQLs = SQLs + " WHERE kb_saup = '" + SqlEscape(Patient.Saup) + "' "
        SQLs = SQLs + "   AND kb_chart = '" + SqlEscape(Patient.Chart) + "' "
        SQLs = SQLs + "   AND kb_jinchal = '" + SqlEscape(Patient.Jinchal) + "' "
        SQLs = SQLs + "   AND kb_ymd = '" + SqlEscape(Patient.Ymd) + "' "
        SQLs = SQLs + "   ORDER BY kb_gyobu ASC "

        tRd = My_SELECT(myCon, SQLs, DBNAME & Patient.Saup)

        With Me

            If tRd.Rows.Count = 0 Then
                .txt_Gigan.Text = myVal(WSREC.Gigan)
                Gyobu = CStr(maxGyobu)
                .com_Gyobu.Items.Clear()
                .com_Gyobu.Items.Add(Gyobu + ":" + ChongTo)
                .com_Gyobu.Text = Gyobu + ":" + ChongTo
            Else
                ' Only the first row's kb_gigan counts. A null or zero value falls back to
                ' WSREC.Gigan.
                If IsDBNull(tRd.Rows(0).Item("kb_gigan")) Then
                    .txt_Gigan.Text = myVal(WSREC.Gigan)
                Else
                    If tRd.Rows(0).Item("kb_gigan") = 0 Then
                        .txt_Gigan.Text = myVal(WSREC.Gigan)
                    Else
                        .txt_Gigan.Text = myVal(CStr(tRd.Rows(0).Item("kb_gigan")))
                    End If
                End If
                .com_Gyobu.Items.Clear()

                For Each dr As DataRow In tRd.Rows
                    If Not IsDBNull(dr("kb_gyobu")) Then
                        ' Rows with a null, zero or negative kb_gyobu are skipped. If every row is
                        ' skipped, the combo stays empty and nothing is selected.
                        If dr("kb_gyobu") > 0 Then

                            Gyobu = dr("kb_gyobu")
                            ChongTo = dr("kb_chongto")
                            .com_Gyobu.Items.Add(Gyobu + ":" + ChongTo)
                        End If
                    End If
                Next


                If .com_Gyobu.Items.Count > 0 Then
                    .com_Gyobu.SelectedIndex = 0
                End If
            End If

        End With

        tRd = Nothing

    End Sub
End Class
