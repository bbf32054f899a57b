''' <summary>
''' Layout only. Its OK button returns DialogResult.OK.
''' </summary>
Public Class FrmDebugSettings

End Class
