' Edits one course and stores it as an XML .crs file in the courses folder under FrmMenu.DataRoot.
' The OK handler checks the input, builds the XML from the form controls and decides between a new
' file, a rename or an overwrite. It saves the file and, if the course is marked default, clears
' the default flag on the other courses in the same industry. PreviousCourse must hold the path of
' the file being edited before OK is pressed. Load clears it for new courses.
Imports System.IO

Public Class EditBenchmark
    Public Shared NewItem As Boolean = False
    ''' <summary>
    ''' Full path of the file being edited. Empty means the course is new. It is compared with the
    ''' path built from the current code and name to detect a rename.
    ''' </summary>
    Public Shared PreviousCourse = ""
    Private Sub EditBenchmark_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The window caption alone decides new-course mode. In that mode the controls are reset
        ' and PreviousCourse is cleared, so the save counts as new.
        If Text = "New course" Then
            SelectDefault()
            PreviousCourse = ""
        End If
    End Sub

    Sub SelectDefault()
        TxtCode.Text = ""
        TxtName.Text = ""
        ' These indexes need at least seven items in each list, and four in CbxDig, or setting
        ' SelectedIndex throws.
        CbxLrg.SelectedIndex = 6
        CbxRdg.SelectedIndex = 6
        CbxWtg.SelectedIndex = 6
        CbxOcm.SelectedIndex = 6
        CbxNum.SelectedIndex = 6
        CbxDig.SelectedIndex = 3
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Either field is enough, because MakeFileName falls back to the name when the code is
        ' empty.
        If TxtCode.Text = "" And TxtName.Text = "" Then
            MsgBox("Please enter a name and/or code for the course", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            Dim Name = CombineName(TxtCode.Text, TxtName.Text)
            Dim FileName = MakeFileName(TxtCode.Text, TxtName.Text)
            Dim sFolder = String.Format("{0}\courses", FrmMenu.DataRoot)
            Dim FilePath = String.Format("{0}\courses\{1}.crs", FrmMenu.DataRoot, FileName)

            Dim oXMLTable As XDocument = New XDocument(New XDeclaration("1.0", "utf-8", Nothing))

            oXMLTable.Add(New XElement("course", ""))

            ' This is the lowercase text "true" or "false", the same text RemoveNeighbourDefaults
            ' compares against.
            Dim isDefault = (CbxDefault.Text = "Yes").ToString.ToLower

            Dim Root = oXMLTable.Root

            Root.Add(New XElement("code", TxtCode.Text))
            Root.Add(New XElement("name", TxtName.Text))
            Root.Add(New XElement("ind", CbxInd.Text))
            Root.Add(New XElement("default", isDefault))
            Root.Add(New XElement("lrg", CbxLrg.Text))
            Root.Add(New XElement("rdg", CbxRdg.Text))
            Root.Add(New XElement("wtg", CbxWtg.Text))
            Root.Add(New XElement("ocm", CbxOcm.Text))
            Root.Add(New XElement("num", CbxNum.Text))
            Root.Add(New XElement("dig", CbxDig.Text))

            Dim Editing As Boolean = Text <> "New course" And PreviousCourse <> ""
            ' A changed code or name saves to another file: a rename.
            Dim Renamed As Boolean = Editing AndAlso String.Compare(Path.GetFullPath(PreviousCourse), Path.GetFullPath(FilePath), True) <> 0
            ' Only a new or renamed course asks before overwriting. Saving over the course's own
            ' file needs no prompt.
            If (Renamed Or Not Editing) And File.Exists(FilePath) Then
                'if an unrelated course already exists
                If MsgBox("That course already exists. Overwrite?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    File.Delete(FilePath)
                Else
                    Exit Sub
                End If
            End If
            oXMLTable.Save(FilePath)
            ' The old file is deleted only after the new save succeeds, so a failed save leaves
            ' the old file in place.
            If Renamed Then
                'If renaming, the previous file is deleted once the new one is saved, else an extra file stays
                IO.File.Delete(PreviousCourse)
            End If
            If isDefault Then
                ' The saved file's name is passed so it is skipped and keeps its own default flag.
                RemoveNeighbourDefaults(CbxInd.Text, FileName, $"{FrmMenu.DataRoot}\courses")
            End If


        Catch ex As Exception
            ' Errors from any step of the save are passed to FrmDebug.FoundBug with the exception
            ' message.
            FrmDebug.FoundBug(ex.Message, "Continue", "")
        End Try
    End Sub

    Sub RemoveNeighbourDefaults(industry, exclude, folderpath)
        'If the course is recorded as default, any other default courses within that industry must be made non-default
        For Each filePath In Directory.GetFiles(folderpath)
            ' Only .crs files are checked. The match with the excluded name ignores case.
            If filePath.EndsWith(".crs") And String.Compare(Path.GetFileName(filePath), $"{exclude}.crs", True) <> 0 Then
                Dim xdoc As XDocument = XDocument.Load(filePath)
                ' A file without a default or ind element throws at ElementAt(0), and that file is
                ' skipped.
                Try
                    'This means the course is default
                    If xdoc.Descendants("default").ElementAt(0).Value = "true" Then
                        Dim ind = xdoc.Descendants("ind").ElementAt(0).Value
                        'It is in the same industry
                        If industry = ind Then
                            'Turn it to no - not default
                            With xdoc
                                .Descendants("default").ElementAt(0).Value = "false"
                                .Save(filePath)
                            End With
                        End If

                    End If
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub


    ''' <summary>
    ''' Example: "AB1" and "Maths" give "AB1 - Maths". If either is empty, the other is returned
    ''' alone.
    ''' </summary>
    Private Function CombineName(txt1 As String, txt2 As String)
        If txt1 = "" Then
            Return txt2
        ElseIf txt2 = "" Then
            Return txt1
        Else
            Return $"{txt1} - {txt2}"
        End If
    End Function

    ''' <summary>
    ''' The code is used as the file name when present. Otherwise the first two space-separated
    ''' words of the name are used, so "Intro to Algebra" gives "Intro to". A one-word name is
    ''' returned whole.
    ''' </summary>
    Private Function MakeFileName(txt1 As String, txt2 As String)
        If txt1 <> "" Then
            Return txt1
        Else
            Dim splitName = txt2.Split(" ")
            If splitName.Length < 2 Then
                Return txt2
            End If
            Return $"{splitName(0)} {splitName(1)}"
        End If
    End Function
End Class
