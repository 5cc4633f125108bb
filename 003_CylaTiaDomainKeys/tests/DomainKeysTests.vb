Imports CylaTia.Administration.ValueTable
Imports Microsoft.Win32
Imports Program = CylaTia.DomainKeys.My.MyProject

''' <summary>
''' xUnit makes a new instance for each test, so each test gets fresh folders and registry values
''' from the constructor. Dispose then closes the main form that the test showed.
''' </summary>
Public Class DomainKeysTests
    Implements IDisposable

    Private ReadOnly Configuration As String = NewFolder()
    ''' <summary>
    ''' Start sets Shown, so that Dispose can close whichever main form the test opened last.
    ''' </summary>
    Private Shown As frmDKSetup

    Public Sub New()
        Dim Application As String = NewFolder()
        ' Each POSTOFFICES.TAB row is a postoffice name followed by its domains, tab-separated. So
        ' Main has two domains and Second has one.
        File.WriteAllLines(Path.Combine(Configuration, "POSTOFFICES.TAB"), {"Main" & vbTab & "example.com" & vbTab & "example.org", "Second" & vbTab & "second.net"})
        ' The program under test finds its folders through the two registry values below, and
        ' openssl.exe is placed in the application folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "openssl.exe"), Path.Combine(Application, "openssl.exe"))
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia", "Application Directory", Application)
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\CylaTia\CylaTia", "Configuration Directory", Configuration)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Shown IsNot Nothing Then Shown.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the program's main form as its start does; Choose answers the domain dialog.
    ''' </summary>
    Private Function Start(ByVal Choose As Action(Of frmDomainSelect)) As frmDKSetup
        ' Answer polls with a timer, so it must be set up before Show. Show opens the domain
        ' dialog and returns only once that dialog has been answered.
        Ui.Answer(Function(Open) TypeOf Open Is frmDomainSelect, Sub(Open) Choose(DirectCast(Open, frmDomainSelect)))
        ' Program.Forms gives the main form's default instance. NewSelectorChecksTheNameAndKeySize
        ' sets that same instance's domain directly.
        Shown = Program.Forms.frmDKSetup
        Shown.Show()
        Return Shown
    End Function

    Private Function Start(ByVal Domain As String) As frmDKSetup
        Return Start(Sub(Dialog)
                         ' Picks the domain by its text, then confirms the dialog.
                         Dialog.lstDomains.SelectedItem = Domain
                         Dialog.cmdOkay.PerformClick()
                     End Sub)
    End Function

    Private Function KeyFile(ByVal Selector As String) As String
        ' Key files live in a DKIM subfolder of the configuration folder, named after the selector
        ' and the domain.
        Return Path.Combine(Configuration, "DKIM", Selector & "-example.org.key")
    End Function

    Private Shared Function OpenSsl(ByVal Arguments As String) As Byte()
        ' Output is copied as raw bytes from the underlying stream because DER output is binary,
        ' which a text reader would alter. It is read in full before WaitForExit, so a filled pipe
        ' cannot hold the child process up.
        Dim Run As New Process With {.StartInfo = New ProcessStartInfo("openssl", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        Run.Start()
        Dim Output As New MemoryStream
        Run.StandardOutput.BaseStream.CopyTo(Output)
        Run.WaitForExit()
        Return Output.ToArray
    End Function

    ''' <summary>
    ''' Writes rows of the domain's DKIM table, each given as property, value, property, value...
    ''' </summary>
    Private Shared Sub StoreRows(ByVal ParamArray Rows()() As String)
        Dim Handle As Long
        ValueTable_OpenConfigFile("DKIM-example.org.SYS", Handle)
        For Each Row As String() In Rows
            ValueTable_AddRow(Handle)
            ' Step 2 walks the flat row as name/value pairs. For example, {"TYPE", "Options",
            ' "SIGN", "1"} sets TYPE and SIGN on the row just added.
            For Index As Integer = 0 To Row.Length - 1 Step 2
                ValueTable_SetStringProperty(Row(Index), Row(Index + 1), Handle)
            Next
        Next
        ' Save comes before Close, so the added rows reach the file.
        ValueTable_Save(Handle)
        ValueTable_Close(Handle)
    End Sub

    ''' <summary>
    ''' A property of the row of the domain's DKIM table where Name has Value: empty when the row lacks it, Nothing without such a row.
    ''' </summary>
    Private Shared Function Stored(ByVal Name As String, ByVal Value As String, ByVal PropertyName As String) As String
        Dim Handle As Long, Found As String = Nothing
        ValueTable_OpenConfigFile("DKIM-example.org.SYS", Handle)
        ' Only a return of 1 from the row search counts as found. Otherwise Found stays Nothing,
        ' which the tests use to tell a missing row from an empty property.
        If ValueTable_SetRowByPropValue(Name, Value, Handle) = 1 Then ValueTable_GetStringProperty(PropertyName, Found, False, Handle)
        ValueTable_Close(Handle)
        Return Found
    End Function

    ''' <summary>
    ''' Stores a selector with a key file of its own, as New selector and Update leave it.
    ''' </summary>
    Private Sub StoreSelectorWithKey(ByVal Selector As String, ByVal DnsText As String)
        ' The Options row is added only when none exists, so a second selector does not add a
        ' second Options row.
        If Stored("TYPE", "Options", "TYPE") Is Nothing Then StoreRows({"TYPE", "Options"})
        StoreRows({"SELECTORNAME", Selector, "TYPE", "Selector", "DNS-TXT", DnsText})
        Directory.CreateDirectory(Path.Combine(Configuration, "DKIM"))
        ' genrsa writes a 1024-bit RSA private key to the selector's key file. The p= tag is later
        ' built from this file.
        OpenSsl("genrsa -out " & KeyFile(Selector) & " 1024")
    End Sub

    <Fact>
    Public Sub TheDomainDialogListsPostofficesAndDomainsAndOpensTheChosenOne()
        ' Results are captured inside the dialog handler and checked after Start returns, because
        ' the handler runs on a timer tick inside the dialog's own loop.
        Dim Postoffices As String() = Nothing, AllDomains As String() = Nothing, SecondDomains As String() = Nothing
        Dim Prompt As Func(Of String) = Nothing
        Dim Form As frmDKSetup = Start(Sub(Dialog)
                                           Postoffices = Texts(Dialog.lstPostoffice.Items)
                                           AllDomains = Texts(Dialog.lstDomains.Items)
                                           Dialog.lstPostoffice.SelectedItem = "Second"
                                           SecondDomains = Texts(Dialog.lstDomains.Items)
                                           ' With no domain chosen, OK shows the prompt, which the
                                           ' already-armed AnswerMessage dismisses, and the dialog
                                           ' stays open. The next OK, with Second's only domain
                                           ' picked, goes through.
                                           Dialog.lstDomains.SelectedIndex = -1
                                           Prompt = AnswerMessage(DialogResult.OK)
                                           Dialog.cmdOkay.PerformClick()
                                           Dialog.lstDomains.SelectedIndex = 0
                                           Dialog.cmdOkay.PerformClick()
                                       End Sub)

        ' "*" heads the postoffice list, and before any choice the domain list holds all three
        ' domains. Picking Second narrows that list to its one domain.
        Assert.Equal({"*", "Main", "Second"}, Postoffices)
        Assert.Equal({"example.com", "example.org", "second.net"}, AllDomains)
        Assert.Equal({"second.net"}, SecondDomains)
        Assert.Equal("Please select the domain for which you wish to configure DomainKeys", Prompt())
        Assert.Equal("second.net", Form.g_currentDomain)
        Assert.True(Form.Visible)
    End Sub

    <Fact>
    Public Sub CancelInTheDomainDialogEnds()
        ' After the dialog is cancelled, the main form is left hidden once Show returns.
        Dim Form As frmDKSetup = Start(Sub(Dialog) Dialog.cmdCancel.PerformClick())
        Assert.False(Form.Visible)
    End Sub

    <Fact>
    Public Sub TheDomainsSavedOptionsAndSelectorsAreLoaded()
        ' Options values are stored as text. SIGN "1" ticks signing, and LIMITBODYHASHLENGTH "500"
        ' both ticks the body-length box and sets its limit to 500.
        StoreRows({"TYPE", "Options", "SIGN", "1", "HASHALGORITHM", "rsa-sha1", "HEADERCANONICALIZATION", "simple", "BODYCANONICALIZATION", "relaxed",
                   "LIMITBODYHASHLENGTH", "500", "INCLUDEUSERIDENTITY", "1", "ACTIVESELECTOR", "s2"})
        ' TYPE tells selector rows apart from the Options row. The selectors are listed in the
        ' order their rows were stored.
        StoreRows({"SELECTORNAME", "s1", "TYPE", "Selector"}, {"SELECTORNAME", "s2", "TYPE", "Selector"})

        Dim Form As frmDKSetup = Start("example.org")

        Assert.True(Form.chkSignOutgoing.Checked)
        Assert.Equal("rsa-sha1", Form.lstEncryptAlgorithm.SelectedItem)
        Assert.True(Form.optHeaderSimple.Checked)
        Assert.True(Form.optBodyRelaxed.Checked)
        Assert.True(Form.chkBodyLength.Checked)
        Assert.Equal(500D, Form.numBodyLengthLimit.Value)
        Assert.True(Form.chkUserIdentity.Checked)
        Assert.Equal({"s1", "s2"}, Texts(Form.lstSelectors.Items))
    End Sub

    <Fact>
    Public Sub ANewSelectorGetsAKeyARowAndItsDnsText()
        Dim Form As frmDKSetup = Start("example.org")
        ' The NewSelector handler is armed before the click that opens that dialog.
        Ui.Answer(Function(Open) TypeOf Open Is NewSelector,
                  Sub(Open)
                      Dim Dialog As NewSelector = DirectCast(Open, NewSelector)
                      Dialog.txtSelectorName.Text = "s1"
                      Dialog.optKeySize.SelectedItem = "1024"
                      Dialog.cmdOK.PerformClick()
                  End Sub)

        Form.cmdNewSelector.PerformClick()

        Assert.Equal({"s1"}, Texts(Form.lstSelectors.Items))
        Assert.True(File.Exists(KeyFile("s1")))
        Assert.Equal("Selector", Stored("SELECTORNAME", "s1", "TYPE"))
        ' The stored DNS-TXT holds only the version tag. The p= tag appears only in the output
        ' shown below.
        Assert.Equal("v=DKIM1; ", Stored("SELECTORNAME", "s1", "DNS-TXT"))
        ' The update that New selector runs gives a new domain's table its Options row.
        Assert.Equal("", Stored("TYPE", "Options", "ACTIVESELECTOR"))
        ' The p= tag holds the public key in one line: the base64 of its DER form.
        Dim PublicKey As String = Convert.ToBase64String(OpenSsl("rsa -in " & KeyFile("s1") & " -pubout -outform DER"))
        ' The output is the stored text followed by p=, the key and a closing semicolon, with no
        ' space before it.
        Assert.Equal("v=DKIM1; p=" & PublicKey & ";", Form.txtOutput.Text)
    End Sub

    <Fact>
    Public Sub NewSelectorChecksTheNameAndKeySize()
        StoreRows({"SELECTORNAME", "taken", "TYPE", "Selector"})
        ' The dialog is tested on its own, so the domain for its existing-name check is set on the
        ' main form's default instance.
        Program.Forms.frmDKSetup.g_currentDomain = "example.org"
        Dim Dialog As New NewSelector
        Dialog.Show()

        ' Each attempt gives a name, a key size and the expected message. A semicolon, a backslash
        ' or a leading space all fail the same name check, and an existing selector's name is
        ' refused.
        For Each Attempt As String() In {New String() {"", "1024", "Please enter a name for the selector"},
                                         New String() {"a;b", "1024", "The selector name must be a valid filename without semi-colons or leading/trailing spaces."},
                                         New String() {"x\y", "1024", "The selector name must be a valid filename without semi-colons or leading/trailing spaces."},
                                         New String() {" s1", "1024", "The selector name must be a valid filename without semi-colons or leading/trailing spaces."},
                                         New String() {"s1", Nothing, "Please choose a key size"},
                                         New String() {"taken", "1024", "That selector already exists: please choose a different name."}}
            Dialog.txtSelectorName.Text = Attempt(0)
            ' Nothing clears the key size choice, which triggers the key size check.
            Dialog.optKeySize.SelectedItem = Attempt(1)
            ' A fresh handler is armed on each pass, because Answer stops polling after its first
            ' match. Each refused attempt must leave the dialog open.
            Dim Said As Func(Of String) = AnswerMessage(DialogResult.OK)
            Dialog.cmdOK.PerformClick()
            Assert.Equal(Attempt(2), Said())
            Assert.True(Dialog.Visible)
        Next

        Dialog.txtSelectorName.Text = "s1"
        Dialog.optKeySize.SelectedItem = "1024"
        Dialog.cmdOK.PerformClick()
        Assert.Equal(DialogResult.OK, Dialog.DialogResult)
        Dialog.Dispose()
        ' Start was never called here, so Shown is unset. The default main form instance created
        ' above is therefore disposed here.
        Program.Forms.frmDKSetup.Dispose()
    End Sub

    <Fact>
    Public Sub SelectingASelectorShowsItsSettingsAndDnsTextWithTheKey()
        ' s2 is the active selector, so only s2 ticks the active box when selected.
        StoreRows({"TYPE", "Options", "ACTIVESELECTOR", "s2"})
        ' t=y ticks test mode and g=abc fills the granularity box. From n=a=b the notes show only
        ' "a", the text between the first and second "=".
        StoreSelectorWithKey("s1", "v=DKIM1; t=y; g=abc; n=a=b; ")
        StoreSelectorWithKey("s2", "v=DKIM1; ")
        Dim Form As frmDKSetup = Start("example.org")

        Form.lstSelectors.SelectedItem = "s1"
        Assert.True(Form.chkTestMode.Checked)
        Assert.Equal("abc", Form.txtGranularity.Text)
        Assert.Equal("a", Form.txtNotes.Text)
        Assert.False(Form.chkActiveSelector.Checked)
        ' The output appends the p= tag to the stored text. A 1024-bit public key in base64 runs
        ' to more than 200 characters.
        Assert.Matches("^v=DKIM1; t=y; g=abc; n=a=b; p=[A-Za-z0-9+/]{200,}=*;$", Form.txtOutput.Text)

        Form.lstSelectors.SelectedItem = "s2"
        Assert.False(Form.chkTestMode.Checked)
        Assert.Equal("", Form.txtNotes.Text)
        Assert.True(Form.chkActiveSelector.Checked)
    End Sub

    <Fact>
    Public Sub UpdateStoresTheSelectorsSettingsAndTheActiveSelector()
        StoreSelectorWithKey("s1", "v=DKIM1; ")
        Dim Form As frmDKSetup = Start("example.org")

        ' The selector controls are open while signing is on.
        Form.chkSignOutgoing.Checked = True
        ' Update rebuilds the DNS text from the controls in the order v, t, g, n. It also makes s1
        ' the active selector and names its key file in the Options row.
        Form.lstSelectors.SelectedItem = "s1"
        Form.chkTestMode.Checked = True
        Form.txtGranularity.Text = "*"
        Form.txtNotes.Text = "first key"
        Form.chkActiveSelector.Checked = True
        Form.cmdUpdate.PerformClick()

        Assert.Equal("v=DKIM1; t=y; g=*; n=first key; ", Stored("SELECTORNAME", "s1", "DNS-TXT"))
        Assert.Equal("s1", Stored("TYPE", "Options", "ACTIVESELECTOR"))
        ' KEYFILE holds only the file name, not its folder.
        Assert.Equal("s1-example.org.key", Stored("TYPE", "Options", "KEYFILE"))
        Assert.StartsWith("v=DKIM1; t=y; g=*; n=first key; p=", Form.txtOutput.Text)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheKeyFileAndRowOnlyAfterYes()
        ' The Options row names s1 as active along with its key file, so deleting s1 must clear
        ' both.
        StoreRows({"TYPE", "Options", "ACTIVESELECTOR", "s1", "KEYFILE", "s1-example.org.key"})
        StoreSelectorWithKey("s1", "v=DKIM1; ")
        Dim Form As frmDKSetup = Start("example.org")
        Form.chkSignOutgoing.Checked = True
        Form.lstSelectors.SelectedItem = "s1"

        ' Answering No leaves the key file in place. The second click, answered Yes, removes the
        ' file, the selector row and the list entry.
        Dim Asked As Func(Of String) = AnswerMessage(DialogResult.No)
        Form.cmdDeleteSelector.PerformClick()
        Assert.Equal("Are you sure you want to delete this selector?", Asked())
        Assert.True(File.Exists(KeyFile("s1")))

        AnswerMessage(DialogResult.Yes)
        Form.cmdDeleteSelector.PerformClick()
        Assert.False(File.Exists(KeyFile("s1")))
        Assert.Null(Stored("SELECTORNAME", "s1", "TYPE"))
        Assert.Empty(Form.lstSelectors.Items)
        ' It was the active selector: the options name none.
        Assert.Equal("", Stored("TYPE", "Options", "ACTIVESELECTOR"))
        Assert.Equal("", Stored("TYPE", "Options", "KEYFILE"))
    End Sub

    <Fact>
    Public Sub OKSavesTheOptionsButSigningNeedsAnActiveSelector()
        ' Signing is ticked below, but no selector is active yet.
        StoreSelectorWithKey("s1", "v=DKIM1; ")
        Dim Form As frmDKSetup = Start("example.org")
        Form.chkSignOutgoing.Checked = True
        Form.lstEncryptAlgorithm.SelectedItem = "rsa-sha256"
        Form.optHeaderSimple.Checked = True
        Form.chkBodyLength.Checked = True
        Form.numBodyLengthLimit.Value = 300

        Dim Refused As Func(Of String) = AnswerMessage(DialogResult.OK)
        Form.cmdOK.PerformClick()
        ' OK is refused with a message and the form stays open. SIGN reads "" because the Options
        ' row exists but has no SIGN property yet.
        Assert.Equal("One selector must be made active before outgoing messages can be signed.", Refused())
        Assert.True(Form.Visible)
        Assert.Equal("", Stored("TYPE", "Options", "SIGN"))

        ' Making s1 active and clicking Update lets the next OK save the options and close with
        ' OK.
        Form.lstSelectors.SelectedItem = "s1"
        Form.chkActiveSelector.Checked = True
        Form.cmdUpdate.PerformClick()
        Form.cmdOK.PerformClick()
        Assert.Equal(DialogResult.OK, Form.DialogResult)
        Assert.Equal("1", Stored("TYPE", "Options", "SIGN"))

        ' Opening the domain again reads back what OK saved: signing, the algorithm, the header
        ' choice, the limit and the active selector.
        Form = Start("example.org")
        Assert.True(Form.chkSignOutgoing.Checked)
        Assert.Equal("rsa-sha256", Form.lstEncryptAlgorithm.SelectedItem)
        Assert.True(Form.optHeaderSimple.Checked)
        Assert.Equal(300D, Form.numBodyLengthLimit.Value)
        Form.lstSelectors.SelectedItem = "s1"
        Assert.True(Form.chkActiveSelector.Checked)

        Form.cmdCancel.PerformClick()
        Assert.Equal(DialogResult.Cancel, Form.DialogResult)
    End Sub

End Class
