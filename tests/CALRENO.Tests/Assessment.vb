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

    ''' <summary>Fresh(), FrmMenu shown (its Load runs) or restarted, 3 credits bought. Section 2's
    ''' activities exist as code files, as installed content has them: 01 and 02 for every skill and level.</summary>
    Public Sub Start()
        Fresh()
        Dim code = IO.Path.Combine(CStr(LLN4U.Root), "content", "section2", "code")
        IO.Directory.CreateDirectory(code)
        For Each f In From s In {"LRG", "RDG", "WTG", "OCM", "NUM", "DIG"}, l In "ab1234", n In {"01", "02"} Select $"{s}{l}{n}.js"
            IO.File.WriteAllText(IO.Path.Combine(code, f), "")
        Next
        If Home.Visible Then FrmMenu.RestartFromAway() Else Answer(Sub() Home.Show())
        Pay("paid-user", 5)
        Send("C")
    End Sub

    Public Sub Begin()
        Start()
        Send("00|Kim|Guide|1/1/2025||Mining|F")
    End Sub

    ''' <summary>Begin(), then sections 1, 2 and 3 to the report page.</summary>
    Public Sub WalkToReport()
        Begin()
        Section1()
        Section2()
        Section3()
    End Sub

    ''' <summary>Speaking (recording consented), learning plan, writing tasks 1 (a line break in it, as the page sends one) and 2.</summary>
    Public Sub Section1()
        Send("01", "029", "032|[l1!]Learn to weld[l2!]Take a course[l3!]Good with tools", "07Instructions/Step one \n Step two", "08Email/Hi/Bye")
    End Sub

    Public Function Address() As String
        Return Home.MainScreen.Source.ToString()
    End Function

    Public Function Click(button As Button) As List(Of String)
        Return Answer(Sub() button.PerformClick(), User())
    End Function

    ''' <summary>Section 2 (begun with 061 unless under way) answered, passing levels a to 2 and failing
    ''' 3 and 4, with Next until the route ends at the menu.</summary>
    Public Sub Section2()
        If Not Address.Contains("section2/") Then Send("061")
        For k = 1 To 60
            Dim m = Text.RegularExpressions.Regex.Match(Address, "([A-Z]{3})([ab1-4])(\d\d)")
            If Not m.Success Then Exit For
            Dim l = "ab1234".IndexOf(m.Groups(2).Value), skill = m.Groups(1).Value
            Send($"1{m.Groups(3).Value}{If(l < 4, 1, 0)}{"671234"(l)}{ {1, 3, 5, 7, 9, 12}("LRGRDGWTGOCMNUMDIG".IndexOf(skill) \ 3):00}|answer|Practise {skill}|data")
            Click(Home.BtnNext)
        Next
    End Sub

    ''' <summary>The guides (each passed at its number's level: learning, writing, then speaking, a
    ''' note on each summary page) with Next to the report page.</summary>
    Public Sub Section3()
        Send("3X", "3Y")
        For k = 1 To 20
            Dim m = Text.RegularExpressions.Regex.Match(Address, "js=(LRG|WTG|OCM)0(\d)")
            If Not m.Success Then Exit For
            Dim skill = m.Groups(1).Value, n = m.Groups(2).Value, i = "LWO".IndexOf(skill(0))
            If n = "0" Then Send($"N{i + 1}Note on {skill}") Else Send($"30{n}1{Math.Min(CInt(n), 4)}{ {1, 5, 7}(i):00}|Guide answer|Practise {skill}|data")
            Click(Home.BtnNext)
        Next
    End Sub
End Module
