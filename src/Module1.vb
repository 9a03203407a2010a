Option Strict Off
Option Explicit On
Module Module1
    Public Sub Main()
        frmjkreport.Show()
        Application.Run(index)
    End Sub
    ' The server's address and the admin at this desk come from the settings in App.config.
    Public Function URL() As String
        URL = ConfigurationManager.AppSettings("URL")
    End Function
    Public Function myname() As String
        myname = ConfigurationManager.AppSettings("myname")
    End Function
    ' Returns the reply's text, or "HttpFalse" when the request fails.
    Public Function GetHttpInfo(ByVal urlstr As String) As String
        Try
            Using client As New System.Net.WebClient
                GetHttpInfo = client.DownloadString(urlstr)
            End Using
        Catch ex As System.Net.WebException
            GetHttpInfo = "HttpFalse"
        End Try
    End Function
    ' Removes advertising markup a network may inject into a reply: script blocks and other tags.
    Public Function guolvad(ByVal html As String) As String
        html = Regex.Replace(html, "<script[\s\S]*?</script>", "", RegexOptions.IgnoreCase)
        guolvad = Regex.Replace(html, "<[^>]*>", "").Trim()
    End Function
End Module
