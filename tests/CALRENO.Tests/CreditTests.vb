' Credits: the record in DataRoot and the registry, buying through the server stand-in, charging,
' expiry and the tampering lock. Each test has its own DataRoot and registry key (Assessment.Fresh).
Public Class CreditTests

    Public Sub New()
        ' xUnit makes a new instance for each test, so each test gets its own DataRoot and
        ' registry key.
        Fresh()
    End Sub

    <Fact>
    Public Sub NewInstallHasNoCredits()
        FrmMenu.RestartFromAway()
        Assert.Contains("credits=0&", Home.MainScreen.Source.ToString())
        ' UpdateCreditInformation returns False when no record exists.
        Assert.False(CreditRegistry.UpdateCreditInformation(0, ""))
    End Sub

    <Fact>
    Public Sub UnpaidAccountIsRefused()
        ' The unpaid account is refused with a message box, and User presses Cancel when
        ' CreditRegistry opens again.
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("C"), User("nobody"))
        Assert.Equal({"FrmCredits1", "CreditRegistry", "MessageBoxForm", "CreditRegistry"}, seen)
        Assert.Equal(0, CreditRegistry.FindCurrentCredits())
    End Sub

    <Fact>
    Public Sub PaidCreditsAreAddedAndAStartChargesOne()
        Pay("paid-user", 5)
        ' Five are paid on the server but User asks for 3, so 3 are on the record.
        Send("C")
        Assert.Contains("credits=3&", Home.MainScreen.Source.ToString())
        ' Beginning charges one: 3 - 1 = 2, which a restart still shows.
        Send("00|Kim|Guide|1/1/2025||Construction|F")
        Assert.Equal(2, CreditRegistry.FindCurrentCredits())
        FrmMenu.RestartFromAway()
        Assert.Contains("credits=2&", Home.MainScreen.Source.ToString())
    End Sub

    <Fact>
    Public Sub FileSavedAfterTheFirstTransferCarriesTheRecordsCodeAndLoadsFree()
        Begin()
        Dim file = IO.Path.Combine(FrmMenu.DataRoot, "Kim.lln")
        Assert.True(Home.SaveAssessment(file))
        Using state = AssessmentState.Read(file)
            Assert.Equal(CreditRegistry.FindVersionCode(), state.VersionCode)
        End Using
        ' Loading the file six times opens no window and charges nothing; the 2 left after Begin
        ' stay.
        Assert.Empty(Answer(Sub() Enumerable.Range(1, 6).ToList().ForEach(Sub(i) Home.LoadFile(file))))
        Assert.Equal(2, CreditRegistry.FindCurrentCredits())
    End Sub

    <Fact>
    Public Sub ExpiredRecordIsRefused()
        ' An expiry of yesterday is accepted, but the record then counts 0 and refuses further
        ' updates.
        Assert.True(CreditRegistry.UpdateCreditInformation(5, Today.AddDays(-1).ToString("yyyy-MM-dd")))
        Assert.Equal(0, CreditRegistry.FindCurrentCredits())
        Assert.False(CreditRegistry.UpdateCreditInformation(4, ""))
    End Sub

    <Fact>
    Public Sub RegistryDisagreeingWithFileIsLocked()
        ' An expiry of tomorrow keeps the record valid, so only the edit below can cause the lock.
        Assert.True(CreditRegistry.UpdateCreditInformation(5, Today.AddDays(1).ToString("yyyy-MM-dd")))
        Dim mirror As String = Microsoft.Win32.Registry.GetValue(CreditRegistry.RegistryKey, "record", Nothing)
        ' The registry copy now says 50 where the file says 5.
        Microsoft.Win32.Registry.SetValue(CreditRegistry.RegistryKey, "record", mirror.Replace("<credits>5<", "<credits>50<"))
        Dim credits = -1
        ' The mismatch shows MsgLock, which User answers with BtnTransfer, and the count is 0.
        Assert.Equal({"MsgLock"}, Answer(Sub() credits = CreditRegistry.FindCurrentCredits(), User()))
        Assert.Equal(0, credits)
    End Sub
End Class
