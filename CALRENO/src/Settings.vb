' A settings form that mirrors the XML file config.cfg under FrmMenu.DataRoot onto checkboxes and
' writes it back. LoadSettings reads the file, creating it from the all-True template if it is
' missing, and sets each checkbox through a ">"-separated element path resolved by ApplySetting.
' MakeDefaultSettings does the reverse: it builds each path from a group box caption and a
' checkbox caption, then writes the value through CheckGroup and MarkSetting. The CheckedChanged
' handlers enable, or force, dependent boxes. SaveSettings and LocalSettings exchange the same 21
' flags as a positional Boolean array. State is shared through the default instances of FrmMenu,
' FrmFont, FrmBenchmarks and LLN4U.
Imports System.IO
Imports System.Xml

Public Class Settings
    Private Sub ChkLRG_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLRG.CheckedChanged
        ' The two sub-options can only be changed while the parent box is ticked, but their own
        ' ticks are kept.
        ChkLRG01.Enabled = ChkLRG.Checked
        ChkLRG02.Enabled = ChkLRG.Checked
    End Sub

    Private Sub ChkOCM_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOCM.CheckedChanged
        ' Unlike the recording boxes, unticking here only greys out Speaking and Listening and
        ' keeps their ticks.
        ChkSpeaking.Enabled = ChkOCM.Checked
        ChkListening.Enabled = ChkOCM.Checked
    End Sub

    Private Sub ChkRecord_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRecord.CheckedChanged
        If ChkRecord.Checked Then
            ChkRecTell.Enabled = True
            ChkRecAsk.Enabled = True
        Else
            ' When recording is off, both follow-up options are cleared as well as disabled, so
            ' any later read of them reports False.
            ChkRecTell.Enabled = False
            ChkRecAsk.Enabled = False

            ChkRecTell.Checked = False
            ChkRecAsk.Checked = False
        End If
    End Sub


    Private Sub ChkSave_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSave.CheckedChanged
        ' Switches the Save button on the menu form directly, so the menu reflects this box as
        ' soon as it changes.
        FrmMenu.BtnSave.Enabled = ChkSave.Checked
    End Sub

    Public Sub LoadSettings()
        ' Directories must exist before the template can be saved into DataRoot below.
        OfflineStorage.EnsureDirectories()
        Dim path = $"{FrmMenu.DataRoot}\config.cfg"
        ' On first run the file is written from BlankSettingDoc, so every flag loads as True and
        ' the fonts load as FrmFont currently holds them.
        If Not File.Exists(path) Then BlankSettingDoc.Save(path)
        Try
            Dim doc As XDocument = XDocument.Load(path)
            'load from xml
            ChkLRG.Checked = ApplySetting(doc, "Assessment>Skills>Learning")
            ChkLRG01.Checked = ApplySetting(doc, "Assessment>Skills>Learning_plan")
            ChkLRG02.Checked = ApplySetting(doc, "Assessment>Skills>Organising_tasks")
            ChkRDG.Checked = ApplySetting(doc, "Assessment>Skills>Reading")
            ChkWTG.Checked = ApplySetting(doc, "Assessment>Skills>Writing")
            ChkOCM.Checked = ApplySetting(doc, "Assessment>Skills>Oral_communication")
            ChkSpeaking.Checked = ApplySetting(doc, "Assessment>Skills>Speaking")
            ChkListening.Checked = ApplySetting(doc, "Assessment>Skills>Listening")
            ChkNUM.Checked = ApplySetting(doc, "Assessment>Skills>Numeracy")
            ChkDLG.Checked = ApplySetting(doc, "Assessment>Skills>Digital_literacy")

            ChkLvl4.Checked = ApplySetting(doc, "Assessment>Levels>Level_4")
            ChkLvl3.Checked = ApplySetting(doc, "Assessment>Levels>Level_3")
            ChkLvl2.Checked = ApplySetting(doc, "Assessment>Levels>Level_2")
            ChkLvl1.Checked = ApplySetting(doc, "Assessment>Levels>Level_1")
            ChkPre1b.Checked = ApplySetting(doc, "Assessment>Levels>Pre-1b")
            ChkPre1a.Checked = ApplySetting(doc, "Assessment>Levels>Pre-1a")

            ' ChkRecord must come before ChkRecAsk and ChkRecTell. Unticking it clears both, which
            ' would wipe their saved values if they were loaded first.
            ChkRecord.Checked = ApplySetting(doc, "Assessment>Recording>Record_speaking_section")
            ChkRecAsk.Checked = ApplySetting(doc, "Assessment>Recording>Ask_to_record")
            ChkRecTell.Checked = ApplySetting(doc, "Assessment>Recording>Tell_me_when_recording_has_finished")

            ChkSave.Checked = ApplySetting(doc, "Assessment>Navigation>Allow_users_to_save_progress")
            ChkBack.Checked = ApplySetting(doc, "Assessment>Navigation>Allow_users_to_go_back_to_previous_activities")

            ChkRepCand.Checked = ApplySetting(doc, "Reporting>Overview>Candidate_details")
            ChkRepSpike1.Checked = ApplySetting(doc, "Reporting>Overview>Spiky_profile")
            ChkRepBench.Checked = ApplySetting(doc, "Reporting>Overview>Benchmarks")
            ChkRepOverview.Checked = ApplySetting(doc, "Reporting>Overview>Overview")

            ChkBrkSkill.Checked = ApplySetting(doc, "Reporting>Skill_breakdowns>Breakdown_skills")
            ChkBrkSkillOverview.Checked = ApplySetting(doc, "Reporting>Skill_breakdowns>Overview")
            ChkBrkSkillSpiky.Checked = ApplySetting(doc, "Reporting>Skill_breakdowns>Spiky_profile")

            ChkBrkInd.Checked = ApplySetting(doc, "Reporting>Indicator_breakdowns>Breakdown_indicators")
            ChkBrkIndOverview.Checked = ApplySetting(doc, "Reporting>Indicator_breakdowns>Overview")
            ChkBrkIndComments.Checked = ApplySetting(doc, "Reporting>Indicator_breakdowns>Notes")
            ChkBrkIndRef.Checked = ApplySetting(doc, "Reporting>Indicator_breakdowns>References")

            ' The section handlers overwrite CheckSpkAct, ChkLrgPlan, ChkRepAssCand and
            ' ChkRepAssAss. Those boxes are loaded after this block, so the file's values win.
            ChkS1.Checked = ApplySetting(doc, "Reporting>Section_breakdowns>Section_1")
            ChkS2.Checked = ApplySetting(doc, "Reporting>Section_breakdowns>Section_2")
            ChkS3.Checked = ApplySetting(doc, "Reporting>Section_breakdowns>Section_3")

            ChkMap.Checked = ApplySetting(doc, "Reporting>Supplementary_material>Progress_maps")
            CheckSpkAct.Checked = ApplySetting(doc, "Reporting>Supplementary_material>Speaking_activities")
            ChkLrgPlan.Checked = ApplySetting(doc, "Reporting>Supplementary_material>Learning_plan")
            ChkWtgTask.Checked = ApplySetting(doc, "Reporting>Supplementary_material>Writing_tasks")
            ChkBrkSkillRec.Checked = ApplySetting(doc, "Reporting>Supplementary_material>Recommendations")

            ChkRepAssCand.Checked = ApplySetting(doc, "Reporting>Screenshots>Candidate_activities")
            ChkRepAssAss.Checked = ApplySetting(doc, "Reporting>Screenshots>Assessor_responses")

            ' The report's fonts, saved by FrmFont; a file without them keeps FrmFont's own.
            For Each fmt In doc.Descendants("Formatting")
                ' Index 0 is heading 1, index 1 heading 2 and index 2 standard text, the same
                ' order BlankSettingDoc uses when writing them.
                FrmFont.Fonts = {fmt.<Heading1_font>.Value, fmt.<Heading2_font>.Value, fmt.<Standard_font>.Value}
                FrmFont.Sizes = {fmt.<Heading1_size>.Value, fmt.<Heading2_size>.Value, fmt.<Standard_size>.Value}
            Next
        Catch ex As Exception
            ' Errors from loading or parsing the file are reported here. A single missing element
            ' is handled inside ApplySetting and does not reach this point.
            FrmDebug.FoundBug($"Error loading settings: {vbNewLine}{ex.Message}", "Go back to my last autosave", "")
        End Try
    End Sub

    ''' <summary>
    ''' Each step takes the first descendant with that name under the previous match, so duplicate
    ''' names are told apart by their parent. For "Reporting&gt;Overview&gt;Overview", the first
    ''' Overview under Reporting is the group element, because document order puts it before its
    ''' children. The next step then finds the child Overview inside it.
    ''' </summary>
    Public Function ApplySetting(doc As XDocument, path As String) As Boolean
        Dim RouteArray() As String = path.Split(">"c)
        Try
            Select Case RouteArray.Length
                Case 3
                    ' ElementAt(0) throws when no element has that name. That lands in the Catch,
                    ' and the setting then reads as True.
                    Return StrToBool(doc.Descendants(RouteArray(0)).ElementAt(0).Descendants(RouteArray(1)).ElementAt(0).Descendants(RouteArray(2)).ElementAt(0).Value)
                Case 2
                    Return StrToBool(doc.Descendants(RouteArray(0)).ElementAt(0).Descendants(RouteArray(1)).ElementAt(0).Value)
                Case 1
                    Return StrToBool(doc.Descendants(RouteArray(0)).ElementAt(0).Value)
            End Select
        Catch ex As Exception
            ' After the dialog closes, control falls through to the Return True below. A path with
            ' more than three parts also ends there.
            FrmDebugSettings.ShowDialog()
        End Try
        Return True
    End Function

    Public Function StrToBool(str As String) As Boolean
        ' The comparison ignores case, so "True" as written by Bool.ToString and "true" both give
        ' True. Any other text, including an empty element, gives False.
        Select Case str.ToLower()
            Case "true"
                Return True
            Case "false"
                Return False
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Positions must match the order in SaveSettings: skills, then levels from Pre-1a up to Level
    ''' 4, then recording, then navigation. An array longer than 21 overruns boxes and throws, and a
    ''' shorter one sets only the leading boxes.
    ''' </summary>
    Public Sub LocalSettings(data As Boolean())
        Dim boxes() As CheckBox = {ChkLRG, ChkLRG01, ChkLRG02, ChkRDG, ChkWTG, ChkOCM, ChkSpeaking, ChkListening, ChkNUM, ChkDLG, ChkPre1a, ChkPre1b, ChkLvl1, ChkLvl2, ChkLvl3, ChkLvl4, ChkRecord, ChkRecAsk, ChkRecTell, ChkSave, ChkBack}
        For i = 0 To data.Length - 1
            boxes(i).Checked = data(i)
        Next
    End Sub

    Public Sub MakeDefaultSettings()
        Dim path = $"{FrmMenu.DataRoot}\config.cfg"
        ' Start from the all-True template, so any element no checkbox maps to is saved as True
        ' (the fonts as in use).
        Dim doc = BlankSettingDoc()
        ' The category becomes the first path step for every group listed under it, so each group
        ' must sit under the right one to find its element.
        Dim cat As String = "Assessment"
        CheckGroup(doc, GrpSkills, cat)
        CheckGroup(doc, GrpLevels, cat)
        CheckGroup(doc, GrpNav, cat)
        CheckGroup(doc, GrpRec, cat)
        cat = "Reporting"
        CheckGroup(doc, GrpOverview, cat)
        CheckGroup(doc, GrpSkill, cat)
        CheckGroup(doc, GrpIndicator, cat)
        CheckGroup(doc, GrpSect, cat)
        CheckGroup(doc, GrpScreenshots, cat)
        CheckGroup(doc, GrpSuppl, cat)
        doc.Save(path)
        ' Stays disabled until the handlers added in MakeHandlers see another box change.
        BtnDefault.Enabled = False
    End Sub

    Public Function BlankSettingDoc() As XDocument
        ' The element names below are the contract with every path string in this class. Renaming
        ' one here requires the same change in LoadSettings and in the matching checkbox or group
        ' caption.
        Dim doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing))
        doc.Add(New XElement("settings",
                                New XElement("Assessment",
                                        New XElement("Skills",
                            New XElement("Learning", "True"),
                            New XElement("Learning_plan", "True"),
                            New XElement("Organising_tasks", "True"),
                            New XElement("Reading", "True"),
                            New XElement("Writing", "True"),
                            New XElement("Oral_communication", "True"),
                            New XElement("Speaking", "True"),
                            New XElement("Listening", "True"),
                            New XElement("Numeracy", "True"),
                            New XElement("Digital_literacy", "True")
                            ),
                            New XElement("Levels",
                                New XElement("Level_4", "True"),
                            New XElement("Level_3", "True"),
                            New XElement("Level_2", "True"),
                            New XElement("Level_1", "True"),
                            New XElement("Pre-1b", "True"),
                            New XElement("Pre-1a", "True")
                                ),
                            New XElement("Navigation",
                                New XElement("Allow_users_to_save_progress", "True"),
                                New XElement("Allow_users_to_go_back_to_previous_activities", "True")
                                ),
                                New XElement("Recording",
                                    New XElement("Record_speaking_section", "True"),
                                New XElement("Ask_to_record", "True"),
                                New XElement("Tell_me_when_recording_has_finished", "True")
                                    )
                            ),
                            New XElement("Reporting",
                                New XElement("Overview",
                                    New XElement("Candidate_details", "True"),
                                    New XElement("Spiky_profile", "True"),
                                    New XElement("Benchmarks", "True"),
                                    New XElement("Overview", "True")
                                    ),
                                New XElement("Skill_breakdowns",
                                    New XElement("Breakdown_skills", "True"),
                                    New XElement("Overview", "True"),
                                    New XElement("Spiky_profile", "True")
                                    ),
                                New XElement("Indicator_breakdowns",
                                    New XElement("Breakdown_indicators", "True"),
                                    New XElement("Overview", "True"),
                                    New XElement("Notes", "True"),
                                    New XElement("References", "True")
                                    ),
                                New XElement("Section_breakdowns",
                                    New XElement("Section_1", "True"),
                                    New XElement("Section_2", "True"),
                                    New XElement("Section_3", "True")
                                    ),
                                New XElement("Supplementary_material",
                                    New XElement("Progress_maps", "True"),
                                    New XElement("Speaking_activities", "True"),
                                    New XElement("Learning_plan", "True"),
                                    New XElement("Writing_tasks", "True"),
                                    New XElement("Recommendations", "True")
                                    ),
                                New XElement("Screenshots",
                                    New XElement("Candidate_activities", "True"),
                            New XElement("Assessor_responses", "True")
                                    ),
                                New XElement("Formatting",
                                    New XElement("Heading1_font", FrmFont.Fonts(0)),
                                    New XElement("Heading1_size", FrmFont.Sizes(0)),
                                    New XElement("Heading2_font", FrmFont.Fonts(1)),
                                    New XElement("Heading2_size", FrmFont.Sizes(1)),
                                    New XElement("Standard_font", FrmFont.Fonts(2)),
                                    New XElement("Standard_size", FrmFont.Sizes(2))
                                    )
                            )
             ))

        Return doc
    End Function

    ''' <summary>
    ''' The path comes from visible captions with spaces turned into underscores. For example, a
    ''' group captioned "Skill breakdowns" holding a box captioned "Spiky profile" gives
    ''' "Reporting&gt;Skill_breakdowns&gt;Spiky_profile". The For Each casts every child control to
    ''' CheckBox, so the group boxes passed in must hold only checkboxes.
    ''' </summary>
    Public Sub CheckGroup(doc As XDocument, grp As GroupBox, category As String)
        Dim groupName = grp.Text
        For Each ctl As CheckBox In grp.Controls
            Dim path As String = $"{category}>{groupName}>{ctl.Text}"
            MarkSetting(doc, path.Replace(" ", "_"), ctl.Checked.ToString())
        Next
    End Sub

    Public Sub MarkSetting(doc As XDocument, path As String, v As String)
        ' Removing line breaks lets a caption that wraps onto two lines still match its
        ' single-line element name.
        path = path.Replace(vbCrLf, "")
        Dim RouteArray() As String = path.Split(">"c)
        ' There is no Catch here. A caption with no matching element throws to the caller, and in
        ' MakeDefaultSettings that happens before the Save, so the file is left unchanged.
        Select Case RouteArray.Length
            Case 3
                doc.Descendants(RouteArray(0)).ElementAt(0).Descendants(RouteArray(1)).ElementAt(0).Descendants(RouteArray(2)).ElementAt(0).Value = v
            Case 2
                doc.Descendants(RouteArray(0)).ElementAt(0).Descendants(RouteArray(1)).ElementAt(0).Value = v
            Case 1
                doc.Descendants(RouteArray(0)).ElementAt(0).Value = v
        End Select
    End Sub

    ''' <summary>
    ''' Order must stay in step with the boxes array in LocalSettings, since the two only agree by
    ''' position.
    ''' </summary>
    Public Function SaveSettings() As Boolean()
        Return {ChkLRG.Checked, ChkLRG01.Checked, ChkLRG02.Checked, ChkRDG.Checked, ChkWTG.Checked, ChkOCM.Checked, ChkSpeaking.Checked, ChkListening.Checked, ChkNUM.Checked,
            ChkDLG.Checked, ChkPre1a.Checked, ChkPre1b.Checked, ChkLvl1.Checked, ChkLvl2.Checked, ChkLvl3.Checked, ChkLvl4.Checked, ChkRecord.Checked, ChkRecAsk.Checked,
            ChkRecTell.Checked, ChkSave.Checked, ChkBack.Checked}
    End Function

    Private Sub ChkBrkSkill_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBrkSkill.CheckedChanged
        Dim BrkSk As Boolean = ChkBrkSkill.Checked
        ChkBrkSkillOverview.Enabled = BrkSk
        ChkBrkSkillSpiky.Enabled = BrkSk
        ' The indicator boxes are disabled together with the skill ones, whatever state ChkBrkInd
        ' is in.
        ChkBrkInd.Enabled = BrkSk
        ChkBrkIndOverview.Enabled = BrkSk
        ChkBrkIndComments.Enabled = BrkSk
        ChkBrkIndRef.Enabled = BrkSk
    End Sub

    Private Sub ChkBrkInd_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBrkInd.CheckedChanged
        Dim BrkInd As Boolean = ChkBrkInd.Checked
        ChkBrkIndOverview.Enabled = BrkInd
        ChkBrkIndComments.Enabled = BrkInd
        ChkBrkIndRef.Enabled = BrkInd
    End Sub

    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtCand.Text = LLN4U.CandidateName
        TxtAss.Text = LLN4U.GuideName
        ' Setting SelectedItem raises SelectedIndexChanged. On the first load initiated is still
        ' False at this point, so that handler skips fetching a default benchmark.
        CbxInd.SelectedItem = LLN4U.Industry
        BtnCourse.Text = FrmBenchmarks.CourseName
        ' The flag makes sure the extra handlers are attached only once, even if Load runs again
        ' on this instance.
        If Not initiated Then MakeHandlers()
        initiated = True
    End Sub

    Private Sub MakeHandlers()
        Dim groups() As GroupBox = {GrpSkills, GrpLevels, GrpRec, GrpRec, GrpSkill, GrpIndicator, GrpSect, GrpScreenshots, GrpSuppl, GrpOverview}
        Dim i As Integer
        For i = 0 To groups.Length - 1
            Dim grp As GroupBox = groups(i)
            For Each chk As CheckBox In grp.Controls
                ' Any tick change inside these groups re-enables the default button, so a new set
                ' of choices can be saved.
                AddHandler chk.CheckedChanged, Sub() EnableDefaultBtn()
            Next
        Next
        AddHandler ChkSave.CheckedChanged, Sub() EnableDefaultBtn()
        AddHandler ChkBack.CheckedChanged, Sub() EnableDefaultBtn()
    End Sub

    Private Sub EnableDefaultBtn()
        BtnDefault.Enabled = True
    End Sub

    ''' <summary>
    ''' Set only at the end of Settings_Load. It gates both MakeHandlers and the industry handler
    ''' below.
    ''' </summary>
    Dim initiated As Boolean = False
    Private Sub BtnCourse_Click(sender As Object, e As EventArgs) Handles BtnCourse.Click
        Try
            ' The flag is set before the dialog opens, so FrmBenchmarks can read it while it is
            ' shown. The course label is only updated when the dialog returns OK.
            FrmBenchmarks.SetToSpecific = True
            If FrmBenchmarks.ShowDialog() = DialogResult.OK Then
                BtnCourse.Text = FrmBenchmarks.CourseName
            End If
        Catch ex As Exception
            FrmDebugSettings.ShowDialog()
        End Try
    End Sub

    Private Sub CbxInd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxInd.SelectedIndexChanged
        If initiated Then
            ' The selected industry picks a default benchmark, and the course label then shows
            ' whatever course that sets.
            FrmBenchmarks.GetDefaultBenchmark(CbxInd.Text)
            BtnCourse.Text = FrmBenchmarks.CourseName
        End If
    End Sub

    Private Sub BtnDefault_Click(sender As Object, e As EventArgs) Handles BtnDefault.Click
        MakeDefaultSettings()
    End Sub

    ''' <summary>
    ''' The cat argument must be a Recording element name such as "Ask_to_record". The file is
    ''' reloaded and saved right away, with no Try, so a missing file throws to the caller.
    ''' </summary>
    Public Sub SetMicSetting(cat As String, v As String)
        Dim path = $"{FrmMenu.DataRoot}\config.cfg"
        Dim doc As XDocument = XDocument.Load(path)
        MarkSetting(doc, $"Assessment>Recording>{cat}", v)
        doc.Save(path)
    End Sub

    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        ' Only these three text fields are copied to LLN4U. The checkbox states are not written to
        ' the file here.
        LLN4U.Industry = CbxInd.Text
        LLN4U.CandidateName = TxtCand.Text
        LLN4U.GuideName = TxtAss.Text
    End Sub

    Private Sub ChkS1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkS1.CheckedChanged
        Dim SectOn As Boolean = ChkS1.Checked
        ' Enabled and Checked both follow section 1. Turning it back on therefore re-ticks the
        ' speaking activities and the learning plan, even if they were unticked before.
        CheckSpkAct.Enabled = SectOn
        CheckSpkAct.Checked = SectOn
        ChkLrgPlan.Enabled = SectOn
        ChkLrgPlan.Checked = SectOn
    End Sub

    Private Sub ChkS2_CheckedChanged(sender As Object, e As EventArgs) Handles ChkS2.CheckedChanged
        Dim SectOn As Boolean = ChkS2.Checked
        ' The screenshot option always copies section 2's state, both ticked and enabled.
        ChkRepAssCand.Checked = SectOn
        ChkRepAssCand.Enabled = SectOn
    End Sub

    Private Sub ChkS3_CheckedChanged(sender As Object, e As EventArgs) Handles ChkS3.CheckedChanged
        Dim SectOn As Boolean = ChkS3.Checked
        ChkRepAssAss.Checked = SectOn
        ChkRepAssAss.Enabled = SectOn
    End Sub

End Class
