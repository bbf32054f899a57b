' The updater against the vendor server stand-in on 127.0.0.1: download and replace, no argument, failed download,
' a download that is not the program.
Public Class UpdaterTests
    Implements IDisposable
    ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    ReadOnly Port As Integer = FreePort()
    ReadOnly Server As Net.HttpListener = VendorServer.Server.Start(Port)
    ReadOnly Dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    ReadOnly Copy As String = IO.Path.Combine(Dir, "CALRENO.exe")
    ' The installed copy: the same program as the new build, but not the same file.
    ReadOnly OldBuild As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(Bin, "NewBuild.exe")).Concat(Text.Encoding.ASCII.GetBytes("old build")).ToArray()

    Sub New()
        IO.File.WriteAllBytes(Copy, OldBuild)
    End Sub

    Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    ' Runs the updater as a user does, from a folder of its own, its config pointed at the server (as the README's sed does).
    Function RunUpdater(args As String) As Process
        Dim upd = IO.Directory.CreateDirectory(IO.Path.Combine(Dir, "updater")).FullName
        IO.File.Copy(IO.Path.Combine(Bin, "CALRENOupdater.exe"), IO.Path.Combine(upd, "CALRENOupdater.exe"))
        IO.File.WriteAllText(IO.Path.Combine(upd, "CALRENOupdater.exe.config"), Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(IO.Path.Combine(Bin, "CALRENOupdater.exe.config")), "https://[^/<]*/", $"http://127.0.0.1:{Port}/"))
        Dim psi As New ProcessStartInfo("mono", $"""{upd}/CALRENOupdater.exe"" {args}") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    <Fact>
    Sub DownloadReplacesTheCopyAndStartsIt()
        VendorServer.Server.ExeFile = IO.Path.Combine(Bin, "NewBuild.exe")
        Assert.True(RunUpdater($"""{Copy}""").WaitForExit(60000))
        Assert.Equal(IO.File.ReadAllBytes(VendorServer.Server.ExeFile), IO.File.ReadAllBytes(Copy))
        Dim started = IO.Path.Combine(Dir, "started.txt"), until = Now.AddSeconds(30)
        Do Until (IO.File.Exists(started) AndAlso IO.File.ReadAllText(started) = "Updated") OrElse Now > until
            Threading.Thread.Sleep(200)
        Loop
        Assert.Equal("Updated", IO.File.ReadAllText(started))
    End Sub

    <Fact>
    Sub NoArgumentClosesAtOnce()
        Assert.True(RunUpdater("").WaitForExit(30000))
    End Sub

    ' In the test's own process, so the error on the form can be read; the field stands for the argument.
    Function UpdateInProcess() As String
        Dim updater = GetType(CALRENO_updater.Form1).Assembly
        CType(updater.GetType("CALRENO_updater.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.SettingsBase)("UpdateAddress") = $"http://127.0.0.1:{Port}/CALRENO/updates/CALRENO.exe"
        Using f As New CALRENO_updater.Form1
            GetType(CALRENO_updater.Form1).GetField("ParentEXE", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, Copy)
            f.Show()
            Dim status = f.Controls("TxtStatus"), until = Now.AddSeconds(30)
            Do Until status.Text.StartsWith("Error") OrElse Now > until
                Application.DoEvents()
            Loop
            Return status.Text
        End Using
    End Function

    <Fact>
    Sub FailedDownloadShowsTheErrorAndLeavesTheFile()
        VendorServer.Server.ExeFile = ""
        Assert.Equal("Error downloading file: Response status code does not indicate success: 404 (Not Found).", UpdateInProcess())
        Assert.Equal(OldBuild, IO.File.ReadAllBytes(Copy))
    End Sub

    ' A page served in place of the program is refused before the copy: the installed copy stays, nothing is started.
    <Fact>
    Sub DownloadThatIsNotTheProgramShowsTheErrorAndLeavesTheFile()
        VendorServer.Server.ExeFile = IO.Path.Combine(Dir, "page.html")
        IO.File.WriteAllText(VendorServer.Server.ExeFile, "<html>Service unavailable</html>")
        Assert.StartsWith("Error1: ", UpdateInProcess())
        Assert.Equal(OldBuild, IO.File.ReadAllBytes(Copy))
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Server.Close()
        IO.Directory.Delete(Dir, True)
    End Sub
End Class
