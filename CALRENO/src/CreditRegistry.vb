''' <summary>
''' The credit record: DataRoot\CALRENO.hwl, mirrored in the user's registry, kept by
''' CreditPersistence. The dialog moves credits from the user's account on the server into it.
''' </summary>
Public Class CreditRegistry
    Friend Shared RegistryKey As String = "HKEY_CURRENT_USER\Software\CALRENO"

    Private Shared Function ReadRegistry() As String
        Return Microsoft.Win32.Registry.GetValue(RegistryKey, "record", Nothing)
    End Function

    Private Shared Sub WriteRegistry(plain As String)
        Microsoft.Win32.Registry.SetValue(RegistryKey, "record", plain)
    End Sub

    ''' <summary>
    ''' Nothing for a new install. When the file and the registry disagree, MsgLock is shown and
    ''' only its button (credits back to 0) unlocks the record.
    ''' </summary>
    Private Shared Function ReadRecord() As XDocument
        Try
            Return CreditPersistence.Read(FrmMenu.DataRoot, AddressOf ReadRegistry, AddressOf WriteRegistry)
        Catch ex As Exception When TypeOf ex Is IO.InvalidDataException OrElse TypeOf ex Is Xml.XmlException
            If MsgLock.ShowDialog() <> DialogResult.OK Then Throw
            IO.File.Delete(IO.Path.Combine(FrmMenu.DataRoot, "credit-transaction.hwl"))
            Dim doc = NewRecord()
            SaveCreditDoc(doc)
            Return doc
        End Try
    End Function

    Private Shared Function NewRecord() As XDocument
        Return <?xml version="1.0" encoding="utf-8"?>
               <record>
                   <general>
                       <credits>0</credits>
                       <expiry><%= Today.ToString("yyyy-MM-dd") %></expiry>
                       <version><%= Guid.NewGuid().ToString("N") %></version>
                   </general>
                   <log/>
               </record>
    End Function

    ''' <summary>
    ''' The record, refused (throws) when there is none or it has expired.
    ''' </summary>
    Public Shared Function GetCreditDoc() As XDocument
        Dim doc = ReadRecord()
        If doc Is Nothing Then Throw New IO.FileNotFoundException("There is no credit record.")
        If DateHasExpired(doc.Root.<general>.<expiry>.Value) Then Throw New IO.InvalidDataException("The credits have expired.")
        Return doc
    End Function

    Public Shared Sub SaveCreditDoc(doc As XDocument)
        CreditPersistence.Commit(FrmMenu.DataRoot, doc, AddressOf ReadRegistry, AddressOf WriteRegistry)
    End Sub

    ''' <summary>
    ''' An expiry that is not a yyyy-MM-dd date counts as expired.
    ''' </summary>
    Public Shared Function DateHasExpired(expiry As String) As Boolean
        Dim day As Date
        Return Not Date.TryParseExact(expiry, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture,
                                      Globalization.DateTimeStyles.None, day) OrElse day < Today
    End Function

    ''' <summary>
    ''' 0 without a usable record.
    ''' </summary>
    Public Shared Function FindCurrentCredits() As Integer
        Try
            Return Integer.Parse(GetCreditDoc().Root.<general>.<credits>.Value)
        Catch
            Return 0
        End Try
    End Function

    Public Shared Function FindVersionCode() As String
        Try
            Return GetCreditDoc().Root.<general>.<version>.Value
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Saves a new count. Text "" keeps the expiry and needs a usable record; a bought
    ''' transfer passes the new expiry date, which also starts the record or renews an expired one.
    ''' </summary>
    Public Shared Function UpdateCreditInformation(count As Integer, text As String) As Boolean
        Try
            Dim doc = If(text = "", GetCreditDoc(), If(ReadRecord(), NewRecord()))
            If text <> "" Then doc.Root.<general>.<expiry>.Value = text
            doc.Root.<general>.<credits>.Value = count
            SaveCreditDoc(doc)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the report of this user code is paid: a credit was charged this session, or the
    ''' log says so. With record, the log keeps the code's progress, one character a section
    ''' ("1" finished), the third meaning the report was paid.
    ''' </summary>
    Public Shared Function CheckReport(record As Boolean) As Boolean
        Try
            Dim doc = GetCreditDoc(), code = FrmMenu.UserCode
            Dim user = doc.Root.<log>.<user>.FirstOrDefault(Function(u) u.<code>.Value = code)
            Dim paid = FrmMenu.PaidExtraCredit OrElse (user IsNot Nothing AndAlso Mid(user.<progress>.Value, 3, 1) = "1")
            If record AndAlso code <> "" Then
                If user Is Nothing Then
                    user = <user><code><%= code %></code><progress/></user>
                    doc.Root.<log>(0).Add(user)
                End If
                user.<progress>.Value = If(FinishedSection1, "1", "0") & If(FinishedSection2, "1", "0") & If(paid, "1", "0")
                SaveCreditDoc(doc)
            End If
            Return paid
        Catch
            Return FrmMenu.PaidExtraCredit
        End Try
    End Function

    Private Sub BtnTransfer_Click(sender As Object, e As EventArgs) Handles BtnTransfer.Click
        Dim requestId = Guid.NewGuid().ToString("N")
        Dim reply = WebFunctions.BreakJson(WebFunctions.PostCredits("transfer", TxtUsername.Text, TxtPassword.Text, NumCredits.Value, requestId))
        Dim status = "", credits = "", message = "", added As Integer
        reply.TryGetValue("status", status)
        reply.TryGetValue("credits", credits)
        reply.TryGetValue("message", message)
        If status = "ok" AndAlso Integer.TryParse(credits, added) AndAlso added > 0 Then
            ' Bought credits stay valid for a year from the latest transfer.
            Dim NewCredits = FindCurrentCredits() + added
            If UpdateCreditInformation(NewCredits, Today.AddYears(1).ToString("yyyy-MM-dd")) Then
                FrmMenu.Credits = NewCredits
                FrmMenu.VersionCode = FindVersionCode()
                DialogResult = DialogResult.OK
            Else
                MsgBox("The credits left your account but could not be saved on this computer." & vbLf &
                       "Please contact support with this request: " & requestId, vbExclamation)
            End If
        Else
            MsgBox(If(status = "error" AndAlso message <> "", message, "The credit service could not be reached."), vbExclamation)
        End If
    End Sub

End Class
