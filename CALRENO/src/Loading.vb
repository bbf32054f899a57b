''' <summary>
''' Layout only. OK loads the autosave (DialogResult.OK); Cancel returns DialogResult.Cancel.
''' </summary>
Public Class Loading

End Class
