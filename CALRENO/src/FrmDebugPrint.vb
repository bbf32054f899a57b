''' <summary>
''' Layout only. Callers set TxtPrint and BtnPrint's text; the button returns DialogResult.OK.
''' </summary>
Public Class FrmDebugPrint

End Class
