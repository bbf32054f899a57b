' Credits: the record in DataRoot and the registry, buying through the server stand-in, charging,
' expiry and the tampering lock. Each test has its own DataRoot and registry key.
Public Class CreditTests
    Implements IDisposable

    Shared ReadOnly Port As Integer = 20000 + Process.GetCurrentProcess().Id Mod 10000
    Shared Server As Net.HttpListener
    ReadOnly Key As String = "Software\CALRENO.Tests." & Guid.NewGuid().ToString("N")
    ReadOnly Home As FrmMenu = Global.CALRENO.My.MyProject.Forms.FrmMenu

    Public Sub New()
        If Server Is Nothing Then Server = VendorServer.Server.Start(Port)
        Global.CALRENO.My.MySettings.Default("CreditsAddress") = $"http://127.0.0.1:{Port}/credits.php"
        FrmMenu.DataRoot = IO.Path.Combine(IO.Path.GetTempPath(), Key.Replace("\", "."))
        CreditRegistry.RegistryKey = "HKEY_CURRENT_USER\" & Key
        IO.Directory.CreateDirectory(FrmMenu.DataRoot)
        Home.Credits = CreditRegistry.FindCurrentCredits()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        IO.Directory.Delete(FrmMenu.DataRoot, True)
    End Sub

    ''' <summary>Runs act while a timer answers the dialogs it opens as a user would: OK, the account
    ''' on CreditRegistry (Cancel when it is shown again after a refusal), the MsgLock button; other
    ''' windows (message boxes) are closed. Returns the names of the windows seen.</summary>
    Private Function Walk(act As Action, Optional user As String = "nobody") As List(Of String)
        Dim seen As New List(Of String), timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible)
                If f Is Nothing OrElse f Is Home Then Return
                timer.Stop()
                seen.Add(f.GetType().Name)
                f.BeginInvoke(
                    Sub()
                        timer.Start()
                        If TypeOf f Is CreditRegistry Then
                            With CType(f, CreditRegistry)
                                If seen.IndexOf(NameOf(CreditRegistry)) < seen.Count - 1 Then .BtnCancel.PerformClick() : Return
                                .TxtUsername.Text = user
                                .TxtPassword.Text = "secret"
                                .NumCredits.Value = 3
                                .BtnTransfer.PerformClick()
                            End With
                        ElseIf TypeOf f Is MsgLock Then
                            CType(f, MsgLock).BtnTransfer.PerformClick()
                        ElseIf f.AcceptButton IsNot Nothing Then
                            f.AcceptButton.PerformClick()
                        Else
                            f.Close()
                        End If
                    End Sub)
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function

    Private Sub Pay(user As String, credits As Integer)
        Using client As New Net.WebClient()
            client.UploadValues($"http://127.0.0.1:{Port}/test/pay", New Specialized.NameValueCollection From {
                {"username", user}, {"password", "secret"}, {"credits", credits.ToString()}})
        End Using
    End Sub

    <Fact>
    Public Sub NewInstallHasNoCredits()
        FrmMenu.RestartFromAway()
        Assert.Contains("credits=0&", Home.MainScreen.Source.ToString())
        Assert.False(CreditRegistry.UpdateCreditInformation(0, ""))
    End Sub

    <Fact>
    Public Sub UnpaidAccountIsRefused()
        Dim seen = Walk(Sub() Home.MainScreen.PostWebMessage("C"))
        Assert.Equal({"FrmCredits1", "CreditRegistry", "MessageBoxForm", "CreditRegistry"}, seen)
        Assert.Equal(0, CreditRegistry.FindCurrentCredits())
    End Sub

    <Fact>
    Public Sub PaidCreditsAreAddedAndAStartChargesOne()
        Pay("paid-user", 5)
        Walk(Sub() Home.MainScreen.PostWebMessage("C"), "paid-user")
        Assert.Contains("credits=3&", Home.MainScreen.Source.ToString())
        Walk(Sub() Home.MainScreen.PostWebMessage("00|Kim|Guide|1/1/2025||Construction|F"))
        Assert.Equal(2, CreditRegistry.FindCurrentCredits())
        FrmMenu.RestartFromAway()
        Assert.Contains("credits=2&", Home.MainScreen.Source.ToString())
    End Sub

    <Fact>
    Public Sub ExpiredRecordIsRefused()
        Assert.True(CreditRegistry.UpdateCreditInformation(5, Today.AddDays(-1).ToString("yyyy-MM-dd")))
        Assert.Equal(0, CreditRegistry.FindCurrentCredits())
        Assert.False(CreditRegistry.UpdateCreditInformation(4, ""))
    End Sub

    <Fact>
    Public Sub RegistryDisagreeingWithFileIsLocked()
        Assert.True(CreditRegistry.UpdateCreditInformation(5, Today.AddDays(1).ToString("yyyy-MM-dd")))
        Dim mirror As String = Microsoft.Win32.Registry.GetValue(CreditRegistry.RegistryKey, "record", Nothing)
        Microsoft.Win32.Registry.SetValue(CreditRegistry.RegistryKey, "record", mirror.Replace("<credits>5<", "<credits>50<"))
        Dim credits = -1
        Assert.Equal({"MsgLock"}, Walk(Sub() credits = CreditRegistry.FindCurrentCredits()))
        Assert.Equal(0, credits)
    End Sub
End Class
