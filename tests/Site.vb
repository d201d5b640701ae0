''' <summary>
''' The built site, copied with a fresh database and served by fastcgi-mono-server4 behind nginx on free
''' loopback ports, as start.sh serves it.
''' </summary>
Public Class Site
    Implements IDisposable

    Public ReadOnly Root As String
    Public ReadOnly Address As String
    Private ReadOnly Servers As New List(Of Process)

    Public Sub New()
        Dim repo As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../.."))
        Dim run As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Root = Path.Combine(run, "site")
        FileIO.FileSystem.CopyDirectory(Path.Combine(repo, "site"), Root)
        For Each dataFile As String In Directory.GetFiles(Path.Combine(Root, "App_Data"))
            File.Delete(dataFile)
        Next
        Sql(File.ReadAllText(Path.Combine(repo, "src", "Schema.sql")))
        Dim port As Integer = FreePort(), fastcgiPort As Integer = FreePort()
        File.WriteAllText(Path.Combine(run, "nginx.conf"), File.ReadAllText(Path.Combine(repo, "nginx.conf")).
            Replace("@PORT@", port).Replace("@FASTCGI_PORT@", fastcgiPort).Replace("@SITE@", Root).Replace("@RUN@", run))
        Servers.Add(Process.Start("fastcgi-mono-server4", $"/applications=/:{Root}/ /socket=tcp:127.0.0.1:{fastcgiPort}"))
        Servers.Add(Process.Start("nginx", $"-e {run}/nginx-error.log -c {run}/nginx.conf"))
        Address = $"http://127.0.0.1:{port}/EMR/EMRSpecialityWiseDoctors.aspx"
        Dim started As DateTime = DateTime.Now
        Do
            Try
                Open()
                Exit Do
            Catch ex As Exception When DateTime.Now - started < TimeSpan.FromSeconds(90)
                Threading.Thread.Sleep(500)
            End Try
        Loop
    End Sub

    Private Shared Function FreePort() As Integer
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    Public ReadOnly Property Database As String
        Get
            Return Path.Combine(Root, "App_Data", "EMR.db")
        End Get
    End Property

    ''' <summary>Runs SQL on the site's database with sqlite3 and returns what it prints.</summary>
    Public Function Sql(statements As String) As String
        Dim sqlite As Process = Process.Start(New ProcessStartInfo("sqlite3", Database) With {.RedirectStandardInput = True, .RedirectStandardOutput = True})
        sqlite.StandardInput.Write(statements)
        sqlite.StandardInput.Close()
        Sql = sqlite.StandardOutput.ReadToEnd().Trim()
        sqlite.WaitForExit()
    End Function

    ''' <summary>The page as a browser gets it at its address.</summary>
    Public Function Open() As Page
        Return New Page(Me, New HttpClient().GetAsync(Address).Result)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each server As Process In Servers
            server.Kill(True)
        Next
    End Sub
End Class

''' <summary>A response of the page, and the form that a browser would post back from it.</summary>
Public Class Page
    Public ReadOnly Html As String
    Public ReadOnly Fields As New Dictionary(Of String, String)
    Private ReadOnly Site As Site

    Public Sub New(site As Site, response As HttpResponseMessage)
        Me.Site = site
        response.EnsureSuccessStatusCode()
        Html = response.Content.ReadAsStringAsync().Result
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim attributes As New Dictionary(Of String, String)
            For Each attribute As Match In Regex.Matches(input.Value, "(\w+)=""([^""]*)""")
                attributes(attribute.Groups(1).Value) = Net.WebUtility.HtmlDecode(attribute.Groups(2).Value)
            Next
            Select Case attributes("type")
                Case "submit", "button"
                Case "checkbox"
                    If attributes.ContainsKey("checked") Then Fields(attributes("name")) = "on"
                Case Else
                    Fields(attributes("name")) = If(attributes.GetValueOrDefault("value"), "")
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Posts the form back with the changes (name, value pairs; a value of Nothing takes the field
    ''' out), as a click on the control eventTarget does, or on the submit button btSave.
    ''' </summary>
    Public Function Post(eventTarget As String, ParamArray changes() As String) As Page
        Dim form As New Dictionary(Of String, String)(Fields)
        form("__EVENTTARGET") = eventTarget
        If eventTarget = "btSave" Then
            form("__EVENTTARGET") = ""
            form("btSave") = "Save [Alt+S]"
        End If
        For i As Integer = 0 To changes.Length - 1 Step 2
            form(changes(i)) = changes(i + 1)
            If changes(i + 1) Is Nothing Then form.Remove(changes(i))
        Next
        Return New Page(Site, New HttpClient().PostAsync(Site.Address, New FormUrlEncodedContent(form)).Result)
    End Function
End Class
