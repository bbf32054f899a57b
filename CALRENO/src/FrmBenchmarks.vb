''' <summary>
''' Lets the user browse course benchmark files kept as XML in the courses folder under
''' FrmMenu.DataRoot, add, edit and delete them, mark one default per industry, and pick one course.
''' The tree's top-level nodes are industries whose indexes 0 to 5 match IndToByte, and their
''' children are courses labelled "code - name". A course file is found again by reading every file
''' in the folder and comparing that label, so labels are expected to be unique. Choosing a course
''' fills the shared BenchmarkStr, CourseName and BenchmarkSummary, which other code reads after the
''' form closes. GetDefaultBenchmark fills the same shared state without showing the form.
''' </summary>
Public Class FrmBenchmarks
    ''' <summary>
    ''' Query fragment for the chosen course; "&amp;bm=null" means no course is chosen, and
    ''' ResetBenchmarks and BtnNo restore it.
    ''' </summary>
    Public Shared BenchmarkStr As String = "&bm=null"
    Public Shared CourseName As String = ""
    Public Shared BenchmarkSummary(5) As Short ' Stores assessor adjustments to criteria [-2 - 4]. Order: lrg, rdg, wtg, ocm, num, dig
    ''' <summary>
    ''' Course code of the default course for each industry index 0 to 5, filled by AddCourse while
    ''' the tree loads; an empty entry means no default file was found for that industry.
    ''' </summary>
    Public Shared Defaults() As String = {"", "", "", "", "", ""}

    ''' <summary>
    ''' When set, the next Load expands the industry named in Settings.CbxInd; the flag is cleared
    ''' first, so it applies to one opening only.
    ''' </summary>
    Public Shared SetToSpecific = False
    Private Sub TrBenchmark_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrBenchmark.AfterSelect
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Clears the shared selection so a previous choice does not carry into a new one; Defaults is
    ''' rebuilt by the next LoadCourses.
    ''' </summary>
    Public Shared Sub ResetBenchmarks()
        BenchmarkStr = "&bm=null"
        CourseName = ""
        BenchmarkSummary = New Short(5) {}
        Defaults = {"", "", "", "", "", ""}
    End Sub

    ''' <summary>
    ''' Add works for an industry node or a course node, because a new course can be placed from
    ''' either; Delete, Edit, OK and Default need a course node, which sits at Level 1.
    ''' </summary>
    Public Sub EnableButtons()
        If TrBenchmark.SelectedNode.Index > -1 Then
            Dim status As Boolean = TrBenchmark.SelectedNode.Level = 1
            BtnAdd.Enabled = True
            BtnDelete.Enabled = status
            BtnEdit.Enabled = status
            BtnOk.Enabled = status
            BtnDefault.Enabled = status
        Else
            Dim status As Boolean = False
            BtnAdd.Enabled = status
            BtnDelete.Enabled = status
            BtnEdit.Enabled = status
            BtnOk.Enabled = status
            BtnDefault.Enabled = status
        End If
    End Sub

    ''' <summary>
    ''' Presets the editor to the industry of the current selection, then reloads the tree so a
    ''' saved course appears.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        EditBenchmark.Text = "New course"
        EditBenchmark.CbxInd.SelectedIndex = SelectIndustry()
        EditBenchmark.ShowDialog()
        LoadCourses()
    End Sub

    ''' <summary>
    ''' An industry node gives its own index and a course node gives its parent's. For example, a
    ''' course under the third industry gives 2.
    ''' </summary>
    Private Function SelectIndustry() As Byte
        Dim cn As TreeNode = TrBenchmark.SelectedNode
        If cn.Level = 0 Then Return CByte(cn.Index)
        Return CByte(cn.Parent.Index)
    End Function

    ''' <summary>
    ''' Any exception while loading opens the debug settings dialog and closes this form.
    ''' </summary>
    Private Sub FrmBenchmarks_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ResetBenchmarks()
            LoadCourses()

            If SetToSpecific Then
                SetToSpecific = False
                ExpandSpecific(Settings.CbxInd.Text)
            End If
        Catch ex As Exception
            FrmDebugSettings.ShowDialog()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only the course nodes are cleared and the industry nodes stay. Every file in the folder is
    ''' passed to AddCourse, which skips any file it cannot read.
    ''' </summary>
    Private Sub LoadCourses()
        ClearSubnodes()

        Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each file As String In files
            AddCourse(file)
        Next
    End Sub

    Private Sub ClearSubnodes()
        For Each cn As TreeNode In TrBenchmark.Nodes
            cn.Nodes.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Reads one course file and adds it under its industry node. A missing code, name or ind
    ''' element makes ElementAt throw, and the file is skipped without a message. A missing or
    ''' unparsable default element counts as false.
    ''' </summary>
    Private Sub AddCourse(file As String)
        Try
            Dim doc As XDocument = XDocument.Load(file)

            Dim CourseCode As String = doc.Descendants("code").ElementAt(0).Value
            Dim CourseName As String = doc.Descendants("name").ElementAt(0).Value
            Dim CourseStr As String = $"{CourseCode} - {CourseName}"
            Dim Industry As String = doc.Descendants("ind").ElementAt(0).Value

            Dim def As Boolean = False
            If doc.Descendants("default").Any Then
                If Not Boolean.TryParse(doc.Descendants("default").First.Value, def) Then def = False
            End If

            ' Industry text that is not recognised gives 6, which has no tree node, so the course
            ' is left out.
            Dim ind As Byte = IndToByte(Industry)
            If ind = 6 Then Exit Sub
            TrBenchmark.Nodes(ind).Nodes.Add(CourseStr)

            ' The node just added is the last in its collection, so Count - 1 finds it.
            Dim index As Integer = TrBenchmark.Nodes(ind).Nodes.Count - 1
            With TrBenchmark.Nodes(ind).Nodes(index)
                ' Default courses get image 6 and bold text, others image 7 and regular text. If
                ' several files in one industry claim default, all show bold but Defaults keeps
                ' the code of the last one loaded.
                If def Then
                    Defaults(ind) = CourseCode
                    .ImageIndex = 6
                    .SelectedImageIndex = 6
                    .NodeFont = New Font("Calibri", 12, FontStyle.Bold)
                Else
                    .ImageIndex = 7
                    .SelectedImageIndex = 7
                    .NodeFont = New Font("Calibri", 12, FontStyle.Regular)
                End If
            End With

        Catch ex As Exception
            'Minimal code here as corrupt files are checked for when app loads.
        End Try
    End Sub

    ''' <summary>
    ''' Gives image 6 when the code equals the stored default for that industry, else 7, matching
    ''' the icons AddCourse sets.
    ''' </summary>
    Private Function GetImageIndex(IndNode As Byte, codeA As String) As Byte
        If codeA = Defaults(IndNode) Then Return 6
        Return 7
    End Function

    ''' <summary>
    ''' Exact, case-sensitive match on the industry label; anything else gives 6, which AddCourse
    ''' treats as skip.
    ''' </summary>
    Private Function IndToByte(industry As String) As Byte
        Select Case industry
            Case "Tourism" : Return 0
            Case "Health" : Return 1
            Case "Land Management" : Return 2
            Case "Mining" : Return 3
            Case "Education" : Return 4
            Case "Community Services" : Return 5
            Case Else : Return 6
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as IndToByte, but an unknown label falls into the last industry, 5, so callers
    ''' always get an index that exists.
    ''' </summary>
    Public Shared Function IndToByte2(industry As String) As Byte
        Select Case industry
            Case "Tourism" : Return 0
            Case "Health" : Return 1
            Case "Land Management" : Return 2
            Case "Mining" : Return 3
            Case "Education" : Return 4
            Case "Community Services" : Return 5
            Case Else : Return 5
        End Select
    End Function

    ''' <summary>
    ''' Fills the editor from the file whose label matches the selected node and passes the file
    ''' path as PreviousCourse. It then shows the editor modally and reloads the tree afterwards.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        Dim cn As String = TrBenchmark.SelectedNode.Text
        Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each file As String In files
            If DocumentMatches(file, cn) Then
                Dim doc As XDocument = XDocument.Load(file)
                With EditBenchmark
                    .Text = cn
                    .TxtCode.Text = GetValue(doc, "code")
                    .TxtName.Text = GetValue(doc, "name")
                    .CbxInd.SelectedIndex = GetIndex(doc, "ind", False)
                    .CbxLrg.SelectedIndex = GetIndex(doc, "lrg", False)
                    .CbxRdg.SelectedIndex = GetIndex(doc, "rdg", False)
                    .CbxWtg.SelectedIndex = GetIndex(doc, "wtg", False)
                    .CbxOcm.SelectedIndex = GetIndex(doc, "ocm", False)
                    .CbxNum.SelectedIndex = GetIndex(doc, "num", False)
                    .CbxDig.SelectedIndex = GetIndex(doc, "dig", True)
                    ' Index 0 means default and 1 means not; only the exact text "true" counts, so
                    ' "True" shows as not default.
                    .CbxDefault.SelectedIndex = If(GetValue(doc, "default") = "true", 0, 1)
                    EditBenchmark.PreviousCourse = file
                    .ShowDialog()
                    LoadCourses()
                End With
                Return ' Only permitted to edit one course as they should be named uniquely.
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns stored text into a combo index with levels listed highest first: "Level 4" gives 0 and
    ''' "None" gives 6. For dig, only three levels exist, so "Level 3" gives 0 and "None" gives 3.
    ''' Industry names use the same branch and map to the IndToByte indexes. A missing element
    ''' throws.
    ''' </summary>
    Private Function GetIndex(doc As XDocument, val As String, dig As Boolean) As Byte
        Dim ret As String = doc.Descendants(val).ElementAt(0).Value
        If dig Then
            Select Case ret
                Case "Level 3" : Return 0
                Case "Level 2" : Return 1
                Case "Level 1" : Return 2
                Case "None" : Return 3
            End Select
        Else
            Select Case ret
                Case "Level 4" : Return 0
                Case "Level 3" : Return 1
                Case "Level 2" : Return 2
                Case "Level 1" : Return 3
                Case "Pre-1b" : Return 4
                Case "Pre-1a" : Return 5
                Case "None" : Return 6
                Case "Tourism" : Return 0
                Case "Health" : Return 1
                Case "Land Management" : Return 2
                Case "Mining" : Return 3
                Case "Education" : Return 4
                Case "Community Services" : Return 5
            End Select
        End If
        Return 0 ' default. Rogue values. Extremely unlikely that this will occur
    End Function

    ''' <summary>
    ''' A missing element gives an empty string instead of an exception.
    ''' </summary>
    Private Function GetValue(doc As XDocument, str As String) As String
        Try
            Return doc.Descendants(str).ElementAt(0).Value
        Catch
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Only .crs files are compared, and the label must match exactly the "code - name" form that
    ''' AddCourse builds.
    ''' </summary>
    Private Function DocumentMatches(path As String, clue As String) As Boolean
        If path.EndsWith(".crs") Then
            Dim doc As XDocument = XDocument.Load(path)
            Dim name As String = doc.Descendants("name").ElementAt(0).Value
            Dim code As String = doc.Descendants("code").ElementAt(0).Value
            If $"{code} - {name}" = clue Then Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Compares the file's name with the shared CourseName rather than with the clue argument.
    ''' </summary>
    Private Function DocumentMatchesName(path As String, clue As String) As Boolean
        If path.EndsWith(".crs") Then
            Dim doc As XDocument = XDocument.Load(path)
            Dim name As String = doc.Descendants("name").ElementAt(0).Value
            If name = CourseName Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' For each file matching the selected label, asks for confirmation, deletes the file, reloads
    ''' the tree and refreshes the buttons.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Dim cn As String = TrBenchmark.SelectedNode.Text
        Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each file As String In files
            If DocumentMatches(file, cn) Then
                If MsgBox("Are you sure you want to delete this course?", vbYesNo) = vbYes Then
                    IO.File.Delete(file)
                    LoadCourses()
                    EnableButtons()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Also runs on double-click in the tree. IsValidCourse requires a course node, so Parent is an
    ''' industry, and its text is passed to LLN4U.Industry.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click, TrBenchmark.DoubleClick
        If IsValidCourse() Then
            BenchmarkStr = SetBenchmarkStr()
            LLN4U.Industry = TrBenchmark.SelectedNode.Parent.Text
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' True only when the selection is a course node.
    ''' </summary>
    Private Function IsValidCourse() As Object
        If TrBenchmark.SelectedNode.Index > -1 Then
            If TrBenchmark.SelectedNode.Level = 1 Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Example: levels Level 2, Level 1, Pre-1a, Level 3, None, Level 1 with code ABC and name Foo.
    ''' The loop builds "&amp;bm=2|1|-2|3|0|1|", and "&amp;cn=ABC - Foo" is appended. Replace
    ''' removes the pipe before the ampersand, giving "&amp;bm=2|1|-2|3|0|1&amp;cn=ABC - Foo".
    ''' </summary>
    Private Function SetBenchmarkStr() As String
        Dim cn As String = TrBenchmark.SelectedNode.Text
        Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each file As String In files
            If DocumentMatches(file, cn) Then
                Dim str As String = "&bm="
                Dim doc As XDocument = XDocument.Load(file)
                CourseName = GetValue(doc, "name")
                ' Building the string also updates the shared CourseName and BenchmarkSummary.
                BenchmarkSummary = {TxtToLvl(doc, "lrg"), TxtToLvl(doc, "rdg"), TxtToLvl(doc, "wtg"), TxtToLvl(doc, "ocm"), TxtToLvl(doc, "num"), TxtToLvl(doc, "dig")}
                For Each item As Short In BenchmarkSummary
                    str += $"{item}|"
                Next
                str += $"&cn={GetValue(doc, "code")} - {CourseName}"
                str = str.Replace("|&", "&")
                Return str
            End If
        Next
        Return "" ' Unlikely that the 'continue' button would have been enabled.
    End Function

    ''' <summary>
    ''' Reloads BenchmarkSummary from the first file whose name equals the current CourseName, so
    ''' CourseName must be set first, as GetDefaultBenchmark does.
    ''' </summary>
    Public Shared Sub ImportBenchmarkSummary()
        Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each file As String In files
            If FrmBenchmarks.DocumentMatchesName(file, CourseName) Then
                Dim doc As XDocument = XDocument.Load(file)
                CourseName = FrmBenchmarks.GetValue(doc, "name")
                BenchmarkSummary = {FrmBenchmarks.TxtToLvl(doc, "lrg"), FrmBenchmarks.TxtToLvl(doc, "rdg"), FrmBenchmarks.TxtToLvl(doc, "wtg"), FrmBenchmarks.TxtToLvl(doc, "ocm"), FrmBenchmarks.TxtToLvl(doc, "num"), FrmBenchmarks.TxtToLvl(doc, "dig")}
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' "Level n" gives n, Pre-1b gives -1 and Pre-1a gives -2. None, unknown text or a missing
    ''' element gives 0.
    ''' </summary>
    Private Function TxtToLvl(doc As XDocument, ref As String) As Short
        Try
            Dim criterion As String = doc.Descendants(ref).ElementAt(0).Value
            Select Case criterion
                Case "Level 4" : Return 4
                Case "Level 3" : Return 3
                Case "Level 2" : Return 2
                Case "Level 1" : Return 1
                Case "Pre-1b" : Return -1
                Case "Pre-1a" : Return -2
                Case "None" : Return 0
                Case Else : Return 0
            End Select
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Takes the default .crs file of the industry, matched ignoring case. Any file that throws is
    ''' skipped and the search goes on. A missing or unparsable default element makes CBool throw,
    ''' so that file is skipped.
    ''' </summary>
    Public Shared Sub GetDefaultBenchmark(industry As String)
        ' The outer Try covers listing the folder; the inner Try lets one bad file be skipped
        ' without stopping the search.
        Try
            Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
            For Each file As String In files
                If Not file.EndsWith(".crs") Then Continue For
                Try
                    Dim doc As XDocument = XDocument.Load(file)
                    Dim fn As String = doc.Descendants("name").ElementAt(0).Value
                    Dim ind As String = doc.Descendants("ind").ElementAt(0).Value
                    Dim def As Boolean = CBool(doc.Descendants("default").ElementAt(0).Value)
                    ' Both sides of And are evaluated, and the industry is compared ignoring case.
                    ' BenchmarkStr is built before CourseName is set, and ImportBenchmarkSummary
                    ' relies on that name. Exit For makes the first default file in listing order
                    ' win.
                    If def And ind.ToLower = industry.ToLower Then
                        BenchmarkStr = SetBenchmarkStrFromFile(file)
                        CourseName = fn
                        ImportBenchmarkSummary()
                        Exit For
                    End If
                Catch ex As Exception
                    'Unnecessary to include message here.
                End Try
            Next
            ' Logged even when no default was found, in which case the value is still "&bm=null".
            LLN4U.LogDebug($"Benchmarks set to: {BenchmarkStr}")
        Catch ex As Exception
            'Unnecessary to include message here.
        End Try
    End Sub

    ''' <summary>
    ''' Collapses every industry, then expands and selects the one whose text matches ignoring case;
    ''' only top-level nodes are searched. Selecting it raises AfterSelect, which updates the
    ''' buttons.
    ''' </summary>
    Private Sub ExpandSpecific(nodename As String) '  Expands a specific node
        For Each node1 As TreeNode In TrBenchmark.Nodes
            node1.Collapse()
        Next
        Dim tn As TreeNode = FindNodeByText(TrBenchmark.Nodes, nodename)
        If tn IsNot Nothing Then
            tn.Expand()
            TrBenchmark.SelectedNode = tn
        End If
    End Sub

    Private Function FindNodeByText(nodes As TreeNodeCollection, searchText As String) As TreeNode
        For Each node As TreeNode In nodes
            If node.Text.ToLower = searchText.ToLower Then Return node
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Exact, case-sensitive comparison, unlike the check in GetDefaultBenchmark; a missing ind
    ''' element throws.
    ''' </summary>
    Public Shared Function IndustryMatches(file As String, industry As String) As Boolean
        Dim doc As XDocument = XDocument.Load(file)
        Dim ind As String = doc.Descendants("ind").ElementAt(0).Value
        Return ind = industry
    End Function

    ''' <summary>
    ''' The untyped parameter is passed straight to XDocument.Load; a missing name element throws.
    ''' </summary>
    Public Shared Function GetCourseName(file) As String
        Dim doc As XDocument = XDocument.Load(file)
        Return doc.Descendants("name").ElementAt(0).Value
    End Function

    ''' <summary>
    ''' Same format as SetBenchmarkStr, but written without a trailing pipe, so no Replace is
    ''' needed. TxtToLvlStrict and GetValueStrict throw on a missing element instead of falling back.
    ''' </summary>
    Public Shared Function SetBenchmarkStrFromFile(file) As String
        Dim str As String = "&bm="
        Dim doc As XDocument = XDocument.Load(file)
        str += $"{TxtToLvlStrict(doc, "lrg")}|"
        str += $"{TxtToLvlStrict(doc, "rdg")}|"
        str += $"{TxtToLvlStrict(doc, "wtg")}|"
        str += $"{TxtToLvlStrict(doc, "ocm")}|"
        str += $"{TxtToLvlStrict(doc, "num")}|"
        str += $"{TxtToLvlStrict(doc, "dig")}"
        str += $"&cn={GetValueStrict(doc, "code")} - {GetValueStrict(doc, "name")}"
        Return str
    End Function
    ''' <summary>
    ''' Throws on a missing element, which lets GetDefaultBenchmark skip that file.
    ''' </summary>
    Public Shared Function GetValueStrict(doc As XDocument, str As String) As String
        Return doc.Descendants(str).ElementAt(0).Value
    End Function

    ''' <summary>
    ''' Clears the selection but still returns OK, so callers tell "no benchmark" apart by
    ''' BenchmarkStr being "&amp;bm=null".
    ''' </summary>
    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles BtnNo.Click
        BenchmarkStr = "&bm=null"
        CourseName = ""
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes false to every course file in the selected industry and resets their look, then
    ''' writes true for the selected course. This leaves at most one default per industry on disk.
    ''' Defaults is only refreshed on the next LoadCourses.
    ''' </summary>
    Private Sub BtnDefault_Click(sender As Object, e As EventArgs) Handles BtnDefault.Click
        Dim ind As Byte = SelectIndustry()
        Dim ns As TreeNode = TrBenchmark.Nodes(ind)
        For Each cn As TreeNode In ns.Nodes
            SetDefaultStatus(cn.Text, "false")
            cn.ImageIndex = 7
            cn.SelectedImageIndex = 7
            cn.NodeFont = New Font("Calibri", 12, FontStyle.Regular)
        Next
        SetDefaultStatus(TrBenchmark.SelectedNode.Text, "true")
        TrBenchmark.SelectedNode.ImageIndex = 6
        TrBenchmark.SelectedNode.SelectedImageIndex = 6
        TrBenchmark.SelectedNode.NodeFont = New Font("Calibri", 12, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Sets the first default element to stat, or appends one to the root if none exists. It saves
    ''' the file and stops at the first file whose label matches.
    ''' </summary>
    Private Sub SetDefaultStatus(clue As String, stat As String)
        Dim files() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each file As String In files
            If DocumentMatches(file, clue) Then
                Dim doc As XDocument = XDocument.Load(file)
                GetIndex(doc, "ind", False)
                Dim xel As List(Of XElement) = doc.Descendants("default").ToList
                If xel.Any Then
                    xel.First.Value = stat
                Else
                    doc.Root.Add(New XElement("default", stat))
                End If
                doc.Save(file)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Code of the selected course, or an empty string when no file matches its label.
    ''' </summary>
    Private Function ExtractCode() As String
        Dim cn As String = TrBenchmark.SelectedNode.Text
        Dim file() As String = IO.Directory.GetFiles(String.Format("{0}\courses", FrmMenu.DataRoot))
        For Each item As String In file
            If DocumentMatches(item, cn) Then
                Dim doc As XDocument = XDocument.Load(item)
                Return GetValue(doc, "code")
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Same mapping as TxtToLvl, but a missing element throws instead of giving 0.
    ''' </summary>
    Public Shared Function TxtToLvlStrict(doc As XDocument, ref As String) As Short
        Dim criterion As String = doc.Descendants(ref).ElementAt(0).Value
        Select Case criterion
            Case "Level 4" : Return 4
            Case "Level 3" : Return 3
            Case "Level 2" : Return 2
            Case "Level 1" : Return 1
            Case "Pre-1b" : Return -1
            Case "Pre-1a" : Return -2
            Case "None" : Return 0
            Case Else : Return 0
        End Select
    End Function

End Class
