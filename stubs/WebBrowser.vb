' Stand-in for the browser engine, which Mono here lacks (its WebBrowser shows nothing and never
' completes a page). It takes the framework's name so that frmBrowser stays as it is. Navigate
' fetches the page with WebClient and raises DocumentCompleted with the page as the body's
' OuterHtml; a page that can't be fetched completes with the error's text, like an error page.
' It shows the page as plain text; nothing is rendered.
Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits TextBox

        Public Property Url As Uri
        Public ReadOnly Property Document As New PageDocument

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Both
        End Sub

        Public Sub Navigate(ByVal urlString As String)
            Try
                Url = New Uri(urlString)
                Using client As New Net.WebClient
                    Document.Body.OuterHtml = client.DownloadString(Url)
                End Using
            Catch ex As Exception
                Document.Body.OuterHtml = ex.Message
            End Try
            Text = Document.Body.OuterHtml
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(Url))
        End Sub

        Public Class PageDocument
            Public ReadOnly Property Body As New PageElement
        End Class

        Public Class PageElement
            Public Property OuterHtml As String
        End Class
    End Class

End Namespace
