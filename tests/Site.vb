Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>Serves a copy of src/ with a fresh database made from its SQL file, through ./start.</summary>
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' The port here must match the 8090 passed to the start script below.
    ''' </summary>
    Public Const Address As String = "http://127.0.0.1:8090/"
    ''' <summary>
    ''' Each Site gets its own temporary folder, so a run never serves files left by an earlier run.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "site-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New()
        ' Walks four folders up from the test binaries to the repository root, which holds both
        ' src and the start script.
        Dim repo = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))
        ' Builds src quietly and waits, so the compiled output exists before the copy below.
        Process.Start("dotnet", {"build", Path.Combine(repo, "src"), "-v", "q", "-nologo"}).WaitForExit()
        For Each file In Directory.GetFiles(Path.Combine(repo, "src"), "*", SearchOption.AllDirectories)
            Dim relative = Path.GetRelativePath(Path.Combine(repo, "src"), file)
            ' Skips obj and any .db file, so the copy never carries an old database and starts
            ' from the SQL file.
            If relative.StartsWith("obj") OrElse relative.EndsWith(".db") Then Continue For
            ' File.Copy does not create folders, so each file's parent folder is made first.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Root, relative)))
            IO.File.Copy(file, Path.Combine(Root, relative))
        Next
        ' The start script gets the copy's folder and the same port as Address.
        server = Process.Start("bash", {Path.Combine(repo, "start"), Root, "8090"})
        Dim browser As New Browser()
        ' Up to 90 tries, with two seconds between them, on top of each request's own wait.
        For attempt = 1 To 90
            Try
                ' Open throws HttpRequestException for any status other than OK, and a refused
                ' connection comes out of .Result as an AggregateException, so both count as not
                ' started yet.
                browser.Open("Login.aspx")
                Return
            Catch ex As Exception When TypeOf ex Is AggregateException OrElse TypeOf ex Is HttpRequestException
                ' Refused until nginx listens, then 502 until fastcgi-mono-server4 does.
                Threading.Thread.Sleep(2000)
            End Try
        Next
        Throw New TimeoutException("The site did not start.")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The whole tree is killed, because the servers run as children of the bash process.
        server.Kill(entireProcessTree:=True)
        ' Deletes the copy, including every uploaded picture and the database.
        Directory.Delete(Root, True)
    End Sub
End Class

''' <summary>
''' Binds the "site" name to one Site fixture, made once for all classes marked with that
''' collection; xUnit runs tests of one collection one at a time.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class

''' <summary>Opens pages and posts their Web Forms back, as a browser does, keeping its cookies.</summary>
Public Class Browser
    ''' <summary>
    ''' The cookie container keeps the sign-in cookie between requests, so one Browser stays signed
    ''' in.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With
        {.BaseAddress = New Uri(Site.Address), .Timeout = TimeSpan.FromMinutes(3)}
    Public Property Page As String
    Public Property Location As Uri
    Public Property ContentType As String

    Public Sub Open(path As String)
        Receive(client.GetAsync(path).Result)
    End Sub

    ''' <summary>Clicks a submit button with the form's current values, some of them changed.</summary>
    Public Sub Click(button As String, Optional changes As Dictionary(Of String, String) = Nothing,
                     Optional upload As String = Nothing, Optional picture As Byte() = Nothing)
        Dim form As New MultipartFormDataContent()
        ' Starting from every field on the page carries the hidden state fields back, as a real
        ' postback does.
        Dim values = Fields()
        ' Web Forms tells which button was clicked from its name being among the posted values;
        ' the value itself does not matter.
        values(button) = "x"
        If changes IsNot Nothing Then
            For Each change In changes
                ' A change overwrites the page's value or adds a field the page does not show.
                values(change.Key) = change.Value
            Next
        End If
        For Each value In values
            form.Add(New StringContent(value.Value), value.Key)
        Next
        ' The file part is named after the upload control, with the file name always picture.jpg.
        If upload IsNot Nothing Then form.Add(New ByteArrayContent(picture), upload, "picture.jpg")
        ' Posts back to the page's own final address, the one the form was read from.
        Receive(client.PostAsync(Location, form).Result)
    End Sub

    Public Sub SignIn(user As String, password As String)
        Open("Login.aspx")
        ' The names follow the Login control's naming, with its ID before a dollar sign.
        Click("Login1$LoginButton", New Dictionary(Of String, String) From {{"Login1$UserName", user}, {"Login1$Password", password}})
    End Sub

    ''' <summary>The text boxes, hidden fields, chosen options and text areas of the page's form.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Page, "<input ([^>]*)>")
            Dim type = Regex.Match(input.Value, "type=""(\w+)""").Groups(1).Value
            ' An input with no type counts as text, while password, file and submit inputs are
            ' skipped, so a password must come in through changes.
            If type = "" OrElse type = "text" OrElse type = "hidden" Then
                values(Regex.Match(input.Value, "name=""([^""]+)""").Groups(1).Value) =
                    WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
            End If
        Next
        For Each list As Match In Regex.Matches(Page, "<select name=""([^""]+)""[\s\S]*?</select>")
            ' Takes the option marked selected; a list with none marked is posted as an empty
            ' string.
            values(list.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(list.Value, "selected=""selected"" value=""([^""]*)""").Groups(1).Value)
        Next
        ' The optional line break after the opening tag is dropped, as a browser drops it.
        For Each area As Match In Regex.Matches(Page, "<textarea[^>]* name=""([^""]+)""[^>]*>\r?\n?([^<]*)</textarea>")
            values(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return values
    End Function

    Public Function Bytes(path As String) As Byte()
        Return client.GetByteArrayAsync(path).Result
    End Function

    Private Sub Receive(response As HttpResponseMessage)
        ' After redirects the request's address is the final one, so Location shows where a
        ' redirect landed.
        Location = response.RequestMessage.RequestUri
        ContentType = response.Content.Headers.ContentType?.MediaType
        Page = response.Content.ReadAsStringAsync().Result
        ' The status is checked only after Page is stored, so the error message carries the body
        ' of the failed page.
        If response.StatusCode <> HttpStatusCode.OK Then Throw New HttpRequestException($"{response.StatusCode} at {Location}: {Page}")
    End Sub
End Class
