''' <summary>
''' On load, wraps the HTML in Message in a page, writes it to test.htm in the startup folder and
''' shows it in WebBrowser1, so Message must be set before the form loads.
''' </summary>
Public Class EmailPreviewForm

    Public Message As String


    Private Sub EmailPreviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EmailPreview(Message)
    End Sub

    Private Sub EmailPreview(ByVal Message As String)
        ' OpenMode.Output creates or truncates the file, so each preview replaces the previous
        ' one.
        FileOpen(1, Application.StartupPath & "\test.htm", OpenMode.Output)
        PrintLine(1, "<html><head></head><body>" & Message & "</body></html>")
        FileClose(1)
        WebBrowser1.Navigate(Application.StartupPath & "\test.htm")
    End Sub
End Class
