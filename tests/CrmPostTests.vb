Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The record, settings, Post Now, token and exit of the CRM parts 003 (Capsule), 005 (Zoho), 006 (Less) and 007 (Agile), through each
''' part's own Form1; Post Now goes to the stubs/crmapi stand-in, started for the test.
''' </summary>
Public Class CrmPostTests

    ' The credentials that the stand-in accepts. AgileToken is Base64 of "ann@acme.test:k3y".
    Const Capsule = "cap-tok", LessUser = "lu1", LessToken = "lt2", AgileWeb = "acme", Zoho = "zoho-tok"
    Const AgileToken = "YW5uQGFjbWUudGVzdDprM3k="

    ''' <summary>The stand-in: mono on crmapi.exe, on a free loopback port; Dispose stops it.</summary>
    Private Class CrmApi
        Implements IDisposable
        ''' <summary>
        ''' Url has no trailing slash and goes into each INI as apiurl. Records lies inside the work
        ''' folder, so each test starts without the file, and it is removed with that folder.
        ''' </summary>
        Public ReadOnly Url, Records As String
        ''' <summary>
        ''' The mono process running crmapi.exe. It serves until Dispose kills it.
        ''' </summary>
        Private ReadOnly server As Process

        ''' <summary>
        ''' Each test that builds one gets its own port and records file, so Theory cases never see
        ''' each other's records.
        ''' </summary>
        Public Sub New(work As WorkFolder)
            ' FreePort's probe has closed by now, so crmapi can bind the same port with its
            ' HttpListener.
            Dim port = FreePort()
            Url = "http://127.0.0.1:" & port
            Records = Path.Combine(work.Path, "records.txt")
            Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "crmapi.exe")
            ' The arguments must stay in the order crmapi reads as arg(0) to arg(7). The exe and
            ' records paths are quoted so a space in them stays one argument. The credentials are
            ' passed unquoted, so they must hold no spaces. Standard output is redirected so the
            ' next line can read the first line crmapi prints.
            server = Process.Start(New ProcessStartInfo("mono", String.Join(" ", """" & exe & """", port, """" & Records & """",
                Capsule, LessUser, LessToken, AgileWeb, AgileToken, Zoho)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' crmapi prints that line only after listener.Start. Without this read, a Post Now
            ' could reach the port before anything listens and fail as a refused connection.
            server.StandardOutput.ReadLine() ' "crmapi listening ...": it takes requests from now on
        End Sub

        ''' <summary>What the stand-in kept: one line per accepted record.</summary>
        Public Function Landed() As String
            ' crmapi creates the file on its first accepted record. A run where every record was
            ' refused therefore gives "", which the wrong-token cases assert.
            Return If(File.Exists(Records), File.ReadAllText(Records), "")
        End Function

        ''' <summary>
        ''' crmapi loops on GetContext and never ends by itself, so it is killed. WaitForExit lets
        ''' it release the records file before the Using block disposes the WorkFolder; api was
        ''' declared second, so it is disposed first.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            server.Kill()
            server.WaitForExit()
            server.Dispose()
        End Sub
    End Class

    ''' <summary>A loopback port that nothing listens on.</summary>
    Private Shared Function FreePort() As Integer
        ' Port 0 makes the OS choose an unused loopback port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        ' The port is read before Stop, while the probe still holds it; after Stop nothing listens
        ' there until crmapi or a client uses it.
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' There are 18 named keys, then USERFIELD1 to USERFIELD10, then USER1 to USER10, so 38 keys in
    ''' all. Lead gives each key its own name in lower case as its value. An expected record then
    ''' shows which key fed each output field; for example, Zoho's Mobile holds "phone2", so it
    ''' comes from PHONE2.
    ''' </summary>
    Private Shared ReadOnly LeadKeys As String() = "ACCOUNT COMPANY FIRSTNAME LASTNAME CONTACT ADDRESS1 CITY STATE ZIP LASTRESULT PHONE1 PHONE2 PHONE3 WEBSITE EMAIL TITLE FAX NOTE".Split(" "c) _
        .Concat(Enumerable.Range(1, 10).Select(Function(i) "USERFIELD" & i)).Concat(Enumerable.Range(1, 10).Select(Function(i) "USER" & i)).ToArray()

    ''' <summary>apilead.txt with every field holding its own key in lower case, except the empty one.</summary>
    Private Shared Sub Lead(work As WorkFolder, Optional empty As String = "")
        ' The default empty matches no key, so Lead(work) fills all 38. Lead(work, "EMAIL") writes
        ' "EMAIL=" and, for example, "COMPANY=company".
        work.Write("c:\powerdialer\bin\apilead.txt", {"[Data]"}.Concat(LeadKeys.Select(Function(k) k & "=" & If(k = empty, "", k.ToLower()))).ToArray())
    End Sub

    ''' <summary>The README's example lead, without custom field names, its first name outside ASCII.</summary>
    Private Shared Sub ExampleLead(work As WorkFolder)
        ' "José" is 4 characters but 5 UTF-8 bytes. The PostNow tests compare the landed line with
        ' the whole built record, so the record has to arrive intact.
        work.Write("c:\powerdialer\bin\apilead.txt", "[Data]", "FIRSTNAME=José", "LASTNAME=Lee", "COMPANY=Acme", "ADDRESS1=1 Main St", "CITY=Dover",
            "STATE=DE", "ZIP=19901", "PHONE1=5551234567", "EMAIL=ann@acme.example")
    End Sub

    ''' <summary>
    ''' Each line follows a [System] header, the section where the parts read token, user, web,
    ''' autoclose and apiurl.
    ''' </summary>
    Private Shared Sub Ini(work As WorkFolder, name As String, ParamArray lines() As String)
        work.Write("c:\powerdialer\bin\" & name, {"[System]"}.Concat(lines).ToArray())
    End Sub

    ''' <summary>Waits past Timer1's tick, which builds the record into the box, and returns it.</summary>
    Private Shared Function Built(record As TextBox) As String
        ' Reading the box before the tick would return its text before the record is built.
        Pump(1300)
        Return record.Text
    End Function

    ''' <summary>The custom fields of the lead as 006 and 007 write them.</summary>
    Private Shared Function Custom(format As String) As String
        ' With i from 1 to 10, "user{0}" yields user1 to user10 in order. In the Agile format,
        ' braces meant as JSON are doubled, {{ and }}, so String.Format keeps them.
        Return String.Concat(Enumerable.Range(1, 10).Select(Function(i) String.Format(format, i)))
    End Function

    ' The record that Timer1 builds from the lead, one field empty.

    <Fact>
    Public Sub Capsule_Record_EmptyFirstNameGetsPlaceholder()
        Using work As New WorkFolder()
            ' FIRSTNAME is the empty field. The expected firstName is "first name", not "", while
            ' every other field holds its key.
            Lead(work, "FIRSTNAME")
            Dim form As capsuleCrmapi.Form1 = StartPart(New capsuleCrmapi.My.MyApplication())
            ' Only some lead keys reach 003's record. Company, note, fax and the user fields do
            ' not appear. Country is always "USA", and about, title and the first address type are
            ' JSON null.
            Assert.Equal("{""party"":{""type"":""person"",""about"":null,""title"":null,""firstName"":""first name"",""lastName"":""lastname"",""jobTitle"":""title""," &
                """addresses"":[{""type"":null,""street"":""address1"",""city"":""city"",""state"":""state"",""zip"":""zip"",""Country"":""USA""}]," &
                """phoneNumbers"":[{""type"":""Work"",""number"":""phone1""},{""type"":""Home"",""number"":""phone2""},{""type"":""Mobile"",""number"":""phone3""}]," &
                """emailAddresses"":[{""type"":""Work"",""address"":""email""}]}}", Built(form.TextBox1))
        End Using
    End Sub

    <Fact>
    Public Sub Zoho_Record_EmptyEmail()
        Using work As New WorkFolder()
            ' With EMAIL empty, its FL element stays in the record with no text instead of being
            ' dropped.
            Lead(work, "EMAIL")
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            ' Lead Source and Industry do not come from the lead. Mobile repeats phone2, and
            ' Country holds one space. The ten user fields come after Description and carry
            ' USERFIELD values, not USER values.
            Assert.Equal("<Leads><row no=""1""><FL val=""Lead Source"">Dolphin Api</FL><FL val=""Company"">company</FL><FL val=""First Name"">firstname</FL>" &
                "<FL val=""Last Name"">lastname</FL><FL val=""Email""></FL><FL val=""Title"">title</FL><FL val=""Phone"">phone1</FL><FL val=""Home Phone"">phone2</FL>" &
                "<FL val=""Other Phone"">phone3</FL><FL val=""Fax"">fax</FL><FL val=""Mobile"">phone2</FL><FL val=""Lead Status"">lastresult</FL><FL val=""City"">city</FL>" &
                "<FL val=""Street"">address1</FL><FL val=""State"">state</FL><FL val=""Zip Code"">zip</FL><FL val=""Country""> </FL><FL val=""Website"">website</FL>" &
                "<FL val=""Industry""></FL><FL val=""Description"">note</FL>" & Custom("<FL val=""user{0}"">userfield{0}</FL>") & "</row></Leads>", Built(form.TextBox1))
        End Using
    End Sub

    <Fact>
    Public Sub Less_Record_EmptyCompany()
        Using work As New WorkFolder()
            ' With COMPANY empty, CompanyName becomes "" while the other fields stay filled.
            Lead(work, "COMPANY")
            Dim form As lesscrmapi.Form1 = StartPart(New lesscrmapi.My.MyApplication())
            ' Birthday is today's date in MM-dd-yyyy, not a lead field, so the expected text is
            ' built from Now when the assertion runs. The custom fields are user1 to user10, then
            ' Last Result, Fax and Contact.
            Assert.Equal("{""FullName"":""firstname lastname"",""CompanyName"":"""",""Email"":[{""Text"":""email"",""Type"":""Work""}]," &
                """Phone"":[{""Text"":""phone1"",""Type"":""Work""},{""Text"":""phone2"",""Type"":""Work""},{""Text"":""phone3"",""Type"":""Work""}]," &
                """Address"":[{"",Street"":""0"",""Street"":""address1"",""City"":""city"",""State"":""state"",""Zip"":""zip"",""Country"":""USA"",""Type"":""Work""}]," &
                """Title"":""title"",""Website"":[{""Text"":""website""}],""Birthday"":""" & Format(Now, "MM-dd-yyyy") & """,""BackgroundInfo"":""note""," &
                """CustomFields"":{" & Custom("""user{0}"":""userfield{0}"",") & """Last Result"":""lastresult"",""Fax"":""fax"",""Contact"":""contact""}}", Built(form.TextBox1))
        End Using
    End Sub

    <Fact>
    Public Sub Agile_Record_EmptyTitle()
        Using work As New WorkFolder()
            Lead(work, "TITLE")
            Dim form As agilecrmapi.Form1 = StartPart(New agilecrmapi.My.MyApplication())
            ' The title property keeps its name with an empty value. image holds the text "null",
            ' not JSON null. The address is a JSON object written as an escaped string inside the
            ' value field.
            Assert.Equal("{""properties"":[{""type"":""SYSTEM"",""name"":""first_name"",""value"":""firstname""},{""type"":""SYSTEM"",""name"":""last_name"",""value"":""lastname""}," &
                "{""type"":""SYSTEM"",""name"":""image"",""value"":""null""},{""type"":""SYSTEM"",""name"":""company"",""value"":""company""}," &
                "{""name"":""email"",""value"":""email"",""subtype"":""work""},{""type"":""SYSTEM"",""name"":""title"",""value"":""""}," &
                "{""name"":""phone"",""value"":""phone1"",""subtype"":""work""},{""name"":""last result"",""type"":""CUSTOM"",""value"":""lastresult""}," &
                Custom("{{""name"":""user{0}"",""type"":""CUSTOM"",""value"":""userfield{0}""}},") &
                "{""name"":""address"",""value"":""{\""address\"":\""address1\"",\""city\"":\""city\"",\""state\"":\""state\"",\""zip\"":\""zip\""}""}]}", Built(form.TextBox1))
        End Using
    End Sub

    ' Settings shows the settings area, Save writes the INI, Auto Close is saved on click; a new
    ' start reads them back.

    <Fact>
    Public Sub Capsule_Settings_RoundTripThroughIni()
        Using work As New WorkFolder()
            Dim form As capsuleCrmapi.Form1 = StartPart(New capsuleCrmapi.My.MyApplication())
            ' Button1 opens the settings area, so the form grows to 480. Save brings it back to
            ' 390.
            form.Button1.PerformClick()
            Assert.Equal(480, form.Height)
            ' The spaces round the token are gone after the restart, so the saved or reloaded
            ' value is trimmed.
            form.TextBox2.Text = " tok9 "
            Assert.Equal({"Api Settings Have Been Saved."}, AnswerDialogs(AddressOf form.Button2.PerformClick))
            Assert.Equal(390, form.Height)
            ' The INI starts without autoclose, and Save is not pressed again after this click.
            ' The checked box after the restart therefore comes from the click alone.
            Raise(form.CheckBox1, "Click", EventArgs.Empty)
            ' The first form is disposed before the second start, so the new form builds itself
            ' only from what was written to the INI.
            form.Dispose()
            form = StartPart(New capsuleCrmapi.My.MyApplication())
            Assert.Equal("tok9", form.TextBox2.Text)
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Zoho_Settings_RoundTripThroughIni()
        Using work As New WorkFolder()
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            ' 005 keeps its settings on TabPage2 rather than in a sized area, so no height is
            ' asserted. Its save dialog text also differs from the other parts.
            form.TabControl1.SelectedTab = form.TabPage2
            form.TextBox2.Text = "zt"
            form.TextBox3.Text = "ann@zoho.test"
            form.TextBox4.Text = "pw"
            Assert.Equal({"Zoho token saved."}, AnswerDialogs(AddressOf form.Button2.PerformClick))
            Raise(form.CheckBox1, "Click", EventArgs.Empty)
            form.Dispose()
            form = StartPart(New WindowsApplication1.My.MyApplication())
            Assert.Equal({"zt", "ann@zoho.test", "pw"}, {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Less_Settings_RoundTripThroughIni()
        Using work As New WorkFolder()
            Dim form As lesscrmapi.Form1 = StartPart(New lesscrmapi.My.MyApplication())
            form.Button1.PerformClick()
            Assert.Equal(570, form.Height)
            form.TextBox2.Text = "lt"
            ' The user code is saved with spaces round it and read back as "lu".
            form.TextBox3.Text = " lu "
            Assert.Equal({"Api Settings Have Been Saved."}, AnswerDialogs(AddressOf form.Button2.PerformClick))
            Assert.Equal(465, form.Height)
            Raise(form.CheckBox1, "Click", EventArgs.Empty)
            form.Dispose()
            form = StartPart(New lesscrmapi.My.MyApplication())
            Assert.Equal({"lt", "lu"}, {form.TextBox2.Text, form.TextBox3.Text})
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Agile_Settings_RoundTripThroughIni()
        Using work As New WorkFolder()
            Dim form As agilecrmapi.Form1 = StartPart(New agilecrmapi.My.MyApplication())
            form.Button1.PerformClick()
            Assert.Equal(540, form.Height)
            form.TextBox2.Text = "tk"
            form.TextBox3.Text = "ann@acme.test"
            form.TextBox4.Text = "k3y"
            form.TextBox5.Text = "acme"
            Assert.Equal({"Api Settings Have Been Saved."}, AnswerDialogs(AddressOf form.Button2.PerformClick))
            Assert.Equal(386, form.Height)
            Raise(form.CheckBox1, "Click", EventArgs.Empty)
            form.Dispose()
            form = StartPart(New agilecrmapi.My.MyApplication())
            Assert.Equal({"tk", "ann@acme.test", "k3y", "acme"}, {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text, form.TextBox5.Text})
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    ' Post Now with Auto Close set. A good token lands the record, shows success and closes;
    ' a wrong one shows the part's failure, lands nothing and leaves the form open. 003, 006 and 007
    ' post the example lead, whose name is longer in UTF-8 bytes than in characters.

    <Theory, InlineData(True), InlineData(False)>
    Public Sub Capsule_PostNow(goodToken As Boolean)
        Using work As New WorkFolder(), api As New CrmApi(work)
            ExampleLead(work)
            ' autoclose=1 makes success close the form, which the last assertion checks. apiurl
            ' sends Post Now to this test's crmapi.
            Ini(work, "capsuleapi.ini", "token=" & If(goodToken, Capsule, "wrong"), "autoclose=1", "apiurl=" & api.Url)
            Dim form As capsuleCrmapi.Form1 = StartPart(New capsuleCrmapi.My.MyApplication())
            Dim record = Built(form.TextBox1)
            Dim dialogs = AnswerDialogs(AddressOf form.Button4.PerformClick)
            If goodToken Then
                Assert.Empty(dialogs)
                ' The landed line must equal "capsule ", the exact box text, and a newline. This
                ' shows the body sent matches what Timer1 built, byte for byte.
                Assert.Equal("capsule " & record & Environment.NewLine, api.Landed())
                Assert.Contains("""firstName"":""José""", record)
                Assert.Equal("Post Sucessful", form.status.Text)
            Else
                Assert.Equal({"You had a problem posting to the server. Check your Token."}, dialogs)
                Assert.Equal("", api.Landed())
            End If
            ' IsDisposed equals goodToken: only a post with the good token closes the form, even
            ' though autoclose is set in both cases.
            Assert.Equal(goodToken, form.IsDisposed)
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub Zoho_PostNow(goodToken As Boolean)
        Using work As New WorkFolder(), api As New CrmApi(work)
            Lead(work)
            ' crmapi answers 005 with status 200 either way. The part therefore tells success from
            ' failure by the reply's element name and shows no dialog in either case.
            Ini(work, "zohoapi.ini", "token=" & If(goodToken, Zoho, "wrong"), "autoclose=1", "apiurl=" & api.Url)
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            Dim record = Built(form.TextBox1)
            Assert.Empty(AnswerDialogs(AddressOf form.Button4.PerformClick))
            If goodToken Then
                Assert.Equal("zoho " & record & Environment.NewLine, api.Landed())
                Assert.Contains("<FL val=""First Name"">firstname</FL>", record)
                ' The reply's outcome replaces the record in TextBox1, so the box no longer holds
                ' the built XML.
                Assert.Equal("Record added.", form.TextBox1.Text)
            Else
                Assert.Equal("", api.Landed())
                Assert.Equal("Error check token or data format.", form.TextBox1.Text)
            End If
            Assert.Equal(goodToken, form.IsDisposed)
        End Using
    End Sub

    ''' <summary>005 with a lead whose fields hold XML's and a form body's own characters, and a name outside ASCII.</summary>
    <Fact>
    Public Sub Zoho_PostNow_FieldsWithAmpersandAngleAndAccent_LandWhole()
        Using work As New WorkFolder(), api As New CrmApi(work)
            ' "&" and "<" must be escaped inside xmlData, while "&", "+" and "=" must be encoded
            ' in the form body. A value that lands whole has passed both layers. No autoclose is
            ' set, so the form stays open.
            work.Write("c:\powerdialer\bin\apilead.txt", "[Data]", "COMPANY=Smith & Sons <Ltd>", "FIRSTNAME=José", "NOTE=a+b=c")
            Ini(work, "zohoapi.ini", "token=" & Zoho, "apiurl=" & api.Url)
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            Dim record = Built(form.TextBox1)
            Assert.Empty(AnswerDialogs(AddressOf form.Button4.PerformClick))
            Assert.Equal("Record added.", form.TextBox1.Text)
            Assert.Equal("zoho " & record & Environment.NewLine, api.Landed())
            ' Single fails if a name has no FL element or more than one. The parsed values
            ' therefore show the escaping was undone to exactly the lead's text.
            Dim fields = XDocument.Parse(record).Descendants("FL").ToLookup(Function(f) f.Attribute("val").Value, Function(f) f.Value)
            Assert.Equal({"Smith & Sons <Ltd>", "José", "a+b=c"}, {fields("Company").Single(), fields("First Name").Single(), fields("Description").Single()})
        End Using
    End Sub

    <Fact>
    Public Sub Zoho_PostNow_NoServer_ShowsErrorAndStaysOpen()
        Using work As New WorkFolder()
            Lead(work)
            ' The port has no listener, so the post fails to connect. The form shows the same text
            ' as for a bad token and stays open despite autoclose=1.
            Ini(work, "zohoapi.ini", "token=" & Zoho, "autoclose=1", "apiurl=http://127.0.0.1:" & FreePort())
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            Built(form.TextBox1)
            Assert.Empty(AnswerDialogs(AddressOf form.Button4.PerformClick))
            Assert.Equal("Error check token or data format.", form.TextBox1.Text)
            Assert.True(form.Button4.Enabled)
            Assert.False(form.IsDisposed)
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub Less_PostNow(goodToken As Boolean)
        Using work As New WorkFolder(), api As New CrmApi(work)
            ExampleLead(work)
            ' crmapi checks both UserCode and APIToken from the address, so a wrong token alone is
            ' enough for its 401.
            Ini(work, "lessapi.ini", "token=" & If(goodToken, LessToken, "wrong"), "user=" & LessUser, "autoclose=1", "apiurl=" & api.Url)
            Dim form As lesscrmapi.Form1 = StartPart(New lesscrmapi.My.MyApplication())
            Dim record = Built(form.TextBox1)
            Dim dialogs = AnswerDialogs(AddressOf form.Button4.PerformClick)
            If goodToken Then
                Assert.Empty(dialogs)
                Assert.Equal("less " & record & Environment.NewLine, api.Landed())
                Assert.Contains("""FullName"":""José Lee""", record)
                Assert.Equal({"Post Accepted", "Record added."}, {form.status.Text, form.TextBox1.Text})
            Else
                Assert.Equal({"You have a problem posting to the server. Check password and the token."}, dialogs)
                Assert.Equal("", api.Landed())
            End If
            Assert.Equal(goodToken, form.IsDisposed)
        End Using
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Public Sub Agile_PostNow(goodToken As Boolean)
        Using work As New WorkFolder(), api As New CrmApi(work)
            ExampleLead(work)
            ' web=acme becomes the first segment of the path, /acme/dev/api/contacts, which is the
            ' only 007 path crmapi routes.
            Ini(work, "agileapi.ini", "token=" & If(goodToken, AgileToken, "wrong"), "web=" & AgileWeb, "autoclose=1", "apiurl=" & api.Url)
            Dim form As agilecrmapi.Form1 = StartPart(New agilecrmapi.My.MyApplication())
            Dim record = Built(form.TextBox1)
            Dim dialogs = AnswerDialogs(AddressOf form.Button4.PerformClick)
            If goodToken Then
                Assert.Empty(dialogs)
                Assert.Equal("agile " & record & Environment.NewLine, api.Landed())
                Assert.Contains("""name"":""first_name"",""value"":""José""", record)
                Assert.Equal("Record added.", form.TextBox1.Text)
            Else
                Assert.Equal({"You had a problem posting to the server. Check your Token or Email Address."}, dialogs)
                Assert.Equal("", api.Landed())
                ' After a failed post, Button4 is enabled again, so the user can retry.
                Assert.True(form.Button4.Enabled)
            End If
            Assert.Equal(goodToken, form.IsDisposed)
        End Using
    End Sub

    ' 007's token from the user email and REST key; 005's password shown and hidden again.

    <Fact>
    Public Sub Agile_MakeBase64Token_FromEmailAndKey()
        Using work As New WorkFolder()
            ' Button5 uses only the user email and rest key loaded from this INI. No token line is
            ' given, so TextBox2 can end up holding only the made token.
            Ini(work, "agileapi.ini", "user=ann@acme.test", "rest=k3y")
            Dim form As agilecrmapi.Form1 = StartPart(New agilecrmapi.My.MyApplication())
            form.Button1.PerformClick()
            form.Button5.PerformClick()
            Assert.Equal(AgileToken, form.TextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Zoho_PasswordShownOnLabelDoubleClick_HiddenOnTabMove()
        Using work As New WorkFolder()
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            form.TabControl1.SelectedTab = form.TabPage2
            Raise(form.Label3, "DoubleClick", EventArgs.Empty)
            ' PasswordChar ChrW(0) means the characters are shown.
            Assert.Equal(ChrW(0), form.TextBox4.PasswordChar)
            ' Moving over the tab page, not leaving it, is enough to restore the "*" mask.
            Raise(form.TabPage2, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
            Assert.Equal("*"c, form.TextBox4.PasswordChar)
        End Using
    End Sub

    ''' <summary>The email and password go into the address encoded, so a password holding "&amp;" or a space stays whole.</summary>
    <Theory, InlineData("pw", "pw"), InlineData("p&w 1", "p%26w+1")>
    Public Sub Zoho_GetToken_OpensTheTokenAddress(password As String, inAddress As String)
        Using work As New WorkFolder()
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            form.TabControl1.SelectedTab = form.TabPage2
            form.TextBox3.Text = "ann@zoho.test"
            form.TextBox4.Text = password
            ' "@" becomes %40, "&" becomes %26, and a space becomes "+", as in form encoding.
            ' Without this, the "&" would start a new query parameter and cut the password short.
            Assert.True(Opens(work, "https://accounts.zoho.com/apiauthtoken/nb/create?SCOPE=ZohoCRM/crmapi&EMAIL_ID=ann%40zoho.test&PASSWORD=" & inAddress & "&DISPLAY_NAME=dolphin",
                AddressOf form.Button5.PerformClick))
        End Using
    End Sub

    ' Exit Program closes each form.

    <Fact>
    Public Sub ExitProgram_ClosesEachForm()
        Using work As New WorkFolder()
            ' All four parts start at once in the same work folder, each with its own INI and its
            ' own Form1.
            Dim forms As Form() = {StartPart(New capsuleCrmapi.My.MyApplication()), StartPart(New WindowsApplication1.My.MyApplication()),
                StartPart(New lesscrmapi.My.MyApplication()), StartPart(New agilecrmapi.My.MyApplication())}
            ' Button3 is each part's Exit Program. All four are pressed before any assertion, so
            ' each form must close on its own click.
            CType(forms(0), capsuleCrmapi.Form1).Button3.PerformClick()
            CType(forms(1), WindowsApplication1.Form1).Button3.PerformClick()
            CType(forms(2), lesscrmapi.Form1).Button3.PerformClick()
            CType(forms(3), agilecrmapi.Form1).Button3.PerformClick()
            Assert.All(forms, Sub(f) Assert.True(f.IsDisposed))
        End Using
    End Sub
End Class
