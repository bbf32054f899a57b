' A stand-in for Edge WebView2, the browser control this machine lacks: it renders no page but shows
' the address it is sent to and the scripts run on it, and lets the user type the message a page
' would post, which it raises as WebMessageReceived.
Namespace Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly Address As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Top}
        Private ReadOnly Scripts As New TextBox With {.ReadOnly = True, .Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Private ReadOnly Message As New TextBox With {.Dock = DockStyle.Bottom}
        Private _Source As Uri

        Public Event NavigationCompleted As EventHandler(Of Core.CoreWebView2NavigationCompletedEventArgs)
        Public Event WebMessageReceived As EventHandler(Of Core.CoreWebView2WebMessageReceivedEventArgs)

        Public Property AllowExternalDrop As Boolean = True
        Public Property CreationProperties As Object
        Public Property DefaultBackgroundColor As Color = Color.White
        Public Property ZoomFactor As Double = 1.0R
        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        Public Sub New()
            Controls.AddRange({Scripts, Message, Address})
            AddHandler Message.KeyDown, AddressOf Message_KeyDown
        End Sub

        ' Like a browser, the page finishes loading after the caller has moved on.
        Public Property Source As Uri
            Get
                Return _Source
            End Get
            Set(value As Uri)
                _Source = value
                Address.Text = value.ToString()
                If Not IsHandleCreated Then CreateHandle()
                BeginInvoke(Sub() RaiseEvent NavigationCompleted(Me, New Core.CoreWebView2NavigationCompletedEventArgs()))
            End Set
        End Property

        Public Function EnsureCoreWebView2Async(environment As Core.CoreWebView2Environment) As Task
            If _CoreWebView2 Is Nothing Then _CoreWebView2 = New Core.CoreWebView2()
            Return Task.CompletedTask
        End Function

        ' No page runs the script, so it has no result: JSON null.
        Public Function ExecuteScriptAsync(script As String) As Task(Of String)
            Scripts.AppendText(script & vbCrLf)
            Return Task.FromResult("null")
        End Function

        ''' <summary>Raises WebMessageReceived as a page's postMessage would.</summary>
        Public Sub PostWebMessage(text As String)
            RaiseEvent WebMessageReceived(Me, New Core.CoreWebView2WebMessageReceivedEventArgs(text))
        End Sub

        Private Sub Message_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter Then Exit Sub
            e.SuppressKeyPress = True
            Dim text = Message.Text
            Message.Clear()
            PostWebMessage(text)
        End Sub

        Private Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace

Namespace Microsoft.Web.WebView2.Core

    Public Enum CoreWebView2HostResourceAccessKind
        DenyCors
    End Enum

    Public Class CoreWebView2EnvironmentOptions
        Public Sub New(additionalBrowserArguments As String)
        End Sub
    End Class

    Public Class CoreWebView2Environment
        Public Shared Function CreateAsync(browserExecutableFolder As String, userDataFolder As String, options As CoreWebView2EnvironmentOptions) As Task(Of CoreWebView2Environment)
            Return Task.FromResult(New CoreWebView2Environment())
        End Function
    End Class

    Public Class CoreWebView2Settings
        Public Property AreDefaultContextMenusEnabled As Boolean = True
    End Class

    Public Class CoreWebView2
        Public ReadOnly Property Settings As New CoreWebView2Settings()

        ' No files are served here: there is no renderer to load them.
        Public Sub SetVirtualHostNameToFolderMapping(hostName As String, folderPath As String, accessKind As CoreWebView2HostResourceAccessKind)
        End Sub
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class CoreWebView2WebMessageReceivedEventArgs
        Inherits EventArgs
        Private ReadOnly Message As String

        Friend Sub New(message As String)
            Me.Message = message
        End Sub

        Public Function TryGetWebMessageAsString() As String
            Return Message
        End Function
    End Class

End Namespace
