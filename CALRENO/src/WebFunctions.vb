' Wraps the HTTP calls and parses flat JSON replies. PostCredits posts form fields to the credits
' address and turns any failure into "{}". BreakJson then reads that as an empty dictionary.
' FetchDataFromUrl returns the body or an "Error:" string. BreakJson always returns a dictionary,
' with an error pair when parsing fails.
Imports System.Net
Imports System.Text
Imports System.Collections.Specialized
Imports Newtonsoft.Json
Public Class WebFunctions
    Public Shared Function PostCredits(action As String, username As String, password As String, Optional amount As Integer = 0, Optional requestId As String = "") As String
        Using client As New WebClient()
            client.Encoding = Encoding.UTF8
            Dim data As New NameValueCollection From {
                {"action", action},
                {"username", username},
                {"password", password},
                {"amount", amount.ToString(Globalization.CultureInfo.InvariantCulture)},
                {"requestId", requestId}
            }

            Try
                Dim response = client.UploadValues(My.Settings.CreditsAddress, "POST", data)
                ' Decoded as UTF-8 to match the encoding set for the request.
                Return Encoding.UTF8.GetString(response)
            Catch ex As Exception
                Return "{}"
            End Try
        End Using
    End Function

    Public Shared Function FetchDataFromUrl(url As String) As String
        Using client As New WebClient()
            Try
                Return client.DownloadString(url)
            Catch ex As Exception
                Return $"Error: {ex.Message}"
            End Try
        End Using
    End Function

    Public Shared Function BreakJson(input As String) As Dictionary(Of String, String)
        Try
            ' A JSON "null" deserializes to Nothing and is replaced by an empty dictionary.
            ' {"status":"ok"} gives one entry, while a nested object throws and yields the error
            ' pair.
            Return If(JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(input), New Dictionary(Of String, String))
        Catch ex As Exception
            Return New Dictionary(Of String, String) From {
                {"status", "error"},
                {"message", "The service returned an invalid response."}
            }
        End Try
    End Function
End Class
