Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' Keeps the credit record in two mirrors, an encrypted file and a registry string reached through
''' delegates, which must hold identical plain XML. A pending transaction file lets an interrupted
''' update be finished later.
''' </summary>
Public NotInheritable Class CreditPersistence
    Private Const Key = "CoWTqw8yss1LgYm6"

    Public Shared Sub Commit(ByVal directory As String, ByVal document As XDocument,
                             ByVal readRegistry As Func(Of String), ByVal writeRegistry As Action(Of String))
        ' The backup/registry mirror and the protected record cannot be replaced
        ' together atomically; retain a protected transaction, then replace both,
        ' then verify both before discarding it.
        Recover(directory, readRegistry, writeRegistry)
        Dim plain = document.ToString()
        Validate(plain)
        Dim encrypted = CopyProtection.EncryptText(plain, Key)
        ' If encryption returns Nothing, no file is written at all.
        If encrypted Is Nothing Then Throw New IOException("Unable to encode the credit record.")
        ' Once this transaction file exists, a crash at any later point is repaired by the next
        ' Recover.
        OfflineStorage.WriteTextAtomic(Path.Combine(directory, "credit-transaction.hwl"), encrypted)
        Recover(directory, readRegistry, writeRegistry)
    End Sub

    Public Shared Sub Recover(ByVal directory As String, ByVal readRegistry As Func(Of String),
                              ByVal writeRegistry As Action(Of String))
        Dim transaction = Path.Combine(directory, "credit-transaction.hwl")
        ' With no transaction file, there is nothing pending to apply.
        If Not File.Exists(transaction) Then Return

        Dim encrypted = File.ReadAllText(transaction),
            plain = CopyProtection.DecryptText(encrypted, Key)
        ' A transaction that fails to decrypt or validate throws here, before either mirror is
        ' changed.
        Validate(plain)
        writeRegistry(plain)
        OfflineStorage.WriteTextAtomic(Path.Combine(directory, "CALRENO.hwl"), encrypted)
        ' The transaction is deleted only after the registry reads back exactly what was written.
        ' On a mismatch the file stays, so the next call retries.
        If readRegistry() <> plain Then
            Throw New IOException(
                "Unable to verify the saved credit record. The recovery record has been retained.")
        End If
        File.Delete(transaction)
    End Sub

    Public Shared Function Read(ByVal directory As String, ByVal readRegistry As Func(Of String),
                                ByVal writeRegistry As Action(Of String)) As XDocument
        ' If neither mirror exists, this returns Nothing. If only the registry exists, it is
        ' migrated into the file through Commit. If both exist, they must match exactly, and any
        ' other combination throws without changing either mirror.
        Recover(directory, readRegistry, writeRegistry)
        Dim recordFile = Path.Combine(directory, "CALRENO.hwl")
        Dim registry = readRegistry()
        If Not File.Exists(recordFile) AndAlso registry Is Nothing Then Return Nothing
        If Not File.Exists(recordFile) AndAlso registry IsNot Nothing Then
            Dim migrated = Validate(registry)
            Commit(directory, migrated, readRegistry, writeRegistry)
            Return migrated
        End If
        ' This is Nothing when the file is absent or decryption fails.
        Dim plain = If(File.Exists(recordFile), CopyProtection.DecryptText(File.ReadAllText(recordFile), Key), Nothing)
        If plain Is Nothing OrElse registry Is Nothing OrElse plain <> registry Then
            Throw New InvalidDataException(
                "The local credit records do not match. Existing records have been preserved; " &
                "please contact support.")
        End If
        Return Validate(plain)
    End Function

    Private Shared Function Validate(ByVal plain As String) As XDocument
        If String.IsNullOrEmpty(plain) Then Throw New InvalidDataException("Invalid local credit record.")
        ' A parse failure throws from XDocument.Parse. A record must have a general element
        ' containing credits, expiry and version.
        Dim document = XDocument.Parse(plain), general = document.Root.Element("general")
        If general Is Nothing OrElse general.Element("credits") Is Nothing OrElse
           general.Element("expiry") Is Nothing OrElse general.Element("version") Is Nothing Then
            Throw New InvalidDataException("Incomplete local credit record.")
        End If
        Return document
    End Function
End Class
