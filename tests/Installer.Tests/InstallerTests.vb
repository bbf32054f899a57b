' The installer's wizard, driven as a user drives it. The user's folders (CALRENO's data under
' ApplicationData, and the desktop) are pointed at a fresh folder for each test.
Public Class InstallerTests
    Implements IDisposable

    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly App As String = Path.Combine(Root, "app")

    Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"))
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Root, "desktop"))
        Directory.CreateDirectory(Root)
    End Sub

    ' The first window, past the welcome page, with the folder the user picked with the path button.
    Private Function Wizard(folder As String) As FrmInstall
        Dim f As New FrmInstall
        f.Show()
        f.BtnOk.PerformClick()
        GetType(FrmInstall).GetField("InstallationFolder", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, folder)
        f.BtnPath.Text = folder
        Return f
    End Function

    ' OK on the location page, then the timer runs until the wizard shows its button again.
    Private Function Install(f As FrmInstall) As FrmInstall
        f.BtnOk.PerformClick()
        Dim until = Now.AddSeconds(60)
        Do Until f.BtnOk.Visible OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return f
    End Function

    <Fact>
    Sub InstallUnpacksCalrenoAndKeepsTheUsersData()
        Dim settings = Path.Combine(Root, "config", "CALRENO", "config.cfg")
        Dim f = Install(Wizard(App))
        Assert.Equal("Installation complete!", f.LblHeading.Text)
        Assert.True(File.Exists(Path.Combine(App, "CALRENO.exe")))
        Assert.Contains("<settings>", File.ReadAllText(settings))
        f.Close()
        File.WriteAllText(settings, "mine")
        Install(Wizard(App)).Close()
        Assert.Equal("mine", File.ReadAllText(settings))
    End Sub

    ' The user picks a folder of their own with the path button, OK in the folder dialog: CALRENO goes into
    ' a subfolder of it. DoEvents takes first the quit that an earlier test's Exit may leave, which would end the dialog.
    <Fact>
    Sub PickedFolderKeepsItsOtherFiles()
        Dim picked = Directory.CreateDirectory(Path.Combine(Root, "documents")).FullName
        File.WriteAllText(Path.Combine(picked, "letter.txt"), "mine")
        Dim f = Wizard(picked), ok As New Timer With {.Interval = 500}
        AddHandler ok.Tick, Sub() Application.OpenForms.Cast(Of Form).Last().AcceptButton.PerformClick()
        ok.Start()
        Application.DoEvents()
        f.BtnPath.PerformClick()
        ok.Dispose()
        Install(f).Close()
        Assert.Equal("mine", File.ReadAllText(Path.Combine(picked, "letter.txt")))
        Assert.True(File.Exists(Path.Combine(picked, "CALRENO", "CALRENO.exe")))
    End Sub

    <Fact>
    Sub LastPageWritesTheDesktopShortcut()
        Dim f = Install(Wizard(App))
        Directory.CreateDirectory(Path.Combine(Root, "desktop"))
        f.ChkLaunch.Checked = False
        f.BtnOk.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.Equal(App & "\CALRENO.exe", f.GetLnkTargetPath(Path.Combine(Root, "desktop", "CALRENO.lnk")))
    End Sub

    <Fact>
    Sub StarterDataRefusesAnEntryOutsideItsFolder()
        Dim zip As New MemoryStream
        Using archive As New IO.Compression.ZipArchive(zip, IO.Compression.ZipArchiveMode.Create, True)
            archive.CreateEntry("../outside.txt")
        End Using
        Assert.Throws(Of IOException)(Sub() FrmInstall.ExtractMissingData(zip.ToArray(), Path.Combine(Root, "data")))
        Assert.False(File.Exists(Path.Combine(Root, "outside.txt")))
    End Sub

    <Fact>
    Sub UnwritableFolderShowsTheErrorPageWhoseExitEndsTheInstaller()
        File.WriteAllText(Path.Combine(Root, "file"), "")
        Dim f = Install(Wizard(Path.Combine(Root, "file", "app")))
        Assert.Equal("Error", f.LblHeading.Text)
        Assert.Equal("Exit", f.BtnOk.Text)
        f.BtnOk.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
