' Stand-in for the specimen-label (barcode) printer, a device: a print is shown as the label's text
' in a small window and kept in Printed, instead of going to the printer.
Public Class LabelPrinter
    Public Shared ReadOnly Printed As New List(Of String)

    Public Shared Sub Print(ByVal printerName As String, ByVal method As Integer, ByVal label As String)
        Printed.Add(label)
        Dim f As New Form With {.Text = "라벨 출력: " & printerName, .Width = 320, .Height = 160}
        f.Controls.Add(New Label With {.Text = label, .Dock = DockStyle.Fill})
        f.Show()
    End Sub
End Class
