Imports Xunit

''' <summary>001's softphone through MainForm as its start class creates it, on the SIP stand-in: start, settings, online, call logs, phonebook and help.</summary>
Public Class SoftphoneStartTests

    ''' <summary>
    ''' The account file read at start; several tests start without it and type a customer number
    ''' into the form instead.
    ''' </summary>
    Private Const Ini = "c:\powerdialer\bin\zoomacc.ini"

    Private Shared Function Start() As Project.MainForm
        Return StartPart(New Project.My.MyApplication())
    End Function

    Private Shared Function Texts(items As IEnumerable) As String()
        ' For a ListViewItem the second column is used, which is the number in the call-log list
        ' and the first name in the phonebook list.
        Return items.Cast(Of Object).Select(Function(i) If(TypeOf i Is ListViewItem, CType(i, ListViewItem).SubItems(1).Text, i.ToString())).ToArray()
    End Function

    ''' <summary>
    ''' The account fields and portLabel, taken from portnumber 5612, are filled before the startup
    ''' timer fires. After 3.5 s online, the button offers "Offline", two FREE lines are listed and
    ''' the registration success is logged.
    ''' </summary>
    <Fact>
    Public Sub Start_LoadsAccountAndGoesOnlineWithItsLines()
        Using work As New WorkFolder()
            work.Write(Ini, "[Data]", "customernumber=CT1234ABCDEFGH", "AuthLogin=ABCDEFGH", "Password=pw", "SIPProxy=1234.voiphost.example", "OutBoundProxy=proxy.example", "randomport=2", "portnumber=5612")
            Dim form = Start()
            Assert.Equal("ABCDEFGH", form.EditAccountUserName.Text)
            Assert.Equal("proxy.example", form.EditAccountSIPProxy.Text)
            Assert.Equal("5612", form.portLabel.Text)
            Pump(3500)
            Assert.Equal("Offline", form.BtnOnline.Text)
            Assert.Equal({"Line-1 : FREE", "Line-2 : FREE"}, Texts(form.ListLines.Items))
            Assert.Contains("Success to register.", Texts(form.ListStatusLog.Items))
        End Using
    End Sub

    ''' <summary>
    ''' From "KS5678WXYZ1234" the form takes the auth login from the last eight characters
    ''' (WXYZ1234) and the domain from the third to sixth (5678) plus a fixed suffix. Saving keeps
    ''' only the display name's digits, so "(555) 123-4567 ext" loads back as 5551234567. Both boxes
    ''' are cleared before Button2 reloads them, so the values must come from the saved settings.
    ''' </summary>
    <Fact>
    Public Sub Settings_CustomerNumberFillsAccount_SaveKeepsDigitsAndLoadsBack()
        Using work As New WorkFolder()
            Dim form = Start()
            form.cusNumber.Text = "KS5678WXYZ1234"
            Assert.Equal("WXYZ1234", form.EditAccountAuthLogin.Text)
            Assert.Equal("5678.voiphost.example", form.EditAccountDomain.Text)
            Assert.StartsWith("Talkbird", form.Text)
            form.SettingsClick.PerformClick()
            form.EditAccountDisplayName.Text = "(555) 123-4567 ext"
            form.LMWGroup.Text = "east"
            form.SaveSettings2.PerformClick()
            form.EditAccountDisplayName.Text = ""
            form.LMWGroup.Text = ""
            form.Button2.PerformClick()
            Assert.Equal("5551234567", form.EditAccountDisplayName.Text)
            Assert.Equal("east", form.LMWGroup.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The first click opens the lines, with line index 1 open at once. The second click closes
    ''' them, shows "Off Line...", returns the button to "Online" and logs the unregistration.
    ''' </summary>
    <Fact>
    Public Sub OnlineThenOffline_OpensAndClosesTheLines()
        Using work As New WorkFolder()
            Dim form = Start()
            form.cusNumber.Text = "CT1234ABCDEFGH"
            form.BtnOnline.PerformClick()
            Assert.True(form.VaxSIPUserAgentOCX.IsLineOpen(1))
            Pump(200)
            form.BtnOnline.PerformClick()
            Pump(200)
            Assert.False(form.VaxSIPUserAgentOCX.IsLineOpen(0))
            Assert.Equal("Off Line...", form.Statustxt.Text)
            Assert.Equal("Online", form.BtnOnline.Text)
            Assert.Contains("Unregistered successfully.", Texts(form.ListStatusLog.Items))
        End Using
    End Sub

    ''' <summary>
    ''' An empty line count is refused before going online with a single dialog, and the button
    ''' still offers Online.
    ''' </summary>
    <Fact>
    Public Sub Online_EmptyLineCount_ShowsMessageAndStaysOffline()
        Using work As New WorkFolder()
            Dim form = Start()
            form.cusNumber.Text = "CT1234ABCDEFGH"
            form.EditTotalLine.Text = ""
            Assert.Equal({"Total number of lines must be greater than 0."}, AnswerDialogs(AddressOf form.BtnOnline.PerformClick))
            Assert.Equal("Online", form.BtnOnline.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Online_OneLine_GoesOnline_SecondLineButtonsRefusedWithoutFailing()
        Using work As New WorkFolder()
            work.Write(Ini, "[Data]", "customernumber=CT1234ABCDEFGH", "AuthLogin=ABCDEFGH", "Password=pw", "SIPProxy=1234.voiphost.example", "OutBoundProxy=proxy.example")
            Dim form = Start()
            form.EditTotalLine.Text = "1" ' before StartUpTimer goes online
            WaitFor(Function() form.ListLines.Items.Count > 0)
            Assert.Equal("Offline", form.BtnOnline.Text)
            Assert.Equal({"Line-1 : FREE"}, Texts(form.ListLines.Items))
            form.EditTransferPhoneNo.Text = "5554440004"
            form.CallTranClick.PerformClick()
            form.HangupLine2.PerformClick()
            Assert.Contains("Error: Line 1 is not open.", Texts(form.ListStatusLog.Items))
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(0))
        End Using
    End Sub

    ''' <summary>
    ''' The monthly file has four rows, one of them ("3,5550000003") with only two fields. All lists
    ''' every row, last first, but each filter shows only rows with its letter, so the short row
    ''' appears only under All. The day file is shown only by the missed-call label's handler, which
    ''' lists its M row, 5550000005, and not its O row.
    ''' </summary>
    <Fact>
    Public Sub CallLogs_ShowAllAndFilterInOutMissed()
        Using work As New WorkFolder()
            Dim month = Date.Now.ToString("MM"), logs = "C:\powerdialer\logs\"
            work.Write(logs & month & "calllog.csv", "1,5550000001,30,01/02/25,09:00 AM,O", "2,5550000002,45,01/02/25,10:00 AM,I", "3,5550000003", "4,5550000004,0,01/02/25,11:00 AM,M")
            work.Write(logs & month & Date.Now.ToString("dd") & "calllog.csv", "5,5550000005,0,01/02/25,12:00 PM,M", "6,5550000006,9,01/02/25,12:05 PM,O")
            Dim form = Start()
            form.RadioAll.PerformClick()
            Assert.Equal({"5550000004", "5550000003", "5550000002", "5550000001"}, Texts(form.ListView1.Items))
            form.RadioIn.PerformClick()
            Assert.Equal({"5550000002"}, Texts(form.ListView1.Items))
            form.RadioOut.PerformClick()
            Assert.Equal({"5550000001"}, Texts(form.ListView1.Items))
            form.RadioMiss.PerformClick()
            Assert.Equal({"5550000004"}, Texts(form.ListView1.Items))
            ' The label's handler is private, so it is invoked by reflection with the label and
            ' empty arguments, as a click would pass them.
            form.GetType().GetMethod("missedCallLabel_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {form.missedCallLabel, EventArgs.Empty})
            Assert.Equal({"5550000005"}, Texts(form.ListView1.Items))
        End Using
    End Sub

    ''' <summary>
    ''' Button2 starts a new entry and Button1 saves it, writing the CSV at once. Adams is edited
    ''' and Baker removed, and the rewrite drops the existing row's trailing "1" column. After the
    ''' form closes, the main list shows the one remaining first name.
    ''' </summary>
    <Fact>
    Public Sub Phonebook_AddEditRemoveSaveToCsv()
        Using work As New WorkFolder()
            Const Book = "C:\powerdialer\phonebooks\phonebook1.csv"
            work.Write(Book, "Adams,Ann,5550000001,,,,ann@x.example,1")
            Dim form = Start()
            form.editBookCmd.PerformClick()
            Dim pb = Application.OpenForms.OfType(Of Project.phonebook)().Single()
            pb.Button2.PerformClick()
            pb.TextBox1.Text = "Baker"
            pb.TextBox3.Text = "5550000002"
            pb.Button1.PerformClick()
            Assert.Contains("Baker,,5550000002,,,,", work.Read(Book))
            pb.lsv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Adams").Selected = True
            pb.editRecCmd.PerformClick()
            pb.TextBox3.Text = "5550000009"
            pb.Button1.PerformClick()
            pb.lsv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Baker").Selected = True
            pb.removeItem.PerformClick()
            Assert.Equal("Adams,Ann,5550000009,,,,ann@x.example", work.Read(Book).Trim())
            pb.CloseForm.PerformClick()
            Assert.Equal({"Ann"}, Texts(form.lsv.Items))
        End Using
    End Sub

    ''' <summary>
    ''' The phonebook path used by OpenBook and the tests after it; the first phonebook test
    ''' declares a local constant of the same value.
    ''' </summary>
    Private Const Book = "C:\powerdialer\phonebooks\phonebook1.csv"

    ''' <summary>Starts the softphone on a phonebook of these lines and opens the phonebook form from it.</summary>
    Private Shared Function OpenBook(work As WorkFolder, ParamArray lines() As String) As Project.phonebook
        ' Starts the main form and opens the phonebook from it. Single fails unless exactly one
        ' phonebook form is open.
        work.Write(Book, lines)
        Start().editBookCmd.PerformClick()
        Return Application.OpenForms.OfType(Of Project.phonebook)().Single()
    End Function

    ''' <summary>
    ''' With two rows selected, the boxes show the last one selected, Bob. Editing then overwrites
    ''' Baker and leaves Adams's row unchanged.
    ''' </summary>
    <Fact>
    Public Sub Phonebook_EditWithSeveralSelectedReplacesTheRowShown()
        Using work As New WorkFolder()
            Dim pb = OpenBook(work, "Adams,Ann,5550000001,,,,,1", "Baker,Bob,5550000002,,,,,1")
            pb.lsv.Items(0).Selected = True
            pb.lsv.Items(1).Selected = True
            Assert.Equal("Bob", pb.TextBox2.Text)
            pb.editRecCmd.PerformClick()
            pb.TextBox3.Text = "5550000009"
            pb.Button1.PerformClick()
            Assert.Contains("Adams,Ann,5550000001,,,,,1", work.Read(Book))
            Assert.Contains("Baker,Bob,5550000009,,,,", work.Read(Book))
        End Using
    End Sub

    ''' <summary>
    ''' The edit button is enabled only while a row is selected.
    ''' </summary>
    <Fact>
    Public Sub Phonebook_EditIsOffWhenTheRowIsDeselected()
        Using work As New WorkFolder()
            Dim pb = OpenBook(work, "Adams,Ann,5550000001,,,,,1")
            pb.lsv.Items(0).Selected = True
            Assert.True(pb.editRecCmd.Enabled)
            pb.lsv.Items(0).Selected = False
            Assert.False(pb.editRecCmd.Enabled)
            ' Deselected while the edit panel is open: saving keeps the boxes as a new entry.
            pb.lsv.Items(0).Selected = True
            pb.editRecCmd.PerformClick()
            pb.lsv.Items(0).Selected = False
            pb.TextBox1.Text = "Baker"
            pb.Button1.PerformClick()
            Assert.Equal(2, pb.lsv.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Replacing the CSV file with a directory at the same path makes both writing and reading
    ''' fail. Each failure must be reported by exactly one dialog rather than an exception.
    ''' </summary>
    <Fact>
    Public Sub Phonebook_FailedSaveOrReloadIsShown()
        Using work As New WorkFolder()
            Dim pb = OpenBook(work, "Adams,Ann,5550000001,,,,,1")
            IO.File.Delete(IO.Path.Combine(work.Path, Book))
            IO.Directory.CreateDirectory(IO.Path.Combine(work.Path, Book))
            pb.Button2.PerformClick()
            pb.TextBox1.Text = "Baker"
            Assert.Single(AnswerDialogs(AddressOf pb.Button1.PerformClick))
            Assert.Single(AnswerDialogs(AddressOf pb.LoadUpdate.PerformClick))
        End Using
    End Sub

    ''' <summary>
    ''' A comma in a value would shift the later columns, so it is stored as a semicolon. "Bob, Jr."
    ''' comes back as "Bob; Jr.", and the e-mail stays in the seventh column.
    ''' </summary>
    <Fact>
    Public Sub Phonebook_CommaInAValueKeepsTheColumns()
        Using work As New WorkFolder()
            Dim pb = OpenBook(work, "Adams,Ann,5550000001,,,,,1")
            pb.Button2.PerformClick()
            pb.TextBox1.Text = "Baker"
            pb.TextBox2.Text = "Bob, Jr."
            pb.TextBox7.Text = "bob@x.example"
            pb.Button1.PerformClick()
            Dim baker = pb.lsv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Baker")
            Assert.Equal({"Baker", "Bob; Jr.", "", "", "", "", "bob@x.example"}, baker.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
        End Using
    End Sub

    ''' <summary>
    ''' With an LT customer number the tutorials button opens the tutorials page and then disposes
    ''' the help form.
    ''' </summary>
    <Fact>
    Public Sub Help_TutorialsOpenTheBrandsPage()
        Using work As New WorkFolder()
            Dim form = Start()
            form.cusNumber.Text = "LT1234ABCDEFGH"
            form.helpCmd.PerformClick()
            Dim help = Application.OpenForms.OfType(Of Project.helpfrm)().Single()
            Assert.True(Opens(work, "http://www.ralnefen.com/ralvonex-voice-tutorials", AddressOf help.TutorialsCmd.PerformClick))
            Assert.True(help.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' Without a customer number the same button opens nothing but still disposes the form.
    ''' </summary>
    <Fact>
    Public Sub Help_TutorialsWithoutBrandOpenNothingAndClose()
        Using work As New WorkFolder()
            Dim form = Start()
            form.helpCmd.PerformClick()
            Dim help = Application.OpenForms.OfType(Of Project.helpfrm)().Single()
            help.TutorialsCmd.PerformClick()
            Assert.True(help.IsDisposed)
        End Using
    End Sub
End Class
