' Fills a combo box with the installed printer names when the form loads, selecting the first one,
' and on the print button sends Report.DocReport to the chosen printer, showing a warning if this
' fails.
Imports System.Drawing.Printing
Public Class FrmSelectPdf
    Private Sub FrmSelectPdf_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim installedPrinters As PrinterSettings.StringCollection =
        Printing.PrinterSettings.InstalledPrinters
        ' Clear the Combobox.
        Me.CbxPrinter.Items.Clear()
        ' Add each installed printer to the combobox.
        For Each printerName As String In installedPrinters
            Me.CbxPrinter.Items.Add(printerName)
        Next
        ' Select the first installed printer in the combobox.
        If Me.CbxPrinter.Items.Count > 0 Then
            ' With no installed printers the list stays empty and nothing is selected.
            Me.CbxPrinter.SelectedIndex = 0
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Me.Close()
        Try
            ' The printer is chosen by the combo box's text, not by its selected index.
            Report.DocReport.PrinterSettings.PrinterName = Me.CbxPrinter.Text
            Report.DocReport.Print()
        Catch ex As Exception
            ' Any exception from setting the printer name or from printing ends here.
            MsgBox("Not a valid PDF exporter", MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
