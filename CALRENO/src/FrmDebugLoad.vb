''' <summary>
''' A form class with no members or event handlers of its own.
''' </summary>
Public Class FrmDebugLoad

End Class
