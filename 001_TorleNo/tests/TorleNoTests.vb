Imports Microsoft.Win32
Imports Program = TorleNo.My.MyProject

''' <summary>
''' Each test runs against its own application folder, filled by the constructor and recorded under
''' the product's registry key, and drives the forms as a user would; dialogs and message boxes are
''' answered by handlers set up before the click that opens them.
''' </summary>
Public Class TorleNoTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh folder and fixture
    ''' files it may overwrite freely.
    ''' </summary>
    Private ReadOnly Application As String = NewFolder()
    ''' <summary>
    ''' Set by Start so Dispose can release the main window; stays Nothing in tests that never open
    ''' it.
    ''' </summary>
    Private Shown As frmMain

    ''' <summary>
    ''' An application folder with two bases, the default base's token map of five tokens, its
    ''' languages French and German, a French translation and pages with tokens in them.
    ''' </summary>
    Public Sub New()
        ' Each subfolder of netwebmail is a base; the window lists them with .net appended, as
        ' default.net and mondo.net.
        Directory.CreateDirectory(Path.Combine(Application, "netwebmail", "default"))
        Directory.CreateDirectory(Path.Combine(Application, "netwebmail", "mondo"))
        ' The English pages, one of them in a subfolder, from which Apply Translation builds each
        ' language's pages.
        Directory.CreateDirectory(Path.Combine(Application, "NETWebMail", "default", "lang", "EN", "sub"))
        ' File order is Hello, Inbox, Send, Logout, Title, but the window lists them sorted by
        ' name, so Logout comes before Send.
        Write("WebMail-default.net-tokens.map", Token("Hello", "Hello") & Token("Inbox", "Inbox") & Token("Send", "Send") & Token("Logout", "Log out") & Token("Title", "Web Mail"))
        ' One language per line, name and code split by a tab; French comes first and is the
        ' language selected on start.
        Write("WebMail-default.net-lang.txt", "French" & vbTab & "fr" & vbCrLf & "German" & vbTab & "de" & vbCrLf)
        ' Only two tokens are translated into French; Send, Logout and Title stay untranslated.
        Write("WebMail-default.net-tokens-fr.map", Token("Hello", "Bonjour") & Token("Inbox", "Boîte"))
        ' Hello appears twice here and not at all in logout.htm, which the replacement count of 2
        ' checks.
        Write("NETWebMail/default/lang/EN/index.htm", "<title>[ME_TXT-Title]</title>[ME_TXT-Hello] [ME_TXT-Inbox] [ME_TXT-Hello]")
        Write("NETWebMail/default/lang/EN/sub/logout.htm", "<a>[ME_TXT-Logout]</a>")
        ' The program finds the folder through the Application Directory value of this key.
        Using Key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\CylaTia\CylaTia")
            Key.SetValue("Application Directory", Application)
            Key.Flush()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The dialogs are kept after they close, as default instances are.
        Program.Forms.frmAddToken.Dispose()
        Program.Forms.frmAddLanguage.Dispose()
        Program.Forms.frmSend.Dispose()
        If Shown IsNot Nothing Then Shown.Dispose()
    End Sub

    Private Shared Function Token(ByVal Name As String, ByVal Value As String) As String
        ' One map line: three tabs, the bracketed token name, a tab, the value and CRLF;
        ' Token("Hello", "Bonjour") gives tab tab tab [ME_TXT-Hello] tab Bonjour CRLF, and whole
        ' files are compared against such strings.
        Return vbTab & vbTab & vbTab & "[ME_TXT-" & Name & "]" & vbTab & Value & vbCrLf
    End Function

    Private Sub Write(ByVal Name As String, ByVal Text As String)
        ' Names are relative to the application folder and may hold forward slashes for
        ' subfolders.
        File.WriteAllText(Path.Combine(Application, Name), Text)
    End Sub

    Private Function Read(ByVal Name As String) As String
        Return File.ReadAllText(Path.Combine(Application, Name))
    End Function

    ''' <summary>
    ''' Opens the main window as Main does, with the WebMail application chosen.
    ''' </summary>
    Private Function Start() As frmMain
        ' The default instance of frmMain; after it is disposed, the next access yields a new one,
        ' which AboutQuitAndExit relies on.
        Shown = Program.Forms.frmMain
        Shown.Show()
        ' Choosing an application is what fills the bases, languages and tokens lists.
        Shown.lstApplication.SelectedItem = "WebMail"
        Return Shown
    End Function

    Private Shared Sub SetSetting(ByVal Name As String, ByVal Value As String)
        ' Writes into the same key the constructor creates; tests use it for the token update URL
        ' and the SMTP server.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia", Name, Value)
    End Sub

    <Fact>
    Public Sub StartListsApplicationsBasesLanguagesAndTokens()
        Dim Form As frmMain = Start()

        Assert.Equal({"WebAdmin", "WebMail"}, Texts(Form.lstApplication.Items))
        Assert.Equal({"default.net", "mondo.net"}, Texts(Form.lstBases.Items))
        Assert.Equal({"French", "German"}, Texts(Form.lstLanguages.Items))
        Assert.Equal({"Hello : Hello", "Inbox : Inbox", "Logout : Log out", "Send : Send", "Title : Web Mail"}, Texts(Form.lbxTokens.Items))

        ' A base without languages still lists its tokens (here none).
        Form.lstBases.SelectedItem = "mondo.net"
        Assert.Empty(Form.lstLanguages.Items)
        Assert.Empty(Form.lbxTokens.Items)
    End Sub

    <Fact>
    Public Sub StartWithoutBasesSaysSo()
        Directory.Delete(Path.Combine(Application, "netwebmail"), True)
        ' Set up before Start because the message appears while the window loads.
        Dim Said As Func(Of String) = AnswerMessage(DialogResult.OK)
        Start()
        Assert.Equal("Error: No web applications wewre detected", Said())
    End Sub

    <Fact>
    Public Sub SelectingATokenShowsItsValueAndTranslation()
        Dim Form As frmMain = Start()

        ' The details list takes the token's name and English value, and the translation box its
        ' value in the selected language, French.
        Form.lbxTokens.SelectedItem = "Inbox : Inbox"
        Assert.Equal("Inbox", Form.lvwTokenDetails.Items(0).Text)
        Assert.Equal("Inbox", Form.lvwTokenDetails.Items(0).SubItems(1).Text)
        Assert.Equal("Boîte", Form.txtTranslation.Text)

        ' German has no map file, so reselecting the token after changing language leaves the
        ' translation box empty.
        Form.lstLanguages.SelectedItem = "German"
        Form.lbxTokens.SelectedItem = "Inbox : Inbox"
        Assert.Equal("", Form.txtTranslation.Text)
    End Sub

    <Fact>
    Public Sub UpdateFileWritesTheTranslationIntoTheLanguagesMap()
        Dim Form As frmMain = Start()

        Form.lbxTokens.SelectedItem = "Hello : Hello"
        Form.txtTranslation.Text = "Salut"
        ' Hello already has a French line and is replaced in place; Send has none and is added at
        ' the end, so Inbox stays between them.
        Form.cmdUpdate.PerformClick()
        Form.lbxTokens.SelectedItem = "Send : Send"
        Form.txtTranslation.Text = "Envoyer"
        Form.cmdUpdate.PerformClick()

        Assert.Equal(Token("Hello", "Salut") & Token("Inbox", "Boîte") & Token("Send", "Envoyer"), Read("WebMail-default.net-tokens-fr.map"))
    End Sub

    <Fact>
    Public Sub AddTokenAppendsItToTheMapAndTheList()
        Dim Form As frmMain = Start()
        ' A map whose last line has no line end gets one before the new token.
        Write("WebMail-default.net-tokens.map", Token("Hello", "Hello").TrimEnd())
        ' Fills in and confirms the Add Token dialog that the button opens.
        Ui.Answer(Function(Open) TypeOf Open Is frmAddToken,
                  Sub(Open)
                      Dim Dialog As frmAddToken = DirectCast(Open, frmAddToken)
                      Dialog.txtTokenName.Text = "Reply"
                      Dialog.txtTokenValue.Text = "Reply to all"
                      Dialog.cmdAction.PerformClick()
                  End Sub)

        Form.cmdAddToken.PerformClick()

        ' Exactly one CRLF separates Hello from Reply, and the new token shows in the list as name
        ' : value.
        Assert.Equal(Token("Hello", "Hello") & Token("Reply", "Reply to all"), Read("WebMail-default.net-tokens.map"))
        Assert.Contains("Reply : Reply to all", Texts(Form.lbxTokens.Items))
    End Sub

    ''' <summary>
    ''' Yes removes Inbox from the map and the French map, No from the map only, and Cancel leaves
    ''' both untouched.
    ''' </summary>
    <Theory>
    <InlineData(DialogResult.Yes, False, False)>
    <InlineData(DialogResult.No, False, True)>
    <InlineData(DialogResult.Cancel, True, True)>
    Public Sub RemoveTokenTakesItFromTheMapAndOnYesFromEveryTranslation(ByVal Choice As DialogResult, ByVal StaysInMap As Boolean, ByVal StaysTranslated As Boolean)
        Dim Form As frmMain = Start()
        Dim Asked As Func(Of String) = Nothing
        ' Removing opens the same frmAddToken dialog; its action button confirms, after which the
        ' question about translated files is answered with Choice.
        Ui.Answer(Function(Open) TypeOf Open Is frmAddToken,
                  Sub(Open)
                      Asked = AnswerMessage(Choice)
                      DirectCast(Open, frmAddToken).cmdAction.PerformClick()
                  End Sub)

        Form.lbxTokens.SelectedItem = "Inbox : Inbox"
        Form.cmdRemoveToken.PerformClick()

        Assert.Equal("Also remove this token from all translated language files?", Asked())
        Assert.Equal(StaysInMap, Read("WebMail-default.net-tokens.map").Contains("[ME_TXT-Inbox]"))
        Assert.Equal(StaysTranslated, Read("WebMail-default.net-tokens-fr.map").Contains("[ME_TXT-Inbox]"))
        ' Whatever the choice, the other tokens' translations stay.
        Assert.Contains("[ME_TXT-Hello]", Read("WebMail-default.net-tokens-fr.map"))
        Assert.Equal(StaysInMap, Texts(Form.lbxTokens.Items).Contains("Inbox : Inbox"))

        ' Add Token afterwards starts with empty boxes that take what is typed.
        Dim Opened As String = Nothing
        Ui.Answer(Function(Open) TypeOf Open Is frmAddToken,
                  Sub(Open)
                      Dim Dialog As frmAddToken = DirectCast(Open, frmAddToken)
                      Opened = Dialog.txtTokenName.Text & Dialog.txtTokenValue.Text & Dialog.txtTokenName.ReadOnly & Dialog.txtTokenValue.ReadOnly
                      Dialog.txtTokenName.Text = "Reply"
                      Dialog.txtTokenValue.Text = "Reply"
                      Dialog.cmdAction.PerformClick()
                  End Sub)
        Form.cmdAddToken.PerformClick()
        ' Two empty boxes concatenate to nothing, leaving the two ReadOnly flags: "" & "" &
        ' "False" & "False" gives FalseFalse.
        Assert.Equal("FalseFalse", Opened)
        ' The new token lands after the last line, Title, even when Inbox was removed from the
        ' middle.
        Assert.EndsWith(Token("Title", "Web Mail") & Token("Reply", "Reply"), Read("WebMail-default.net-tokens.map"))
    End Sub

    <Fact>
    Public Sub AddNewLanguageAddsItAndItsCodeToChooseFrom()
        Dim Form As frmMain = Start()
        Ui.Answer(Function(Open) TypeOf Open Is frmAddLanguage,
                  Sub(Open)
                      Dim Dialog As frmAddLanguage = DirectCast(Open, frmAddLanguage)
                      Dialog.txtLanguage.Text = "Spanish"
                      Dialog.txtAbbrev.Text = "es"
                      Dialog.cmdOK.PerformClick()
                  End Sub)

        Form.mnuNewLanguage.PerformClick()

        Assert.Equal({"French", "German", "Spanish"}, Texts(Form.lstLanguages.Items))
        ' The added language becomes the selected one.
        Assert.Equal("Spanish", Form.lstLanguages.Text)
        ' The lookup is given lowercase spanish and still finds the code es.
        Assert.Equal("es", EnumerateLanguageID("WebMail", "spanish", "default.net"))
    End Sub

    <Fact>
    Public Sub ApplyTranslationGeneratesTheLanguagesPagesAndListsIt()
        Dim Form As frmMain = Start()
        Dim Said As Func(Of String) = AnswerMessage(DialogResult.OK)

        ' Generates pages for the selected language, French, into lang/fr.
        Form.cmdApply.PerformClick()

        Assert.Equal("Translated web pages were generated sucessfully for French language.", Said())
        ' Untranslated tokens keep their English values; every page below the folder is done.
        Assert.Equal("<title>Web Mail</title>Bonjour Boîte Bonjour", Read("NETWebMail/default/lang/fr/index.htm"))
        Assert.Equal("<a>Log out</a>", Read("NETWebMail/default/lang/fr/sub/logout.htm"))
        Assert.Contains("[ME_TXT-Hello]", Read("NETWebMail/default/lang/EN/index.htm"))
        ' The applied language is recorded in the application's languages file in the same name,
        ' tab, code form.
        Assert.Equal("French" & vbTab & "fr" & vbCrLf, Read("WebMail-languages.txt"))
        ' Hello's position in the French name list indexes ReplacementStats, which counts its two
        ' replacements in index.htm.
        Assert.Equal(2, ReplacementStats(Array.IndexOf(Of Object)(ArrayOfNames(), "[ME_TXT-Hello]")))
    End Sub

    Private Shared Function ArrayOfNames() As Object()
        Dim Names() As String = Nothing, Values() As String = Nothing
        LoadLanguageTokensIntoArrays("WebMail", "default.net", "French", Names, Values)
        Return Names
    End Function

    <Fact>
    Public Sub TheCommandLineMergesWithoutAWindow()
        ' Runs the built program under mono with application, base and language as arguments;
        ' German has no map, so every token gets its English value.
        Dim Run As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TorleNo.exe") & """ WebMail default.net German") With {.UseShellExecute = False})
        ' Fails rather than hangs if the program does not finish within a minute.
        Assert.True(Run.WaitForExit(60000))

        Assert.Equal(0, Run.ExitCode)
        Assert.Equal("<title>Web Mail</title>Hello Inbox Hello", Read("NETWebMail/default/lang/de/index.htm"))
    End Sub

    <Fact>
    Public Sub FetchReplacesTheLanguagesMapAfterYes()
        Dim Form As frmMain = Start()
        ' Port 0 lets the system pick a free port, read back when building the URL.
        Dim Server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Server.Start()
        Dim Requested As String = Nothing
        ' Serves one connection on a pool thread: keeps the request line and replies with a single
        ' French map line as the body.
        Threading.ThreadPool.QueueUserWorkItem(
            Sub()
                Using Client As Net.Sockets.TcpClient = Server.AcceptTcpClient(), Stream As Net.Sockets.NetworkStream = Client.GetStream()
                    Requested = New StreamReader(Stream).ReadLine()
                    Dim Reply As Byte() = Text.Encoding.UTF8.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & Token("Hello", "Allô"))
                    Stream.Write(Reply, 0, Reply.Length)
                End Using
            End Sub)
        SetSetting("Token Update URL", "http://127.0.0.1:" & CType(Server.LocalEndpoint, Net.IPEndPoint).Port & "/Tools/")

        ' Answering No to the question skips the download, so no request arrives.
        AnswerMessage(DialogResult.No)
        Form.mnuFetchDefault.PerformClick()
        Assert.Null(Requested)

        AnswerMessage(DialogResult.Yes)
        Form.mnuFetchDefault.PerformClick()
        ' The request path is the URL's path followed by the application, bases, the base,
        ' Languages and the selected language's map name.
        Assert.Equal("GET /Tools/WebMail/bases/default.net/Languages/WebMail-default.net-tokens-fr.map HTTP/1.1", Requested)
        ' The body replaces the whole French map, so Inbox's translation is gone.
        Assert.Equal(Token("Hello", "Allô"), Read("WebMail-default.net-tokens-fr.map"))

        ' Nothing answers there any more.
        Server.Stop()
        AnswerMessage(DialogResult.Yes)
        ' With the listener stopped the connection fails, and the resulting message is read
        ' through Failed.
        Dim Failed As Func(Of String) = AnswerMessage(DialogResult.OK, "Unable")
        Form.mnuFetchDefault.PerformClick()
        Assert.Equal("Unable to fetch language token", Failed())
    End Sub

    ''' <summary>
    ''' A one-message SMTP server on this machine's port 25 that keeps the message it is sent.
    ''' </summary>
    Private Class MailCatcher
        ''' <summary>
        ''' Fixed at port 25 on loopback, which the program reaches with the server name 127.0.0.1.
        ''' </summary>
        Private ReadOnly Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 25)
        ''' <summary>
        ''' Set from the pool thread once the DATA block ends; read by the test after sending.
        ''' </summary>
        Public Message As String

        Public Sub New()
            Listener.Start()
            Threading.ThreadPool.QueueUserWorkItem(AddressOf Serve)
        End Sub

        ''' <summary>
        ''' A minimal SMTP exchange: greet with 220, answer each command with 250, on DATA reply 354
        ''' and gather lines up to the lone dot, then acknowledge with 250; QUIT or a closed
        ''' connection ends with 221, and the listener stops after this one client.
        ''' </summary>
        Private Sub Serve(ByVal State As Object)
            Using Client As Net.Sockets.TcpClient = Listener.AcceptTcpClient(), Stream As Net.Sockets.NetworkStream = Client.GetStream()
                Dim Reader As New StreamReader(Stream), Writer As New StreamWriter(Stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                Dim Line As String = Nothing
                Writer.WriteLine("220 ready")
                Do
                    Line = Reader.ReadLine()
                    ' ReadLine gives Nothing when the client closes without QUIT.
                    If Line Is Nothing OrElse Line.StartsWith("QUIT") Then Exit Do
                    If Line.StartsWith("DATA") Then
                        Writer.WriteLine("354 go on")
                        Dim Text As New Text.StringBuilder
                        Line = Reader.ReadLine()
                        ' Lines are kept as sent; the terminating dot is not included.
                        Do Until Line = "."
                            Text.AppendLine(Line)
                            Line = Reader.ReadLine()
                        Loop
                        Message = Text.ToString()
                    End If
                    Writer.WriteLine("250 ok")
                Loop
                Writer.WriteLine("221 bye")
            End Using
            Listener.Stop()
        End Sub
    End Class

    <Fact>
    Public Sub SubmitActiveTranslationMailsTheBaseAndLanguageMaps()
        Dim Form As frmMain = Start()
        Dim Mail As New MailCatcher
        SetSetting("Submission SMTP Server", "127.0.0.1")
        Dim Attachments As String = Nothing, Sent As Func(Of String) = Nothing
        Ui.Answer(Function(Open) TypeOf Open Is frmSend,
                  Sub(Open)
                      Dim Dialog As frmSend = DirectCast(Open, frmSend)
                      Attachments = Dialog.txtAttachments.Text
                      Dialog.txtFrom.Text = "translator@example.org"
                      ' Two message boxes follow the click, in order: the send question, answered
                      ' Yes, and the success report.
                      AnswerMessage(DialogResult.Yes, "Send the translated")
                      Sent = AnswerMessage(DialogResult.OK, "Language token")
                      Dialog.cmdSend.PerformClick()
                  End Sub)

        Form.mnuSubmitActive.PerformClick()

        ' The base map comes first, then the selected language's map, joined by comma and space.
        Assert.Equal("WebMail-default.net-tokens.map, WebMail-default.net-tokens-fr.map", Attachments)
        Assert.Equal("Language token file(s) submitted successfully to CylaTia", Sent())
        Assert.Contains("Subject: [Language Token File Submission]: WebMail - default.net (French)", Mail.Message)
        Assert.Contains("filename=WebMail-default.net-tokens.map", Mail.Message)
        Assert.Contains("filename=WebMail-default.net-tokens-fr.map", Mail.Message)

        ' The maps are free to be written again.
        Form.lbxTokens.SelectedItem = "Hello : Hello"
        Form.txtTranslation.Text = "Salut"
        Form.cmdUpdate.PerformClick()
        Assert.StartsWith(Token("Hello", "Salut"), Read("WebMail-default.net-tokens-fr.map"))
    End Sub

    <Fact>
    Public Sub SendChecksTheAddressesAsksAndReportsAFailure()
        Dim Form As frmMain = Start()
        SetSetting("Submission SMTP Server", "127.0.0.1")
        Dim Said As New List(Of String), StaysOpen As Boolean
        Ui.Answer(Function(Open) TypeOf Open Is frmSend,
                  Sub(Open)
                      Dim Dialog As frmSend = DirectCast(Open, frmSend)
                      ' Each pair is tried in turn with the question answered No: To is checked
                      ' before From, an empty field gives the shorter message while someone, a@,
                      ' me and me@ give the Invalid ones, and only the last pair reaches the send
                      ' question.
                      For Each Attempt As String() In {New String() {"", "me@example.org"}, New String() {"someone", "me@example.org"}, New String() {"a@", "me@example.org"},
                                                       New String() {"a@b", ""}, New String() {"a@b", "me"}, New String() {"a@b", "me@"}, New String() {"a@b", "me@example.org"}}
                          Dialog.txtTo.Text = Attempt(0)
                          Dialog.txtFrom.Text = Attempt(1)
                          Dim Message As Func(Of String) = AnswerMessage(DialogResult.No)
                          Dialog.cmdSend.PerformClick()
                          Said.Add(Message())
                      Next
                      ' Yes with no mail server to take it.
                      AnswerMessage(DialogResult.Yes, "Send the translated")
                      Dim Failure As Func(Of String) = AnswerMessage(DialogResult.OK, "Could not")
                      Dialog.cmdSend.PerformClick()
                      Said.Add(Failure())
                      ' Captured before Cancel: a failed send leaves the dialog open.
                      StaysOpen = Dialog.Visible
                      Dialog.cmdCancel.PerformClick()
                  End Sub)

        Form.mnuSubmitActive.PerformClick()

        Assert.Equal({"Please specify a valid email address for the 'To' field.",
                      "Invalid recipient address. Please specify a valid email address for the 'To' field.",
                      "Invalid recipient address. Please specify a valid email address for the 'To' field.",
                      "Please specify a valid email address for the 'From' field.",
                      "Invalid sender address. Please specify a valid email address for the 'From' field.",
                      "Invalid sender address. Please specify a valid email address for the 'From' field.",
                      "Send the translated token file(s) to CylaTia?"}, Said.Take(7).ToArray)
        Assert.StartsWith("Could not send email: ", Said(7))
        Assert.True(StaysOpen)
    End Sub

    <Fact>
    Public Sub SubmitAllTranslationsAttachesEveryMapOfTheBaseOrSaysThereAreNone()
        Dim Form As frmMain = Start()
        Dim Attachments As String = Nothing
        Ui.Answer(Function(Open) TypeOf Open Is frmSend,
                  Sub(Open)
                      Attachments = DirectCast(Open, frmSend).txtAttachments.Text
                      DirectCast(Open, frmSend).cmdCancel.PerformClick()
                  End Sub)

        Form.menuSubmitAll.PerformClick()
        ' Attachment order is not asserted, so the names are sorted ordinally; the -fr name comes
        ' first because - is below . in code order.
        Assert.Equal({"WebMail-default.net-tokens-fr.map", "WebMail-default.net-tokens.map"}, Split(Attachments, ", ").OrderBy(Function(Name) Name, StringComparer.Ordinal).ToArray)

        ' mondo has no maps at all, so Submit All only reports that.
        Form.lstBases.SelectedItem = "mondo.net"
        Dim Said As Func(Of String) = AnswerMessage(DialogResult.OK)
        Form.menuSubmitAll.PerformClick()
        Assert.Equal("No translated files for the mondo.net base were available to send.", Said())
    End Sub

    <Fact>
    Public Sub AboutQuitAndExit()
        Dim Form As frmMain = Start()
        Dim Said As Func(Of String) = AnswerMessage(DialogResult.OK)
        Form.mnuHelpAbout.PerformClick()
        Assert.Equal("CylaTia Language Translation Utility (Version 3.0)", Said())

        ' Quit and File Exit each close and dispose the window; Start then gets a fresh default
        ' instance.
        Form.cmdQuit.PerformClick()
        Assert.True(Form.IsDisposed)

        Form = Start()
        Form.mnuFileExit.PerformClick()
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ListItemsAndSubStrings()
        ' Items are counted from 1; asking for item 4 of three gives an empty string.
        Assert.Equal("b", GetListItem("a;b;c", ";", 2))
        Assert.Equal("", GetListItem("a;b;c", ";", 4))
        ' The double space still yields default.net as item 2, so runs of the delimiter count as
        ' one here.
        Assert.Equal("default.net", GetListItemEx("WebMail  default.net French", " ", 2))
        ' Duplicates are found ignoring case; the first spelling and the input's separator are
        ' kept.
        Assert.Equal("x@y.org;a@b.org", GetUniqueAddressList("X@y.org;a@b.org;x@Y.org"))
        Assert.Equal("x@y.org,a@b.org", GetUniqueAddressList("x@y.org,a@b.org,a@b.org"))
        Assert.Equal("ba@b.org;c@d.org;a@b.org", GetUniqueAddressList("ba@b.org;c@d.org;a@b.org"))

        ' The start marker matches ignoring case; without an end marker the rest of the text is
        ' returned, without a start marker an empty string.
        Assert.Equal("mid", GetSubString("<A>mid</a>rest", "<a>", "</a>"))
        Assert.Equal("tail", GetSubString("<a>tail", "<a>", "</a>"))
        Assert.Equal("", GetSubString("none", "<a>", "</a>"))
        ' Only the text between the markers is replaced; the markers and the rest stay.
        Assert.Equal("<a>new</a>rest", SetSubStringValue("<a>old</a>rest", "<a>", "</a>", "new"))
    End Sub

End Class
