' Shared by the tests that walk an assessment: a fresh DataRoot and credit record, the vendor server
' stand-in, FrmMenu shown as the program starts it, credits bought through the program's own C path.
Public Module Assessment
    Public ReadOnly Port As Integer = 20000 + Process.GetCurrentProcess().Id Mod 10000
    Public Key As String
    Dim Server As Net.HttpListener

    Public ReadOnly Property Home As FrmMenu
        Get
            Return Global.CALRENO.My.MyProject.Forms.FrmMenu
        End Get
    End Property

    ''' <summary>A fresh DataRoot and registry key (the last ones are removed), the server, the settings.</summary>
    Public Sub Fresh()
        If Server Is Nothing Then
            Server = VendorServer.Server.Start(Port)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Clear()
            For Each s In {"CreditsAddress|credits.php", "BugReportAddress|debug.php", "LatestVersionAddress|LatestVersion.hwl"}
                Global.CALRENO.My.MySettings.Default(s.Split("|")(0)) = $"http://127.0.0.1:{Port}/{s.Split("|")(1)}"
            Next
        End If
        Clear()
        Key = "Software\CALRENO.Tests." & Guid.NewGuid().ToString("N")
        FrmMenu.DataRoot = IO.Path.Combine(IO.Path.GetTempPath(), Key.Replace("\", "."))
        CreditRegistry.RegistryKey = "HKEY_CURRENT_USER\" & Key
        IO.Directory.CreateDirectory(FrmMenu.DataRoot)
        Home.Credits = CreditRegistry.FindCurrentCredits()
    End Sub

    Private Sub Clear()
        If Key Is Nothing Then Return
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        If IO.Directory.Exists(FrmMenu.DataRoot) Then IO.Directory.Delete(FrmMenu.DataRoot, True)
    End Sub

    ''' <summary>Sets the server account paid: the test's own call.</summary>
    Public Sub Pay(user As String, credits As Integer)
        Using client As New Net.WebClient()
            client.UploadValues($"http://127.0.0.1:{Port}/test/pay", New Specialized.NameValueCollection From {
                {"username", user}, {"password", "secret"}, {"credits", credits.ToString()}})
        End Using
    End Sub

    ''' <summary>Answers a window as the user: the account on CreditRegistry (Cancel when it is shown
    ''' again after a refusal), the MsgLock button, consent to recording.</summary>
    Public Function User(Optional name As String = "paid-user") As Func(Of Form, Boolean)
        Dim tries = 0
        Return Function(f)
                   If TypeOf f Is CreditRegistry Then
                       With CType(f, CreditRegistry)
                           tries += 1
                           If tries > 1 Then .BtnCancel.PerformClick() : Return True
                           .TxtUsername.Text = name
                           .TxtPassword.Text = "secret"
                           .NumCredits.Value = 3
                           .BtnTransfer.PerformClick()
                       End With
                   ElseIf TypeOf f Is MsgLock Then
                       CType(f, MsgLock).BtnTransfer.PerformClick()
                   ElseIf TypeOf f Is DlgRecStart Then
                       CType(f, DlgRecStart).BtnYes.PerformClick()
                   Else
                       Return False
                   End If
                   Return True
               End Function
    End Function

    ''' <summary>Posts each message as the page would, answering the windows it opens as the user.</summary>
    Public Function Send(ParamArray msgs As String()) As List(Of String)
        Return Answer(Sub() Array.ForEach(msgs, Sub(m) Home.MainScreen.PostWebMessage(m)), User())
    End Function

    ''' <summary>Fresh(), FrmMenu shown (its Load runs) or restarted, and 3 credits bought.</summary>
    Public Sub Start()
        Fresh()
        If Home.Visible Then FrmMenu.RestartFromAway() Else Answer(Sub() Home.Show())
        Pay("paid-user", 5)
        Send("C")
    End Sub

    Public Sub Begin()
        Start()
        Send("00|Kim|Guide|1/1/2025||Construction|F")
    End Sub
End Module
