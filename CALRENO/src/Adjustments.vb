''' <summary>
''' Lets a user review and edit thirteen indicator results, each made of a level score and a note,
''' kept in ResultScores and ResultNotes at indexes 1 to 13. On load, each score is turned into a
''' combo-box position and each note is copied into a text box. On OK the reverse happens: text
''' boxes go back to notes and combo positions are turned back into scores. Indicators 1 to 11 use
''' an eight-position scale that reaches level 4, while 12 and 13 use a seven-position scale that
''' stops at level 3, so each converter must be paired with the matching boxes. Buttons beside each
''' indicator either put a standard description for the shown level into its note or put back the
''' note last stored for it.
''' </summary>
Public Class Adjustments

    ''' <summary>
    ''' Runs when the form first loads, so every control shows the stored results before the user
    ''' can change anything.
    ''' </summary>
    Private Sub Adjust_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadResults()
    End Sub

    ''' <summary>
    ''' Copies stored state into the controls; SaveResults writes the same thirteen slots back in
    ''' the opposite direction.
    ''' </summary>
    Private Sub LoadResults()
        LoadCbx()
        LoadTxt()
    End Sub

    ''' <summary>
    ''' Copies note n into text box n for n from 1 to 13; no other slot of ResultNotes is read.
    ''' </summary>
    Private Sub LoadTxt()
        Txt01.Text = ResultNotes(1)
        Txt02.Text = ResultNotes(2)
        Txt03.Text = ResultNotes(3)
        Txt04.Text = ResultNotes(4)
        Txt05.Text = ResultNotes(5)
        Txt06.Text = ResultNotes(6)
        Txt07.Text = ResultNotes(7)
        Txt08.Text = ResultNotes(8)
        Txt09.Text = ResultNotes(9)
        Txt10.Text = ResultNotes(10)
        Txt11.Text = ResultNotes(11)
        Txt12.Text = ResultNotes(12)
        Txt13.Text = ResultNotes(13)
    End Sub

    ''' <summary>
    ''' Positions each combo box from its stored score. Boxes 1 to 11 use the eight-entry converter
    ''' and boxes 12 and 13 the seven-entry one, because the last two indicators have no level 4
    ''' position.
    ''' </summary>
    Private Sub LoadCbx()
        Cbx01.SelectedIndex = LvlToCbxInd(ResultScores(1))
        Cbx02.SelectedIndex = LvlToCbxInd(ResultScores(2))
        Cbx03.SelectedIndex = LvlToCbxInd(ResultScores(3))
        Cbx04.SelectedIndex = LvlToCbxInd(ResultScores(4))
        Cbx05.SelectedIndex = LvlToCbxInd(ResultScores(5))
        Cbx06.SelectedIndex = LvlToCbxInd(ResultScores(6))
        Cbx07.SelectedIndex = LvlToCbxInd(ResultScores(7))
        Cbx08.SelectedIndex = LvlToCbxInd(ResultScores(8))
        Cbx09.SelectedIndex = LvlToCbxInd(ResultScores(9))
        Cbx10.SelectedIndex = LvlToCbxInd(ResultScores(10))
        Cbx11.SelectedIndex = LvlToCbxInd(ResultScores(11))

        Cbx12.SelectedIndex = LvlToCbxIndDig(ResultScores(12))
        Cbx13.SelectedIndex = LvlToCbxIndDig(ResultScores(13))

    End Sub

    ''' <summary>
    ''' Converts a score to a position on the seven-entry scale of indicators 12 and 13: 3, 2, 1
    ''' give 0, 1, 2; -1, -2, -3 give 3, 4, 5; and 0 gives the last position, 6. For example, a
    ''' stored -2 selects position 4.
    ''' </summary>
    Private Function LvlToCbxIndDig(ByVal lvl As Short) As Byte
        Select Case lvl
            Case 3
                Return 0
            Case 2
                Return 1
            Case 1
                Return 2
            Case -1
                Return 3
            Case -2
                Return 4
            Case -3
                Return 5
            Case 0
                Return 6
            ' Any unlisted score, such as 4 or 9, is shown at position 6 like 0, and saving then
            ' writes 0, so such a score does not survive a load followed by a save.
            Case Else
                Return 6
        End Select
    End Function

    ''' <summary>
    ''' Converts a score to a position on the eight-entry scale of indicators 1 to 11: 4 down to 1
    ''' give 0 to 3, -1 down to -3 give 4 to 6, and 0 gives 7. Positions run through positive
    ''' levels, then negative ones, then 0, so position order is not numeric order; score 1 gives 3
    ''' while score -1 gives 4.
    ''' </summary>
    Private Function LvlToCbxInd(ByVal lvl As Short) As Byte
        Select Case lvl
            Case 4
                Return 0
            Case 3
                Return 1
            Case 2
                Return 2
            Case 1
                Return 3
            Case -1
                Return 4
            Case -2
                Return 5
            Case -3
                Return 6
            Case 0
                Return 7
            ' Unknown scores such as 5 or -4 land on position 7 like 0, and CbxIndToLvl turns 7
            ' into 0 on save, so the stored value is replaced.
            Case Else
                Return 7
        End Select
    End Function

    ''' <summary>
    ''' Overload taking a Byte and returning a Short; its table matches CbxIndToLvlDig entry for
    ''' entry, so input 4 gives -2. Visual Basic chooses between this version and the Short one by
    ''' the argument's type.
    ''' </summary>
    Private Function LvlToCbxIndDig(ByVal lvl As Byte) As Short
        Select Case lvl
            Case 0
                Return 3
            Case 1
                Return 2
            Case 2
                Return 1
            Case 3
                Return -1
            Case 4
                Return -2
            Case 5
                Return -3
            Case 6
                Return 0
            ' Inputs of 7 and above give 0.
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Turns a seven-entry position back into a score, undoing the Short LvlToCbxIndDig for every
    ''' listed level. Example: the user picks position 5, and -3 is stored.
    ''' </summary>
    Private Function CbxIndToLvlDig(ByVal i As Byte) As Short
        Select Case i
            Case 0
                Return 3
            Case 1
                Return 2
            Case 2
                Return 1
            Case 3
                Return -1
            Case 4
                Return -2
            Case 5
                Return -3
            Case 6
                Return 0
            ' Any position past 6 is stored as 0, the same as the last entry.
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Undoes LvlToCbxInd for indicators 1 to 11. The cases are listed from 7 down but cover the
    ''' same eight pairs, so for each of 4, 3, 2, 1, -1, -2, -3 and 0 a load followed by a save
    ''' keeps the score.
    ''' </summary>
    Private Function CbxIndToLvl(ByVal i As Byte) As Short
        Select Case i
            Case 7
                Return 0
            Case 6
                Return -3
            Case 5
                Return -2
            Case 4
                Return -1
            Case 3
                Return 1
            Case 2
                Return 2
            Case 1
                Return 3
            Case 0
                Return 4
            ' Positions above 7 give 0.
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Replaces note 1 with the standard wording for the level named in the combo box's displayed
    ''' text. Matching uses Text, not SelectedIndex, so the combo's item strings must equal these
    ''' case labels; if none matches, the text box keeps its current content.
    ''' </summary>
    Private Sub BtnDef01_Click(sender As Object, e As EventArgs) Handles BtnDef01.Click
        Select Case Cbx01.Text
            Case "Level 4"
                ' Only this Level 4 wording carries the extra sentence about reasonable
                ' adjustments; the Level 4 texts of the other indicators end at the reference.
                Txt01.Text = "Accepts new learning challenges, explicitly designing, reflecting on and redesigning approaches to learning as an integral part of the process (ACSF 4.01). Reasonable adjustments were applied to these comments."
            Case "Level 3"
                Txt01.Text = "Plans, implements and adjusts processes as required to achieve learning outcomes and begins to seek new challenges (ACSF 3.01)."
            Case "Level 2"
                Txt01.Text = "Demonstrates some awareness of learning strengths and areas of need, and begins to plan and manage the learning process (ACSF 2.01)."
            Case "Level 1"
                Txt01.Text = "Demonstrates some awareness of self as a learner (ACSF 1.01)."
            ' Pre-1b and Pre-1a give identical wording, so the note alone does not tell them
            ' apart; only the combo selection does.
            Case "Pre-1b"
                Txt01.Text = "Demonstrates extremely limited awareness of self as a learner."
            Case "Pre-1a"
                Txt01.Text = "Demonstrates extremely limited awareness of self as a learner."
            Case "None"
                Txt01.Text = "Not yet able to demonstrate extremely limited awareness of self as a learner"
            ' This sentence is the same for every indicator.
            Case "Not assessed"
                Txt01.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Same pattern for indicator 2. The inserted description overwrites whatever the user typed,
    ''' and BtnOrig02 brings back the stored note, not the typed one.
    ''' </summary>
    Private Sub BtnDef02_Click(sender As Object, e As EventArgs) Handles BtnDef02.Click
        Select Case Cbx02.Text
            Case "Level 4"
                Txt02.Text = "Adapts a range of familiar strategies to new contexts and experiments with new approaches (ACSF 4.02)."
            Case "Level 3"
                Txt02.Text = "Experiments with new learning strategies in familiar contexts and applies some strategies in less familiar contexts (ACSF 3.02)."
            Case "Level 2"
                Txt02.Text = "Applies a limited range of learning strategies in structured and familiar contexts (ACSF 2.02)."
            Case "Level 1"
                Txt02.Text = "Takes first steps towards developing explicit learning strategies (ACSF 1.02)."
            Case "Pre-1b"
                Txt02.Text = "Demonstrates an extremely limited number of learning strategies."
            Case "Pre-1a"
                Txt02.Text = "Demonstrates an extremely limited number of learning strategies."
            Case "None"
                Txt02.Text = "Not yet able to demonstrate an extremely limited number of learning strategies."
            Case "Not assessed"
                Txt02.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 3 follows the same eight labels; the overwrite happens only when the button is
    ''' pressed.
    ''' </summary>
    Private Sub BtnDef03_Click(sender As Object, e As EventArgs) Handles BtnDef03.Click
        Select Case Cbx03.Text
            Case "Level 4"
                Txt03.Text = "Interprets and critically analyses complex texts (ACSF 4.03)."
            Case "Level 3"
                Txt03.Text = "Evaluates and integrates information and ideas to construct meaning from a range of familiar, and some unfamiliar, texts and text types (ACSF 3.03)."
            Case "Level 2"
                Txt03.Text = "Identifies and interprets relevant information and ideas from texts on familiar topics (ACSF 2.03)."
            Case "Level 1"
                Txt03.Text = "Identifies personally relevant information and ideas from texts on highly familiar topics (ACSF 1.03)."
            Case "Pre-1b"
                Txt03.Text = "Makes limited meaning from extremely simple and familiar written and pictorial text."
            Case "Pre-1a"
                Txt03.Text = "Makes limited meaning from extremely simple and familiar written and pictorial text."
            Case "None"
                Txt03.Text = "Not yet able to make limited meaning from extremely simple and familiar written and pictorial text."
            Case "Not assessed"
                Txt03.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 4 wording; as with the others, an unmatched combo text writes nothing.
    ''' </summary>
    Private Sub BtnDef04_Click(sender As Object, e As EventArgs) Handles BtnDef04.Click
        Select Case Cbx04.Text
            Case "Level 4"
                Txt04.Text = "Applies appropriate strategies to construct meaning from complex texts (ACSF 4.04)."
            Case "Level 3"
                Txt04.Text = "Selects and applies a range of reading strategies as appropriate to purpose and text type (ACSF 3.04)."
            Case "Level 2"
                Txt04.Text = "Uses a number of reading strategies to identify and interpret relevant information within familiar text types (ACSF 2.04)."
            Case "Level 1"
                Txt04.Text = "Uses a limited range of strategies to locate specific information and construct meaning from explicit and highly familiar texts (ACSF 1.04)."
            Case "Pre-1b"
                Txt04.Text = "Uses a limited range of strategies to construct meaning from extremely simple written and pictorial texts."
            Case "Pre-1a"
                Txt04.Text = "Uses a limited range of strategies to construct meaning from extremely simple written and pictorial texts."
            Case "None"
                Txt04.Text = "Not yet able to use a limited range of strategies to construct meaning from extremely simple written and pictorial texts."
            Case "Not assessed"
                Txt04.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 5 takes its level only from Cbx05's text, so the result depends on what that box
    ''' displays when the button is pressed.
    ''' </summary>
    Private Sub BtnDef05_Click(sender As Object, e As EventArgs) Handles BtnDef05.Click
        Select Case Cbx05.Text
            Case "Level 4"
                Txt05.Text = "Communicates complex relationships between ideas and information, matching style of writing to purpose and audience (ACSF 4.05)."
            Case "Level 3"
                Txt05.Text = "Communicates relationships between ideas and information in a style appropriate to audience and purpose (ACSF 3.05)."
            Case "Level 2"
                Txt05.Text = "Conveys intended meaning on familiar topics for a limited range of purposes and audiences (ACSF 2.05)."
            Case "Level 1"
                Txt05.Text = "Conveys a simple idea, opinion, factual information or message in writing (ACSF 1.05)."
            Case "Pre-1b"
                Txt05.Text = "Produces extremely short, simple and familiar written text."
            Case "Pre-1a"
                Txt05.Text = "Produces extremely short, simple and familiar written text."
            Case "None"
                Txt05.Text = "Not yet able to produce extremely short, simple and familiar written text."
            Case "Not assessed"
                Txt05.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 6 wording; the text box stays editable, so the user can refine the inserted
    ''' description before pressing OK.
    ''' </summary>
    Private Sub BtnDef06_Click(sender As Object, e As EventArgs) Handles BtnDef06.Click
        Select Case Cbx06.Text
            Case "Level 4"
                Txt06.Text = "Displays knowledge of structure and layout employing broad vocabulary, grammatical structure and conventions appropriate to text (ACSF 4.06)."
            Case "Level 3"
                Txt06.Text = "Selects vocabulary, grammatical structures and conventions appropriate to the text (ACSF 3.06)."
            Case "Level 2"
                Txt06.Text = "Produces familiar text types using simple vocabulary, grammatical structures and conventions (ACSF 2.06)."
            Case "Level 1"
                Txt06.Text = "Displays limited vocabulary, grammatical accuracy and understanding of conventions of written text (ACSF 1.06)."
            Case "Pre-1b"
                Txt06.Text = "Demonstrates extremely limited vocabulary and understanding of the conventions of written text."
            Case "Pre-1a"
                Txt06.Text = "Demonstrates extremely limited vocabulary and understanding of the conventions of written text."
            Case "None"
                Txt06.Text = "Not yet able to demonstrate extremely limited vocabulary and understanding of the conventions of written text."
            Case "Not assessed"
                Txt06.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 7 wording for spoken communication, chosen by Cbx07's text.
    ''' </summary>
    Private Sub BtnDef07_Click(sender As Object, e As EventArgs) Handles BtnDef07.Click
        Select Case Cbx07.Text
            Case "Level 4"
                Txt07.Text = "Demonstrates flexibility in spoken texts by choosing appropriate structures and strategies in a range of contexts (ACSF 4.07)."
            Case "Level 3"
                Txt07.Text = "Selects and uses appropriate strategies to establish and maintain spoken communication in familiar and some unfamiliar contexts (ACSF 3.07)."
            Case "Level 2"
                Txt07.Text = "Uses everyday language to provide information or maintain a conversation in familiar spoken contexts (ACSF 2.07)."
            Case "Level 1"
                Txt07.Text = "Gives or elicits basic information in a short, simple spoken context (ACSF 1.07)."
            Case "Pre-1b"
                Txt07.Text = "Participates in extremely simple and familiar oral exchanges."
            Case "Pre-1a"
                Txt07.Text = "Participates in extremely simple and familiar oral exchanges."
            Case "None"
                Txt07.Text = "Not yet able to participate in extremely simple and familiar oral exchanges."
            Case "Not assessed"
                Txt07.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 8 wording, chosen the same way; the note is changed only in the text box until
    ''' SaveTxt runs.
    ''' </summary>
    Private Sub BtnDef08_Click(sender As Object, e As EventArgs) Handles BtnDef08.Click
        Select Case Cbx08.Text
            Case "Level 4"
                Txt08.Text = "Applies appropriate strategies to extract main ideas from oral texts across a range of contexts (ACSF 4.08)."
            Case "Level 3"
                Txt08.Text = "Derives meaning from a range of oral texts in familiar and some unfamiliar contexts (ACSF 3.08)."
            Case "Level 2"
                Txt08.Text = "Listens for relevant information in oral texts across familiar contexts (ACSF 2.08)."
            Case "Level 1"
                Txt08.Text = "Listens for basic information in short, simple oral texts (ACSF 1.08)."
            Case "Pre-1b"
                Txt08.Text = "Demonstrates limited understanding of extremely short and familiar oral text."
            Case "Pre-1a"
                Txt08.Text = "Demonstrates limited understanding of extremely short and familiar oral text."
            Case "None"
                Txt08.Text = "Not yet able to demonstrate limited understanding of extremely short and familiar oral text."
            Case "Not assessed"
                Txt08.Text = "Not assessed for this indicator."
        End Select

    End Sub

    ''' <summary>
    ''' Indicator 9 wording for mathematical information, chosen by Cbx09's text.
    ''' </summary>
    Private Sub BtnDef09_Click(sender As Object, e As EventArgs) Handles BtnDef09.Click
        Select Case Cbx09.Text
            Case "Level 4"
                Txt09.Text = "Extracts and evaluates the mathematical information embedded in a range of tasks and texts (ACSF 4.09)."
            Case "Level 3"
                Txt09.Text = "Selects and interprets mathematical information that may be partly embedded in a range of familiar, and some less familiar, tasks and texts (ACSF 3.09)."
            Case "Level 2"
                Txt09.Text = "Identifies and comprehends relevant mathematical information in familiar activities or texts (ACSF 2.09)."
            Case "Level 1"
                Txt09.Text = "Locates and recognises key mathematical information in simple activities or texts (ACSF 1.09)."
            Case "Pre-1b"
                Txt09.Text = "Demonstrates limited recognition of extremely simple, familiar and explicit key mathematical information."
            Case "Pre-1a"
                Txt09.Text = "Demonstrates limited recognition of extremely simple, familiar and explicit key mathematical information."
            Case "None"
                Txt09.Text = "Not yet able to demonstrate limited recognition of extremely simple, familiar and explicit key mathematical information."
            Case "Not assessed"
                Txt09.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 10 wording; like the others, it leaves the combo box and the stored score
    ''' untouched.
    ''' </summary>
    Private Sub BtnDef10_Click(sender As Object, e As EventArgs) Handles BtnDef10.Click
        Select Case Cbx10.Text
            Case "Level 4"
                Txt10.Text = "Selects from, and applies, an expanding range of mathematical and problem solving strategies in a range of contexts (ACSF 4.10)."
            Case "Level 3"
                Txt10.Text = "Selects from and uses a variety of developing mathematical and problem solving strategies in a range of familiar and some less familiar contexts (ACSF 3.10)."
            Case "Level 2"
                Txt10.Text = "Selects and uses appropriate familiar mathematical problem solving strategies to solve problems in familiar contexts (ACSF 2.10)."
            Case "Level 1"
                Txt10.Text = "Uses simple mathematical and personal problem solving strategies in highly familiar contexts (ACSF 1.10)."
            Case "Pre-1b"
                Txt10.Text = "Uses limited key mathematical knowledge and skills in extremely familiar contexts."
            Case "Pre-1a"
                Txt10.Text = "Uses limited key mathematical knowledge and skills in extremely familiar contexts."
            Case "None"
                Txt10.Text = "Not yet able to use limited key mathematical knowledge and skills in extremely familiar contexts."
            Case "Not assessed"
                Txt10.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 11 is the last one on the eight-entry scale, so it still has a Level 4 case.
    ''' </summary>
    Private Sub BtnDef11_Click(sender As Object, e As EventArgs) Handles BtnDef11.Click
        Select Case Cbx11.Text
            Case "Level 4"
                Txt11.Text = "Uses a range of informal and formal oral and written mathematical language and symbols to communicate mathematically (ACSF 4.11)."
            Case "Level 3"
                Txt11.Text = "Uses a combination of both informal and formal oral and written mathematical language and representation to communicate mathematically (ACSF 3.11)."
            Case "Level 2"
                Txt11.Text = "Uses informal and some formal oral and written mathematical language and representation to communicate mathematically (ACSF 2.11)."
            Case "Level 1"
                Txt11.Text = "Uses everyday informal oral language or highly familiar written representation to communicate simple mathematical information (ACSF 1.11)."
            Case "Pre-1b"
                Txt11.Text = "Uses extremely familiar, informal oral language or simple written representation to communicate mathematical information."
            Case "Pre-1a"
                Txt11.Text = "Uses extremely familiar, informal oral language or simple written representation to communicate mathematical information."
            Case "None"
                Txt11.Text = "Not yet able to use extremely familiar, informal oral language or simple written representation to communicate mathematical information."
            Case "Not assessed"
                Txt11.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Indicator 12 has no Level 4 case, in line with its seven-entry scale; a Level 4 text would
    ''' match nothing and leave the note as it was.
    ''' </summary>
    Private Sub BtnDef12_Click(sender As Object, e As EventArgs) Handles BtnDef12.Click
        Select Case Cbx12.Text
            Case "Level 3"
                Txt12.Text = "Active awareness of self as a digital user in a range of familiar and some unfamiliar contexts (DLSF 3.12)."
            Case "Level 2"
                Txt12.Text = "Demonstrates an understanding of self as a digital user in familiar contexts (DLSF 2.12)."
            Case "Level 1"
                Txt12.Text = "Demonstrates some awareness of self as a digital user (DLSF 1.12)."
            Case "Pre-1b"
                Txt12.Text = "Demonstrates extremely limited awareness of self as a digital user."
            Case "Pre-1a"
                Txt12.Text = "Demonstrates extremely limited awareness of self as a digital user."
            Case "None"
                Txt12.Text = "Not yet able to demonstrate extremely limited awareness of self as a digital user."
            Case "Not assessed"
                Txt12.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' As for indicator 12, the cases start at Level 3.
    ''' </summary>
    Private Sub BtnDef13_Click(sender As Object, e As EventArgs) Handles BtnDef13.Click
        Select Case Cbx13.Text
            Case "Level 3"
                Txt13.Text = "Applies and experiments with digital tools and software in a range of familiar and some unfamiliar contexts (DLSF 3.13)."
            Case "Level 2"
                Txt13.Text = "Applies a limited range of strategies to manage digital devices and applications in familiar contexts (DLSF 2.13)."
            Case "Level 1"
                Txt13.Text = "Recognises a restricted range of methods of accessing and organising digital information (DLSF 1.13)."
            Case "Pre-1b"
                Txt13.Text = "Demonstrates an extremely limited knowledge and use of digital devices."
            Case "Pre-1a"
                Txt13.Text = "Demonstrates an extremely limited knowledge and use of digital devices."
            Case "None"
                Txt13.Text = "Not yet able to demonstrate an extremely limited knowledge and use of digital devices."
            Case "Not assessed"
                Txt13.Text = "Not assessed for this indicator."
        End Select
    End Sub

    ''' <summary>
    ''' Commits the edits; until this runs, ResultNotes and ResultScores still hold what was loaded,
    ''' which the BtnOrig buttons rely on.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        SaveResults()
    End Sub

    ''' <summary>
    ''' Writes notes first, then scores, each to slots 1 to 13, undoing LoadResults.
    ''' </summary>
    Private Sub SaveResults()
        SaveTxt()
        SaveCbx()
    End Sub

    ''' <summary>
    ''' Copies each text box into its note slot exactly as shown, including any description inserted
    ''' by a BtnDef button and any blank text.
    ''' </summary>
    Private Sub SaveTxt()
        ResultNotes(1) = Txt01.Text
        ResultNotes(2) = Txt02.Text
        ResultNotes(3) = Txt03.Text
        ResultNotes(4) = Txt04.Text
        ResultNotes(5) = Txt05.Text
        ResultNotes(6) = Txt06.Text
        ResultNotes(7) = Txt07.Text
        ResultNotes(8) = Txt08.Text
        ResultNotes(9) = Txt09.Text
        ResultNotes(10) = Txt10.Text
        ResultNotes(11) = Txt11.Text
        ResultNotes(12) = Txt12.Text
        ResultNotes(13) = Txt13.Text
    End Sub

    ''' <summary>
    ''' Turns each selected position back into a score with the converter that matches its scale.
    ''' Mixing them up would shift levels: position 3 means 1 on the long scale but -1 on the short
    ''' one.
    ''' </summary>
    Private Sub SaveCbx()
        ResultScores(1) = CbxIndToLvl(Cbx01.SelectedIndex)
        ResultScores(2) = CbxIndToLvl(Cbx02.SelectedIndex)
        ResultScores(3) = CbxIndToLvl(Cbx03.SelectedIndex)
        ResultScores(4) = CbxIndToLvl(Cbx04.SelectedIndex)
        ResultScores(5) = CbxIndToLvl(Cbx05.SelectedIndex)
        ResultScores(6) = CbxIndToLvl(Cbx06.SelectedIndex)
        ResultScores(7) = CbxIndToLvl(Cbx07.SelectedIndex)
        ResultScores(8) = CbxIndToLvl(Cbx08.SelectedIndex)
        ResultScores(9) = CbxIndToLvl(Cbx09.SelectedIndex)
        ResultScores(10) = CbxIndToLvl(Cbx10.SelectedIndex)
        ResultScores(11) = CbxIndToLvl(Cbx11.SelectedIndex)
        ResultScores(12) = CbxIndToLvlDig(Cbx12.SelectedIndex)
        ResultScores(13) = CbxIndToLvlDig(Cbx13.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Drops edits to note 1 by reloading ResultNotes(1). That slot changes only in SaveTxt, so
    ''' after OK this brings back the saved text rather than the text seen at load.
    ''' </summary>
    Private Sub BtnOrig01_Click(sender As Object, e As EventArgs) Handles BtnOrig01.Click
        Txt01.Text = ResultNotes(1)
    End Sub

    ''' <summary>
    ''' Puts note 2 back from its stored slot; the level chosen in Cbx02 is left as it is.
    ''' </summary>
    Private Sub BtnOrig02_Click(sender As Object, e As EventArgs) Handles BtnOrig02.Click
        Txt02.Text = ResultNotes(2)
    End Sub

    ''' <summary>
    ''' Puts note 3 back; pressing BtnDef03 afterwards would overwrite it again.
    ''' </summary>
    Private Sub BtnOrig03_Click(sender As Object, e As EventArgs) Handles BtnOrig03.Click
        Txt03.Text = ResultNotes(3)
    End Sub

    ''' <summary>
    ''' Puts note 4 back from the stored results without touching any other indicator.
    ''' </summary>
    Private Sub BtnOrig04_Click(sender As Object, e As EventArgs) Handles BtnOrig04.Click
        Txt04.Text = ResultNotes(4)
    End Sub

    ''' <summary>
    ''' Puts note 5 back; the stored slot is only read here, never written.
    ''' </summary>
    Private Sub BtnOrig05_Click(sender As Object, e As EventArgs) Handles BtnOrig05.Click
        Txt05.Text = ResultNotes(5)
    End Sub

    ''' <summary>
    ''' Puts note 6 back from its stored slot.
    ''' </summary>
    Private Sub BtnOrig06_Click(sender As Object, e As EventArgs) Handles BtnOrig06.Click
        Txt06.Text = ResultNotes(6)
    End Sub

    ''' <summary>
    ''' Puts note 7 back from its stored slot.
    ''' </summary>
    Private Sub BtnOrig07_Click(sender As Object, e As EventArgs) Handles BtnOrig07.Click
        Txt07.Text = ResultNotes(7)
    End Sub

    ''' <summary>
    ''' Puts note 8 back from its stored slot.
    ''' </summary>
    Private Sub BtnOrig08_Click(sender As Object, e As EventArgs) Handles BtnOrig08.Click
        Txt08.Text = ResultNotes(8)
    End Sub

    ''' <summary>
    ''' Puts note 9 back from its stored slot.
    ''' </summary>
    Private Sub BtnOrig09_Click(sender As Object, e As EventArgs) Handles BtnOrig09.Click
        Txt09.Text = ResultNotes(9)
    End Sub

    ''' <summary>
    ''' Puts note 10 back from its stored slot.
    ''' </summary>
    Private Sub BtnOrig10_Click(sender As Object, e As EventArgs) Handles BtnOrig10.Click
        Txt10.Text = ResultNotes(10)
    End Sub

    ''' <summary>
    ''' Puts note 11 back from its stored slot.
    ''' </summary>
    Private Sub BtnOrig11_Click(sender As Object, e As EventArgs) Handles BtnOrig11.Click
        Txt11.Text = ResultNotes(11)
    End Sub

    ''' <summary>
    ''' Puts note 12 back; its combo box and seven-entry score stay as selected.
    ''' </summary>
    Private Sub BtnOrig12_Click(sender As Object, e As EventArgs) Handles BtnOrig12.Click
        Txt12.Text = ResultNotes(12)
    End Sub

    ''' <summary>
    ''' Puts note 13 back, the last slot that LoadTxt and SaveTxt use.
    ''' </summary>
    Private Sub BtnOrig13_Click(sender As Object, e As EventArgs) Handles BtnOrig13.Click
        Txt13.Text = ResultNotes(13)
    End Sub
End Class
