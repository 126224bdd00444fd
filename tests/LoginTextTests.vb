' Starts the README's start script on a free loopback port, with the help desk data in a temporary
' file that each test writes, and stops it with SIGTERM so that it stops both of its servers.
Public Class PageServer
    Implements IDisposable

    ''' <summary>
    ''' GetTempFileName creates an empty file. Each test overwrites it, and the server rereads it on
    ''' every service call, so a write takes effect on the next request without a restart.
    ''' </summary>
    Public ReadOnly DataFile As String = Path.GetTempFileName()
    Public ReadOnly Address As String
    Private ReadOnly start As Process

    Public Sub New()
        ' Binding to port 0 lets the system choose a free loopback port. The listener is stopped
        ' at once so the started server can bind that port instead.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Address = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Dim info As New ProcessStartInfo("bash", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../start"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("PORT") = Address.Split(":"c)(2)
        info.EnvironmentVariables("HELPDESK_DATA") = DataFile
        ' This is written before the start because an empty file would not parse as XML on the
        ' first readiness request.
        File.WriteAllText(DataFile, "<HelpDesk/>")
        start = Process.Start(info)
        ' Reading both redirected streams asynchronously keeps the child from blocking when a pipe
        ' buffer fills.
        start.BeginOutputReadLine()
        start.BeginErrorReadLine()
        ' This polls up to 240 times, one second apart. A refused connection surfaces from .Result
        ' as an AggregateException and is ignored, and a non-OK status just tries again.
        For attempt = 1 To 240
            Try
                If New HttpClient().GetAsync(Address & "/LoginText.aspx").Result.StatusCode = HttpStatusCode.OK Then Return
            Catch ex As AggregateException
            End Try
            Threading.Thread.Sleep(1000)
        Next
        ' The constructor disposes itself here because no caller ever receives the object.
        Dispose()
        Throw New TimeoutException("The page did not answer at " & Address)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' SIGTERM is sent through the kill command so that the start script can stop both of its
        ' servers. The script itself is then awaited before the data file is deleted.
        Process.Start("kill", "-TERM " & start.Id).WaitForExit()
        start.WaitForExit()
        File.Delete(DataFile)
    End Sub
End Class

