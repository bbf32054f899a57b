Imports System.Drawing.Printing

Public Class PrintSettings
    Private Sub PrintSettings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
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
            ' Preselecting keeps CbxPrinter.Text non-empty whenever a printer exists; with none,
            ' nothing is selected.
            Me.CbxPrinter.SelectedIndex = 0
        End If
    End Sub
End Class
