''' <summary>Serves a copy of the built site, with a fresh database holding seed.sql's rows, through serve.sh on a loopback port.</summary>
Public Class Site
    Implements IDisposable

    Private Const Port As Integer = 18080
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly server As Process

    Public Sub New()
        Dim root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
        FileIO.FileSystem.CopyDirectory(Path.Combine(root, "src"), folder)
        File.Delete(Path.Combine(folder, "App_Data", "aspnetdb.sqlite"))
        Dim start As New ProcessStartInfo("bash", Path.Combine(root, "serve.sh")) With {.UseShellExecute = False}
        start.EnvironmentVariables("SITE") = folder
        start.EnvironmentVariables("PORT") = Port.ToString()
        server = Process.Start(start)
        For attempt As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            Dim response As HttpWebResponse = Fetch("/", New CookieContainer())
            If response IsNot Nothing Then response.Close() : Exit For
        Next
        Dim seed As New ProcessStartInfo("sqlite3", Path.Combine(folder, "App_Data", "aspnetdb.sqlite")) With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using sqlite As Process = Process.Start(seed)
            sqlite.StandardInput.Write(File.ReadAllText(Path.Combine(root, "tests", "seed.sql")))
            sqlite.StandardInput.Close()
            sqlite.WaitForExit()
        End Using
    End Sub

    ''' <summary>Signs the user in through the login stand-in; the cookies that come back go with later requests.</summary>
    Public Function SignIn(ByVal name As String) As CookieContainer
        Dim cookies As New CookieContainer()
        Fetch("/mobile/cydetec/Login.aspx?user=" & name, cookies).Close()
        Return cookies
    End Function

    ''' <summary>The response to a GET, or to a POST of form, without following redirects; Nothing while the site is down.</summary>
    Public Function Fetch(ByVal pathAndQuery As String, ByVal cookies As CookieContainer, Optional ByVal form As String = Nothing) As HttpWebResponse
        Dim request As HttpWebRequest = CType(WebRequest.Create("http://127.0.0.1:" & Port & pathAndQuery), HttpWebRequest)
        request.AllowAutoRedirect = False
        request.CookieContainer = cookies
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using body As New StreamWriter(request.GetRequestStream())
                body.Write(form)
            End Using
        End If
        Try
            Return CType(request.GetResponse(), HttpWebResponse)
        Catch failure As WebException
            Return CType(failure.Response, HttpWebResponse)
        End Try
    End Function

    ''' <summary>The HTML that a GET returns.</summary>
    Public Function Html(ByVal pathAndQuery As String, ByVal cookies As CookieContainer) As String
        Using response As HttpWebResponse = Fetch(pathAndQuery, cookies), reader As New StreamReader(response.GetResponseStream())
            Return reader.ReadToEnd()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", server.Id.ToString()).WaitForExit()
        server.WaitForExit()
        Directory.Delete(folder, True)
    End Sub
End Class
