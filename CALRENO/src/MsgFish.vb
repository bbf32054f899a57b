''' <summary>
''' Layout only. Shown before a credit is used (LLN4U.ShowTheFish): OK goes on, Cancel stops.
''' </summary>
Public Class MsgFish

End Class
