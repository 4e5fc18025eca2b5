' Handles the form's telephony and phonebook events: call transfers and line joins, dialing "*55"
' plus the account user name, account fields derived from a customer code, and the recording and
' message folders. It also loads the phonebook and call-log CSV files into list views and filters
' the log by its type column. Most call actions work on the line chosen in ListLines.SelectedIndex
' and call ErrorMessages when VaxSIPUserAgentOCX returns False. Panels are shown or hidden by
' moving their Left position and setting the form Width, so one handler's layout can undo
' another's. Several handlers chain through PerformClick: the phonebook dial buttons fill
' EditPhoneNo and click BtnDial, and the type radios set FilterTxT and click filter1.
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joins the two lines picked in the consult combos, with combo indices used directly as line
    ''' numbers.
    ''' </summary>
    Private Sub BtnConsultTransfer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConsultTransfer.Click
        ' Joining a line with itself is refused before the OCX is called.
        If ComboConsultLineA.SelectedIndex = ComboConsultLineB.SelectedIndex Then
            MessageBox.Show("Please select two different lines.", "Help")
        Else
            Dim ret As Boolean = VaxSIPUserAgentOCX.JoinTwoLine(ComboConsultLineA.SelectedIndex, ComboConsultLineB.SelectedIndex)
            If ret = False Then
                ErrorMessages()
            Else
                ' On success the line list goes back to its first entry, and the transfer panel is
                ' moved to Left 800 to take it off the visible form.
                ListLines.SelectedIndex = 0
                TransferPanel.Left = 800
            End If
        End If
    End Sub

    ''' <summary>
    ''' Transfers the call on the selected line to the number typed in EditTransferPhoneNo, keeping
    ''' only its digits; unlike the phonebook dial buttons, no length check or leading-1 removal is
    ''' applied.
    ''' </summary>
    Private Sub BtnTransferCall_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTransferCall.Click
        Dim character As String
        Dim i, length As Integer
        Dim charCode As Integer
        Dim digits As String
        Dim ret As Boolean
        Dim phone As String

        phone = EditTransferPhoneNo.Text

        length = Len(phone)
        character = ""
        digits = ""
        ' Character codes 48 to 57 are "0" to "9"; every other character becomes "" and so is
        ' dropped, e.g. "(555) 123-4567" becomes "5551234567".
        For i = 1 To length
            character = Mid(phone, i, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits & character
        Next
        phone = digits

        Dim index As Integer

        index = ListLines.SelectedIndex
        ret = VaxSIPUserAgentOCX.TransferCallEx(index, phone)
        If ret = False Then
            ErrorMessages()
        End If

        ' The panel is moved away whether or not the transfer succeeded.
        TransferPanel.Left = 800

    End Sub
    ''' <summary>
    ''' A form width of 268 shows only the narrow main area, and LisPanel is then made visible.
    ''' </summary>
    Private Sub PamRecStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PamRecStart.Click
        Width = 268
        LisPanel.Visible = True
    End Sub
    ''' <summary>
    ''' Transfers the selected line's call to "*55" followed by the trimmed account user name, and
    ''' then clears the main number box.
    ''' </summary>
    Private Sub Pam1Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pam1Click.Click
        Dim ret As Boolean
        Dim index As Integer
        index = ListLines.SelectedIndex
        ret = VaxSIPUserAgentOCX.TransferCallEx(index, "*55" & Trim(EditAccountUserName.Text))
        If ret = False Then
            ErrorMessages()
        End If
        EditPhoneNo.Text = ""
    End Sub
    ''' <summary>
    ''' Places a new "*55" + user name call on the selected line; BtnHangUp is clicked first so any
    ''' call already there is ended before dialing.
    ''' </summary>
    Private Sub PamLisClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PamLisClick.Click
        Dim ret As Boolean
        Dim index As Integer
        cidLogNum1.Text = ""
        BtnHangUp.PerformClick()
        lisCallTxT.Text = "LIS"
        BtnHangUp.Visible = True
        index = ListLines.SelectedIndex
        ' The audio combo indices are shifted down by one, so the first entry of each combo passes
        ' -1 to DialCall.
        ret = VaxSIPUserAgentOCX.DialCall(index, "*55" & Trim(EditAccountUserName.Text), ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)
        If ret = False Then
            ErrorMessages()
        End If
    End Sub
    Private Sub showLis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showLis.Click
        LisPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Widening to 532 exposes the right half of the form; PanelDB moves into it at 265, and the
    ''' other panels go to Left 550 or more, which is past the form's width.
    ''' </summary>
    Private Sub phoneListShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles phoneListShow.Click
        ReportPanel.Left = 600
        Width = 532
        PanelDB.Left = 265
        MoreSettings.Left = 550
        LogPanel.Left = 700
    End Sub
    ''' <summary>
    ''' Runs on every change to the customer code and rebuilds the account fields from fixed
    ''' positions in it. The first two characters choose the password source: for LM, KS and CT it
    ''' is macAddressTxT, which also sets the window title and shows websiteCmd; for LA, KA and CA
    ''' it is the whole code. Any other prefix leaves the password and title as they were and keeps
    ''' websiteCmd hidden.
    ''' </summary>
    Private Sub cusNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cusNumber.TextChanged
        Dim version As String
        version = "          Ver.1.0.72"
        websiteCmd.Visible = False
        If Mid(cusNumber.Text, 1, 2) = "LM" Then
            EditAccountAuthPassword.Text = macAddressTxT.Text
        End If
        If Mid(cusNumber.Text, 1, 2) = "LA" Then
            EditAccountAuthPassword.Text = cusNumber.Text
        End If
        If Mid(cusNumber.Text, 1, 2) = "LM" Then
            Me.Text = "Ringwell               " & version
        End If

        If Mid(cusNumber.Text, 1, 2) = "KS" Then
            EditAccountAuthPassword.Text = macAddressTxT.Text
        End If
        If Mid(cusNumber.Text, 1, 2) = "KA" Then
            EditAccountAuthPassword.Text = cusNumber.Text
        End If
        If Mid(cusNumber.Text, 1, 2) = "KS" Then
            Me.Text = "Talkbird               " & version
        End If

        If Mid(cusNumber.Text, 1, 2) = "CT" Then
            EditAccountAuthPassword.Text = macAddressTxT.Text
        End If
        If Mid(cusNumber.Text, 1, 2) = "CA" Then
            EditAccountAuthPassword.Text = cusNumber.Text
        End If
        If Mid(cusNumber.Text, 1, 2) = "CT" Then
            Me.Text = "Click Dialer          " & version
        End If

        ' Characters 7 to 14 become the user name and login, and characters 3 to 6 become the
        ' domain and proxy host prefix; e.g. "LA1234ABCDEFGH" gives "ABCDEFGH" and "1234". Mid
        ' returns "" or a shorter piece when the code is too short, so "LA12" gives an empty user
        ' name and the prefix "12".
        EditAccountUserName.Text = Mid(cusNumber.Text, 7, 8)
        EditAccountAuthLogin.Text = Mid(cusNumber.Text, 7, 8)
        EditAccountDomain.Text = Mid(cusNumber.Text, 3, 4) & ".voiphost.example"
        EditAccountSIPProxy.Text = Mid(cusNumber.Text, 3, 4) & ".voiphost.example"
        If Mid(cusNumber.Text, 1, 2) = "LM" Then
            websiteCmd.Visible = True
        End If
        If Mid(cusNumber.Text, 1, 2) = "KS" Then
            websiteCmd.Visible = True
        End If
        If Mid(cusNumber.Text, 1, 2) = "CT" Then
            websiteCmd.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The dialog's result is not checked, so on Cancel the dialog's current SelectedPath is still
    ''' copied into filePathTxt.
    ''' </summary>
    Private Sub loadFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadFolder.Click
        FolderBrowserDialog1.Description = "Use the tree below to select a target folder:"
        FolderBrowserDialog1.ShowDialog()

        Try
            ' An empty path written here is replaced by filePathTxt_TextChanged with the default
            ' messages folder.
            filePathTxt.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Recording is requested by checking CheckStartRecording, so the work is done by whatever
    ''' handles that box's state.
    ''' </summary>
    Private Sub recordClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles recordClick.Click
        CheckStartRecording.Checked = True
    End Sub
    ''' <summary>
    ''' The trailing backslash makes Explorer open the folder itself; the form is then narrowed to
    ''' its main width.
    ''' </summary>
    Private Sub PlayFolderClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayFolderClick.Click
        Process.Start("explorer.exe", Trim(filePathTxt.Text) & "\")
        Me.Width = 268
    End Sub
    ''' <summary>
    ''' Keeps the recording folder from being empty: "" or a single space is replaced with the
    ''' default folder. The assignment raises this event again, but the new text matches neither
    ''' test, so it stops there.
    ''' </summary>
    Private Sub filePathTxt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filePathTxt.TextChanged

        If filePathTxt.Text = "" Then
            filePathTxt.Text = "c:\powerdialer\messages"
        End If
        If filePathTxt.Text = " " Then
            filePathTxt.Text = "c:\powerdialer\messages"
        End If
    End Sub
    ''' <summary>
    ''' Shows the message list: the form is widened, LogPanel and MoreSettings move into view,
    ''' PanelDB and ReportPanel move past the 532 width, and the log view is hidden in favour of
    ''' ListBox1.
    ''' </summary>
    Private Sub messagePush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles messagePush.Click
        SettingsPanel.Visible = False
        ReportPanel.Left = 600
        LogPanel.Left = 266
        Width = 532
        MoreSettings.Left = 276
        PanelDB.Left = 550
        ListBox1.Visible = True
        ListBox1.Items.Clear()
        logView.Visible = False
        ' Only file names are listed; ListBox1_Click1 joins the selected name back onto this same
        ' folder to build the playback path.
        Dim myDir As New System.IO.DirectoryInfo("c:\powerdialer\pammessages")
        Dim myFiles As System.IO.FileInfo() = myDir.GetFiles()
        Dim singleFile As System.IO.FileInfo
        For Each singleFile In myFiles
            ListBox1.Items.Add(singleFile.Name)
        Next
    End Sub
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditPlayFileName.Text = "c:\powerdialer\pammessages\" & ListBox1.Text
    End Sub
    ''' <summary>
    ''' Loads the phonebook CSV into lsv with eight fixed columns, one list row per file line.
    ''' </summary>
    Private Sub loadBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadBook.Click
        ' Until the columns are built, an error jumps to booknone, which shows an empty phonebook.
        On Error GoTo booknone

        Dim ts As System.IO.StreamReader
        ts = New System.IO.StreamReader("C:\powerdialer\phonebooks\phonebook1.csv")
        Dim block As String
        block = ""


        ' Each line is read back with a CRLF after it, so the whole file ends up as one string
        ' that ends in CRLF.
        Do Until ts.Peek() < 0
            block = block & ts.ReadLine() & vbCrLf
        Loop


        With lsv
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            .Columns.Add("Last Name", 120, HorizontalAlignment.Left)
            .Columns.Add("First Name", 120, HorizontalAlignment.Left)
            .Columns.Add("Work", 100, HorizontalAlignment.Right)
            .Columns.Add("Mobile", 100, HorizontalAlignment.Right)
            .Columns.Add("Home", 100, HorizontalAlignment.Right)
            .Columns.Add("Other", 100, HorizontalAlignment.Right)
            .Columns.Add("Email", 100, HorizontalAlignment.Left)
            .Columns.Add("Rec", 10, HorizontalAlignment.Left)

        End With

        ' From here on, an error on a row skips that statement and carries on, so one bad line
        ' does not stop the load.
        On Error Resume Next

        ' Fields are split on every comma, with no handling of quotes, so a comma inside a name or
        ' email moves the later values into the wrong columns.
        Dim rows() As String = Split(block, vbCrLf)
        Dim intCounter As Integer
        ' Because the text ends in CRLF, Split leaves an empty last element, which this bound
        ' skips; three lines give four elements, and indices 0 to 2 are loaded.
        For intCounter = 0 To UBound(rows) - 1
            Dim FieldArray() As String = Split(rows(intCounter), ",")
            ' The first field becomes the item text (the Last Name column) and the rest become
            ' subitems; 2 is the item's image index.
            Dim lvItem As New System.Windows.Forms.ListViewItem(FieldArray, 2)
            ' Even file rows are Lavender and odd rows White; the colours are set before Sort, so
            ' they follow file order, not the displayed order.
            If intCounter / 2 = Int(intCounter / 2) Then lvItem.BackColor = Color.Lavender Else lvItem.BackColor = Color.White
            lsv.Items.Add(lvItem)
        Next

        lsv.Sort()
        ts.Close()
        Exit Sub

