' A stand-in for Windows Script Host (WScript.Shell over COM), which this machine lacks: a
' shortcut is a plain text file holding its target path and its window style.
Namespace IWshRuntimeLibrary
    <Runtime.InteropServices.ProgId("WScript.Shell")>
    Public Class WshShell
        Public Function CreateShortcut(path As String) As IWshShortcut
            Return New IWshShortcut(path)
        End Function
    End Class

    Public Class IWshShortcut
        Private ReadOnly FileName As String
        Public Property TargetPath As String = ""
        Public Property WindowStyle As Integer = 1

        Sub New(path As String)
            FileName = path
            If IO.File.Exists(path) Then
                Dim lines = IO.File.ReadAllLines(path)
                TargetPath = lines(0)
                WindowStyle = CInt(lines(1))
            End If
        End Sub

        Public Sub Save()
            IO.File.WriteAllLines(FileName, {TargetPath, CStr(WindowStyle)})
        End Sub
    End Class
End Namespace