''' <summary>
''' One PageServer is shared by every test in the class, and those tests run one after another, so
''' each Write sets the data for that test alone.
''' </summary>
Public Class LoginTextTests
    Implements IClassFixture(Of PageServer)

    Private ReadOnly server As PageServer

    Public Sub New(server As PageServer)
        Me.server = server
    End Sub

    Private Sub Write(data As XElement)
        data.Save(server.DataFile)
    End Sub

    ' A client of its own session, which follows no redirect.
    Private Shared Function NewSession() As HttpClient
        ' A fresh CookieContainer gives each client its own session cookie. With redirects off,
        ' the 302 and its Location stay visible.
        Return New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
    End Function

    Private Function GetPage(client As HttpClient) As String
        Return client.GetStringAsync(server.Address & "/LoginText.aspx").Result
    End Function

    Private Shared Function Headings(page As String) As String()
        ' This reads the three heading spans in order. A missing span yields "" because a failed
        ' Match has an empty group.
        Return {"uxlblHeading", "uxlblHeading1", "uxlblHeading2"}.Select(Function(id) Regex.Match(page, "<span id=""" & id & """[^>]*>(.*?)</span>").Groups(1).Value).ToArray()
    End Function

    Private Shared Function GridRows(page As String, id As String) As String()
        ' Singleline lets '.' cross lines, so the lazy match runs from the grid's id to its first
        ' closing table tag. If the id is absent, no cells are returned.
        Dim grid = Regex.Match(page, "id=""" & id & """.*?</table>", RegexOptions.Singleline).Value
        Return Regex.Matches(grid, "<td>(.*?)</td>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function Headers(ParamArray texts As String()) As IEnumerable(Of XElement)
        ' HeaderId is the 1-based position, so Headers("Welcome", "Fees", "Security") gives ids 1,
        ' 2 and 3.
        Return texts.Select(Function(text, index) <LoginHeader><HeaderId><%= index + 1 %></HeaderId><HeaderText><%= text %></HeaderText></LoginHeader>)
    End Function

    <Fact>
    Public Sub ViewingThePage_ShowsEachHeadingWithItsOwnSubtextsInTheThemeStylesheet()
        Write(<HelpDesk>
                 <Theme><ThemeName>night</ThemeName></Theme>
                 <%= Headers("Welcome", "Fees", "Security") %>
                 <LoginSubtext><HeaderText>Security</HeaderText><Subtext>Keep your PIN secret</Subtext></LoginSubtext>
                 <LoginSubtext><HeaderText>Welcome</HeaderText><Subtext>Not in a grid</Subtext></LoginSubtext>
                 <LoginSubtext><HeaderText>Fees</HeaderText><Subtext>Card fee 2%</Subtext></LoginSubtext>
                 <LoginSubtext><HeaderText>Security</HeaderText><Subtext>Log out when done</Subtext></LoginSubtext>
             </HelpDesk>)
        Dim page = GetPage(NewSession())
        Assert.Equal({"Welcome", "Fees", "Security"}, Headings(page))
        ' Welcome's subtext appears in no grid. Fees fills uxSubGrid1 and Security fills
        ' uxSubGrid2, each with only its own rows in file order.
        Assert.Equal({"Card fee 2%"}, GridRows(page, "uxSubGrid1"))
        Assert.Equal({"Keep your PIN secret", "Log out when done"}, GridRows(page, "uxSubGrid2"))
        Assert.Contains("href=""App_Themes/bank_theme1/NewCSS/css/night.css""", page)
    End Sub

    <Fact>
    Public Sub LoginButton_RedirectsToTheLoginPage()
        Write(<HelpDesk/>)
        Dim client = NewSession()
        Dim page = GetPage(client)
        Dim form = New Dictionary(Of String, String) From {{"uxbtnLogin", "Login"}}
        ' The postback must echo the hidden fields from the GET, sent by the same client so that
        ' the session matches.
        For Each name In {"__VIEWSTATE", "__EVENTVALIDATION"}
            form(name) = Regex.Match(page, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value
        Next
        Dim answer = client.PostAsync(server.Address & "/LoginText.aspx", New FormUrlEncodedContent(form)).Result
        Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
        Assert.Equal("/login.aspx", answer.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub NoThemeRow_NewSessionGetsTheBlueStylesheet_SessionWithAThemeKeepsIt()
        Dim themed = NewSession()
        Write(<HelpDesk><Theme><ThemeName>night</ThemeName></Theme></HelpDesk>)
        GetPage(themed)
        ' The themed session has already stored night. Once the Theme table is gone, it keeps
        ' night while a new session falls back to blue.
        Write(<HelpDesk/>)
        Assert.Contains("NewCSS/css/night.css", GetPage(themed))
        Assert.Contains("NewCSS/css/style_IBL_blue.css", GetPage(NewSession()))
    End Sub

    <Fact>
    Public Sub HeadingWithNoSubtexts_ItsGridIsNotRendered()
        Write(<HelpDesk>
                 <%= Headers("Welcome", "Fees", "Security") %>
                 <LoginSubtext><HeaderText>Fees</HeaderText><Subtext>Card fee 2%</Subtext></LoginSubtext>
             </HelpDesk>)
        Dim page = GetPage(NewSession())
        Assert.Contains("id=""uxSubGrid1""", page)
        ' Security has no subtexts, so its grid is left out of the page entirely rather than
        ' rendered empty.
        Assert.DoesNotContain("uxSubGrid2", page)
    End Sub

    <Fact>
    Public Sub NoHeaderRows_PageStillAnswersWithEmptyHeadings()
        Write(<HelpDesk/>)
        Dim page = GetPage(NewSession())
        Assert.Equal({"", "", ""}, Headings(page))
    End Sub
End Class
