' Settings from the Settings button, kept in DataRoot\config.cfg and read back at start, and the
' update check at start against the vendor server stand-in.
Public Class SettingsTests
    ''' <summary>
    ''' These are the project's default form instances, so Settings and FrmFont here are the same
    ''' objects the program itself uses.
    ''' </summary>
    ReadOnly Forms As Global.CALRENO.My.MyProject.MyForms = Global.CALRENO.My.MyProject.Forms

    <Fact>
    Public Sub DefaultSettingsAreKeptAndReadBackAtStart()
        Begin()
        Dim s = Forms.Settings, done = False
        Dim seen = Answer(Sub() Home.BtnSettings.PerformClick(),
                          Function(f)
                              ' The done flag lets only the first Settings window be filled in;
                              ' any later window, including Settings again, is left unanswered.
                              If f IsNot s OrElse done Then Return False
                              done = True
                              s.TxtCand.Text = "Sam"
                              s.ChkLvl4.Checked = False
                              s.ChkSave.Checked = False
                              s.ChkRecord.Checked = False
                              s.ChkWtgTask.Checked = False
                              s.ChkS2.Checked = False
                              ' BtnDefault keeps the boxes as they stand here, and ChkLvl3 is
                              ' cleared only afterwards; since ChkLvl3 is expected True after the
                              ' restart, Apply alone does not change what the start reads back.
                              s.BtnDefault.PerformClick()
                              s.ChkLvl3.Checked = False
                              s.BtnApply.PerformClick()
                              Return True
                          End Function)
        Assert.Equal({"Settings"}, seen)
        Assert.Equal("Sam", LLN4U.CandidateName)
        Assert.False(Home.BtnSave.Enabled)
        ' ChkSave is checked by hand without applying, so the restart has to reload False from
        ' config.cfg for the check below to pass.
        s.ChkSave.Checked = True
        FrmMenu.RestartFromAway()
        Assert.Equal({False, True, False, False, False, False, False}, {s.ChkLvl4, s.ChkLvl3, s.ChkSave, s.ChkRecAsk, s.ChkWtgTask, s.ChkS2, s.ChkRepAssCand}.Select(Function(c) c.Checked))
        Assert.False(Home.BtnSave.Enabled)
    End Sub

    <Fact>
    Public Sub AMissingSettingShowsFrmDebugSettingsAndCountsAsOn()
        Fresh()
        ' The settings file has every entry except Level_4 and is saved where the start reads it.
        Dim doc = Forms.Settings.BlankSettingDoc()
        doc.Descendants("Level_4").Remove()
        doc.Save(IO.Path.Combine(FrmMenu.DataRoot, "config.cfg"))
        ' ChkLvl4 starts False, so the True afterwards can only come from the missing entry being
        ' counted as on.
        Forms.Settings.ChkLvl4.Checked = False
        Assert.Equal({"FrmDebugSettings"}, Answer(Sub() FrmMenu.RestartFromAway()))
        Assert.True(Forms.Settings.ChkLvl4.Checked)
    End Sub

    ''' <summary>A new start: FrmFont's built-in fonts, then the settings read as the start reads them.</summary>
    Private Function NewStart() As List(Of String)
        ' The built-in values are reset before each start, so fonts loaded by one start cannot
        ' pass for the next start's.
        FrmFont.Fonts = {"Arial", "Arial", "Arial"}
        FrmFont.Sizes = {18, 16, 12}
        Return Answer(Sub() FrmMenu.RestartFromAway())
    End Function

    <Fact>
    Public Sub FontsSavedAsDefaultAreReadBackAtStartAndAFileWithoutThemKeepsTheBuiltInOnes()
        Fresh()
        NewStart()
        Answer(Sub() Forms.FrmFont.ShowDialog(), Function(f)
                                                     With CType(f, FrmFont)
                                                         .CbxFont1.SelectedItem = "Verdana"
                                                         .NumSize3.Value = 10
                                                         .BtnSave.PerformClick()
                                                     End With
                                                     ' The callback counts the form as handled only when
                                                     ' BtnSave has left its DialogResult at OK.
                                                     Return f.DialogResult = DialogResult.OK
                                                 End Function)
        ' The start shows no window, and the first font and the third size come back as they were
        ' saved: Verdana and 10.
        Assert.Empty(NewStart())
        Assert.Equal({"Verdana", "Arial", "Arial"}, FrmFont.Fonts)
        Assert.Equal(New Byte() {18, 16, 10}, FrmFont.Sizes)
        Dim doc = Forms.Settings.BlankSettingDoc()
        ' With Formatting removed, the reset built-in fonts stay, so Arial returns where Verdana
        ' had been saved.
        doc.Descendants("Formatting").Remove()
        doc.Save(IO.Path.Combine(FrmMenu.DataRoot, "config.cfg"))
        Assert.Empty(NewStart())
        Assert.Equal({"Arial", "Arial", "Arial"}, FrmFont.Fonts)
    End Sub

    ''' <summary>Runs the update check the start runs, giving it time to fetch and answer.</summary>
    Private Function CheckForUpdates(latest As String, Optional reply As Func(Of Form, Boolean) = Nothing) As List(Of String)
        VendorServer.Server.Latest = latest
        Return Answer(Sub()
                          Home.CheckForUpdates()
                          ' Events are pumped for two seconds in 20 ms steps, so a window the
                          ' check opens appears while Answer is still watching.
                          Dim until = Now.AddSeconds(2)
                          While Now < until
                              Application.DoEvents()
                              Threading.Thread.Sleep(20)
                          End While
                      End Sub, reply)
    End Function

    <Fact>
    Public Sub StartShowsFrmUpdateOnlyForANewerVersion()
        Fresh()
        ' Of 3.0, 2.9 and 3.1, only 3.1 is treated as newer and brings FrmUpdate.
        Assert.Empty(CheckForUpdates("3.0"))
        Assert.Empty(CheckForUpdates("2.9"))
        Dim text = ""
        Assert.Equal({"FrmUpdate"}, CheckForUpdates("3.1", Function(f)
                                                              text = CType(f, FrmUpdate).TxtUpdate.Text
                                                              CType(f, FrmUpdate).BtnNo.PerformClick()
                                                              Return True
                                                          End Function))
        ' Latest is cleared before the asserts, so a failing assert cannot leave a newer version
        ' behind for other tests.
        VendorServer.Server.Latest = ""
        Assert.StartsWith("Version 3.1 available!", text)
    End Sub
End Class
