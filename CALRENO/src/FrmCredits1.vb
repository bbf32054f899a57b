''' <summary>
''' Layout only. Shown before credits are bought: OK goes on to CreditRegistry's dialog.
''' </summary>
Public Class FrmCredits1

End Class