booknone:
        With Me.lsv
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            .Columns.Add("Last Name", 120, HorizontalAlignment.Left)
            .Columns.Add("First Name", 120, HorizontalAlignment.Left)
            .Columns.Add("Work", 100, HorizontalAlignment.Right)
            .Columns.Add("Mobile", 100, HorizontalAlignment.Right)
            .Columns.Add("Home", 100, HorizontalAlignment.Right)
            .Columns.Add("Other", 100, HorizontalAlignment.Right)
            .Columns.Add("Email", 100, HorizontalAlignment.Left)
            .Columns.Add("Rec", 10, HorizontalAlignment.Left)


        End With
    End Sub
    Private Sub lsv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer = 0
        Dim lv As ListViewItem
        Dim cellText As String = ""
        Dim j As Integer = 0
        i = lsv.Columns.Count - 1
        If i < 1 Then i = 1
        Try
            With lsv
                For Each lv In .SelectedItems
                    cellText = lv.Text
                    TextBox1.Text = cellText
                    For j = 1 To i
                        If j < i Then
                            cellText = lv.SubItems(j).Text
                            bookTextBoxes(j).Text = cellText
                        Else
                            cellText = lv.SubItems(j).Text
                        End If
                    Next
                    cellText = ""
                Next
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub editBookCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        phonebook.Show()
    End Sub
    ''' <summary>
    ''' Copies a phonebook number box to the clipboard; mobileL and HomeL do the same for TextBox4
    ''' and TextBox5.
    ''' </summary>
    Private Sub workPhoneL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles workPhoneL.Click
        My.Computer.Clipboard.SetText(TextBox3.Text)
    End Sub
    Private Sub mobileL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mobileL.Click
        My.Computer.Clipboard.SetText(TextBox4.Text)
    End Sub
    Private Sub HomeL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeL.Click
        My.Computer.Clipboard.SetText(TextBox5.Text)
    End Sub
    ''' <summary>
    ''' Dials the number in TextBox3 through the main dial button, but only when it comes down to
    ''' exactly ten digits.
    ''' </summary>
    Private Sub workCallCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles workCallCmd.Click
        If TextBox3.Text = "" Then Exit Sub
        Dim character As String
        Dim i, length As Integer
        Dim charCode As Integer
        Dim phone, digits As String
        phone = TextBox3.Text
        length = Len(phone)
        character = ""
        digits = ""
        For i = 1 To length
            character = Mid(phone, i, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits & character
        Next
        ' A leading 1 is dropped and at most ten digits are kept, e.g. "1 (555) 123-4567" becomes
        ' "15551234567" and then "5551234567".
        If Mid(digits, 1, 1) = "1" Then digits = Mid(digits, 2, 10)
        EditPhoneNo.Text = digits
        PhoneNumTxT.Text = digits

        ' PhoneNumTxT keeps the digits even when EditPhoneNo is cleared here; nine digits, or
        ' eleven without a leading 1, clear the box, and nothing is dialed.
        If Len(EditPhoneNo.Text) < 10 Then EditPhoneNo.Text = ""
        If Len(EditPhoneNo.Text) > 10 Then EditPhoneNo.Text = ""
        ' BtnDial is clicked only when EditPhoneNo holds exactly ten digits, so it dials whatever
        ' this handler left there.
        If Len(EditPhoneNo.Text) = 10 Then
            BtnDial.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Same digit cleanup, leading-1 removal and ten-digit check as workCallCmd_Click, applied to
    ''' TextBox4.
    ''' </summary>
    Private Sub mobileCallCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mobileCallCmd.Click
        If TextBox4.Text = "" Then Exit Sub
        Dim character As String
        Dim i, length As Integer
        Dim charCode As Integer
        Dim phone, digits As String
        phone = TextBox4.Text
        length = Len(phone)
        character = ""
        digits = ""
        For i = 1 To length
            character = Mid(phone, i, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits & character
        Next
        If Mid(digits, 1, 1) = "1" Then digits = Mid(digits, 2, 10)
        EditPhoneNo.Text = digits
        PhoneNumTxT.Text = digits

        If Len(EditPhoneNo.Text) < 10 Then EditPhoneNo.Text = ""
        If Len(EditPhoneNo.Text) > 10 Then EditPhoneNo.Text = ""
        If Len(EditPhoneNo.Text) = 10 Then
            BtnDial.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Same digit cleanup, leading-1 removal and ten-digit check as workCallCmd_Click, applied to
    ''' TextBox5.
    ''' </summary>
    Private Sub homecallCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles homecallCmd.Click
        If TextBox5.Text = "" Then Exit Sub
        Dim character As String
        Dim i, length As Integer
        Dim charCode As Integer
        Dim phone, digits As String
        phone = TextBox5.Text
        length = Len(phone)
        character = ""
        digits = ""
        For i = 1 To length
            character = Mid(phone, i, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits & character
        Next
        If Mid(digits, 1, 1) = "1" Then digits = Mid(digits, 2, 10)
        EditPhoneNo.Text = digits
        PhoneNumTxT.Text = digits

        If Len(EditPhoneNo.Text) < 10 Then EditPhoneNo.Text = ""
        If Len(EditPhoneNo.Text) > 10 Then EditPhoneNo.Text = ""
        If Len(EditPhoneNo.Text) = 10 Then
            BtnDial.PerformClick()
        End If
    End Sub
    Private Sub lsv_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsv.SelectedIndexChanged

        Dim i As Integer = 0
        Dim lv As ListViewItem
        Dim cellText As String = ""
        Dim j As Integer = 0
        ' With the 8 phonebook columns this gives 7. Subitems 1-6 go to bookTextBoxes(1) to
        ' bookTextBoxes(6), and the last column is read but not shown. The value is clamped to 1 so
        ' an empty list still runs the loop once.
        i = lsv.Columns.Count - 1
        If i < 1 Then i = 1
        ' A row with fewer fields than columns leaves the remaining boxes empty.
        Try
            With lsv
                ' With several rows selected, each one overwrites the same boxes, so the last item
                ' in SelectedItems is what stays on screen.
                For Each lv In .SelectedItems
                    cellText = lv.Text
                    TextBox1.Text = cellText
                    For j = 1 To i
                        If j < i Then
                            cellText = If(j < lv.SubItems.Count, lv.SubItems(j).Text, "")
                            bookTextBoxes(j).Text = cellText
                        Else
                            cellText = If(j < lv.SubItems.Count, lv.SubItems(j).Text, "")
                        End If
                    Next
                    cellText = ""
                Next
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the phonebook form, through its default instance, for editing.
    ''' </summary>
    Private Sub editBookCmd_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editBookCmd.Click
        phonebook.Show()
    End Sub
    Private Sub ListBox1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' ListBox1 holds bare file names (messagePush_Click); the path names the listed file.
        EditPlayFileName.Text = System.IO.Path.Combine("c:\powerdialer\pammessages", ListBox1.Text)
    End Sub
    ''' <summary>
    ''' Saves the settings each time this option is clicked, so its new state is stored right away.
    ''' </summary>
    Private Sub RecordAllCalls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordAllCalls.Click
        SaveIniData()
    End Sub
    ''' <summary>
    ''' Finds the first phonebook row whose Last Name begins with the text in TextBox1 and selects
    ''' it; selecting it runs lsv_SelectedIndexChanged_1, which fills the detail boxes from that
    ''' row.
    ''' </summary>
    Private Sub LNameL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LNameL.Click
        If lsv.Items.Count = 0 Then Exit Sub

        ' False limits the search to the item text (the first column), and 0 starts it at the top
        ' of the list.
        Dim foundItem As ListViewItem = lsv.FindItemWithText(TextBox1.Text, False, 0)

        If Not (foundItem Is Nothing) Then
            Dim item As ListViewItem = lsv.Items(foundItem.Index)
            ' Ensure visible and selected
            item.EnsureVisible()
            ' MultiSelect is on, so this adds to any existing selection rather than replacing it.
            item.Selected = True
            item = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from the rows of logView whose sixth column (index 5) equals FilterTxT,
    ''' so logView must already hold the log rows.
    ''' </summary>
    Private Sub filter1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filter1.Click
        Dim color1 As Color = Color.Lavender
        Dim color2 As Color = Color.White
        Dim y, x As Integer
        Dim lvItem As ListViewItem

        With Me.ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            .Columns.Add("rec", 1, HorizontalAlignment.Left)
            .Columns.Add("Number", 75, HorizontalAlignment.Left)
            .Columns.Add("Sec", 33, HorizontalAlignment.Left)
            .Columns.Add("Date", 56, HorizontalAlignment.Left)
            .Columns.Add("Time", 58, HorizontalAlignment.Left)
            .Columns.Add("T", 20, HorizontalAlignment.Left)


        End With
        On Error Resume Next
        ' Matching rows are also selected in logView; each row's six cells go through the aTextBox
        ' fields and are then copied into a new ListView1 row.
        For x = 0 To logView.Items.Count - 1
            If logView.Items(x).SubItems(5).Text = FilterTxT.Text Then

                logView.Items(x).Selected = True
                aTextBox1.Text = logView.Items(x).SubItems(0).Text
                aTextBox2.Text = logView.Items(x).SubItems(1).Text
                aTextBox3.Text = logView.Items(x).SubItems(2).Text
                aTextBox4.Text = logView.Items(x).SubItems(3).Text
                aTextBox5.Text = logView.Items(x).SubItems(4).Text
                aTextBox6.Text = logView.Items(x).SubItems(5).Text
                ' The type cell equals FilterTxT here, so an empty filter matches rows with an
                ' empty type but never adds any of them.
                If aTextBox6.Text = "" Then
                Else
                    lvItem = New ListViewItem()
                    lvItem = ListView1.Items.Add(aTextBox1.Text, 0)
                    lvItem.SubItems.Add(aTextBox2.Text)
                    lvItem.SubItems.Add(aTextBox3.Text)
                    lvItem.SubItems.Add(aTextBox4.Text)
                    lvItem.SubItems.Add(aTextBox5.Text)
                    lvItem.SubItems.Add(aTextBox6.Text)
                    ' y counts only the rows added, so the colour banding alternates over the
                    ' filtered list, not over logView's positions.
                    If y Mod 2 = 0 Then lvItem.BackColor = color1 Else lvItem.BackColor = color2
                    y = y + 1
                End If

                ' The staging boxes are cleared after each match so no values are carried over
                ' into the next row.
                aTextBox1.Text = ""
                aTextBox2.Text = ""
                aTextBox3.Text = ""
                aTextBox4.Text = ""
                aTextBox5.Text = ""
                aTextBox6.Text = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows every entry in the call log for the date in dateTxT, after first clicking loadLogsCmd.
    ''' </summary>
    Private Sub RadioAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioAll.Click
        loadLogsCmd.PerformClick()


        On Error GoTo noLog

        Dim ts As System.IO.StreamReader
        ' The file name is dateTxT's text followed by "calllog.csv"; if the file cannot be opened,
        ' control jumps to noLog, and the list is left empty with only its columns.
        ts = New System.IO.StreamReader("C:\powerdialer\logs\" & dateTxT.Text & "calllog.csv")
        Dim block As String
        block = ""


        Do Until ts.Peek() < 0
            block = block & ts.ReadLine() & vbCrLf
        Loop

        With Me.ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            .Columns.Add("rec", 1, HorizontalAlignment.Left)
            .Columns.Add("Number", 75, HorizontalAlignment.Left)
            .Columns.Add("Sec", 33, HorizontalAlignment.Left)
            .Columns.Add("Date", 56, HorizontalAlignment.Left)
            .Columns.Add("Time", 58, HorizontalAlignment.Left)
            .Columns.Add("T", 20, HorizontalAlignment.Left)


        End With
        On Error Resume Next

        Dim rows() As String = Split(block, vbCrLf)
        Dim intCounter As Integer
        ' Parsed the same way as in loadBook_Click: the empty element after the final CRLF is
        ' skipped, fields are split on plain commas, and rows are banded by file order before
        ' Sort.
        For intCounter = 0 To UBound(rows) - 1
            Dim FieldArray() As String = Split(rows(intCounter), ",")
            Dim lvItem As New System.Windows.Forms.ListViewItem(FieldArray, 2)
            If intCounter / 2 = Int(intCounter / 2) Then lvItem.BackColor = Color.Lavender Else lvItem.BackColor = Color.White
            ListView1.Items.Add(lvItem)
        Next

        ListView1.Sort()
        ts.Close()
        Exit Sub

' Reached only from errors before On Error Resume Next, such as a missing log file; it rebuilds
' the same six columns with no rows.
noLog:
        With Me.ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            .Columns.Add("rec", 1, HorizontalAlignment.Left)
            .Columns.Add("Number", 75, HorizontalAlignment.Left)
            .Columns.Add("Sec", 33, HorizontalAlignment.Left)
            .Columns.Add("Date", 56, HorizontalAlignment.Left)
            .Columns.Add("Time", 58, HorizontalAlignment.Left)
            .Columns.Add("T", 20, HorizontalAlignment.Left)


        End With
    End Sub
    ''' <summary>
    ''' Each type radio sets the code that filter1_Click compares with the log's sixth column: "O"
    ''' here, "I" and "M" in the two handlers below.
    ''' </summary>
    Private Sub RadioOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioOut.Click
        FilterTxT.Text = "O"
        filter1.PerformClick()
    End Sub
    Private Sub RadioIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioIn.Click
        FilterTxT.Text = "I"
        filter1.PerformClick()
    End Sub
    Private Sub RadioMiss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioMiss.Click
        FilterTxT.Text = "M"
        filter1.PerformClick()
    End Sub
    ''' <summary>
    ''' Opens the log folder in Explorer and narrows the form to its main width.
    ''' </summary>
    Private Sub viewLogCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles viewLogCmd.Click
        Process.Start("explorer.exe", "c:\powerdialer\logs\")
        Me.Width = 268
    End Sub


End Class
