' Loads the call-log CSV files from C:\powerdialer\logs into ListViews, handles dialing and
' transferring calls, and responds to clicks and timers on the main form. Three loaders read a
' file named from dateTxT, or from dateTxT plus dayTxT, into logView or ListView1. Two hang-up
' handlers disconnect a line through VaxSIPUserAgentOCX and append one six-field row to both of
' those files, which is the data the loaders read back. Other handlers dial or transfer to a
' prefixed extension built from EditAccountUserName, start external programs, and switch timers
' based on the exact text in the cidLine1/cidLine2 labels. Much of the control flow runs by
' calling PerformClick on other buttons, so these handlers depend on the order of those chained
' clicks.
Imports AxVAXSIPUSERAGENTOCXLib
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills two views from the same dateTxT+dayTxT file: the chained loadTodayLog click fills
    ''' logView, then this method reads the file again into ListView1 with the same columns and
    ''' striping. The GoTo handler covers only opening and reading the file. After On Error Resume
    ''' Next, a failing statement inside the loop is skipped and the loop goes on.
    ''' </summary>
    Private Sub RadioToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioToday.Click
 
        ' PerformClick runs loadTodayLog_Click synchronously, so logView is already rebuilt before
        ' this method opens the file itself.
        loadTodayLog.PerformClick()
        On Error GoTo Err_Handler
        Dim logReader As System.IO.StreamReader = _
            New System.IO.StreamReader("C:\powerdialer\logs\" & dateTxT.Text & dayTxT.Text & "calllog.csv")
        Dim logText As String = ""

        Do While logReader.Peek >= 0
            ' Every line gets vbNewLine appended, so the text always ends with a separator. Two
            ' lines "a" and "b" become "a" vbNewLine "b" vbNewLine, and Split gives {"a","b",""}.
            ' UBound is 2, so the loop runs i = 0 to 1 and skips the trailing empty element.
            logText = logText & logReader.ReadLine() & vbNewLine
        Loop
        Dim rows() As String
        Dim i As Integer
        Dim fields() As String
        With ListView1
            ' Clear removes the columns as well as the items, so the six columns must be added
            ' again on each load.
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            ' The "rec" column is 1 pixel wide, so the first CSV field is hidden but still stored
            ' as the item's Text, which the double-click handler reads. The six columns follow the
            ' field order the hang-up handlers write: milTxT, caller number, call length, date,
            ' time, callt.
            .Columns.Add("rec", 1, HorizontalAlignment.Left)
            .Columns.Add("Number", 75, HorizontalAlignment.Left)
            .Columns.Add("Sec", 33, HorizontalAlignment.Left)
            .Columns.Add("Date", 56, HorizontalAlignment.Left)
            .Columns.Add("Time", 58, HorizontalAlignment.Left)
            .Columns.Add("T", 20, HorizontalAlignment.Left)
        End With
        Dim item As ListViewItem

        ' From here on, a bad row no longer jumps to Err_Handler; only the statement that fails is
        ' skipped.
        On Error Resume Next

        rows = Split(logText, vbNewLine)
        For i = 0 To UBound(rows) - 1
            fields = Split(rows(i), ",")
            ' The first array element becomes the item text and the rest become subitems; 2 is an
            ' image index in the view's image list. A row with fewer than six fields leaves the
            ' later columns blank.
            item = New ListViewItem(fields, 2)


            ' Even row indices get Lavender and odd ones get White. For example, i = 3 gives 1.5
            ' against Int 1, so the row is White. Each color stays with its item, so after Sort
            ' the stripes follow the file order, not the displayed order.
            If i / 2 = Int(i / 2) Then
                item.BackColor = Color.Lavender
            Else

                item.BackColor = Color.White
            End If


            ListView1.Items.Add(item)

        Next

        ' Orders the items by the view's Sorting setting or ListViewItemSorter, both of which are
        ' configured outside this method.
        Me.ListView1.Sort()


        logReader.Close()
        Exit Sub
Err_Handler:

        With ListView1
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
    ''' Same loading steps as loadTodayLog_Click, but the file name uses dateTxT alone. That is the
    ''' first file each hang-up handler appends to.
    ''' </summary>
    Private Sub loadLogsCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadLogsCmd.Click


        On Error GoTo Err_Handler
        Dim logReader As System.IO.StreamReader = _
            New System.IO.StreamReader("C:\powerdialer\logs\" & dateTxT.Text & "calllog.csv")
        Dim logText As String = ""

        Do While logReader.Peek >= 0
            logText = logText & logReader.ReadLine() & vbNewLine
        Loop

        Dim rows() As String
        Dim i As Integer
        Dim fields() As String
        With logView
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
        Dim item As ListViewItem

        On Error Resume Next

        rows = Split(logText, vbNewLine)
        For i = 0 To UBound(rows) - 1
            fields = Split(rows(i), ",")
            item = New ListViewItem(fields, 2)


            If i / 2 = Int(i / 2) Then
                item.BackColor = Color.Lavender
            Else

                item.BackColor = Color.White
            End If


            logView.Items.Add(item)

        Next

        Me.logView.Sort()


        logReader.Close()
        Exit Sub
Err_Handler:

        With logView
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
    ''' Loads the dateTxT+dayTxT file, the second file the hang-up handlers append to, into logView;
    ''' RadioToday_Click also calls it through PerformClick.
    ''' </summary>
    Private Sub loadTodayLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadTodayLog.Click

  
        On Error GoTo Err_Handler
        Dim logReader As System.IO.StreamReader = _
            New System.IO.StreamReader("C:\powerdialer\logs\" & dateTxT.Text & dayTxT.Text & "calllog.csv")
        Dim logText As String = ""

        Do While logReader.Peek >= 0
            logText = logText & logReader.ReadLine() & vbNewLine
        Loop

        Dim rows() As String
        Dim i As Integer
        Dim fields() As String
        With logView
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
        Dim item As ListViewItem

        On Error Resume Next

        rows = Split(logText, vbNewLine)
        For i = 0 To UBound(rows) - 1
            fields = Split(rows(i), ",")
            item = New ListViewItem(fields, 2)


            If i / 2 = Int(i / 2) Then
                item.BackColor = Color.Lavender
            Else

                item.BackColor = Color.White
            End If


            logView.Items.Add(item)

        Next

        Me.logView.Sort()


        logReader.Close()
        Exit Sub
Err_Handler:

        With logView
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
    ''' Copies the hidden first field into log1txt and the Number column into EditPhoneNo, then
    ''' redials through BtnDial. With several rows selected, each pass overwrites both boxes, so the
    ''' last selected item wins. With nothing selected, BtnDial fires with whatever number is
    ''' already there. A row without a second field raises an error at SubItems(1), and the Catch
    ''' then skips the dial.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick


        Dim lwi As ListViewItem
        Dim lstr As String = ""


        Try

            With ListView1
                For Each lwi In .SelectedItems
                    lstr = lwi.Text
                    log1txt.Text = lstr
                    lstr = lwi.SubItems(1).Text
                    EditPhoneNo.Text = lstr
                Next

            End With
            BtnDial.PerformClick()
        Catch myerror As Exception ' Trap error (if any)
        End Try

    End Sub

    ''' <summary>
    ''' Ends any current call through BtnHangUp's handler, sets lisCallTxT to "LIS", then dials
    ''' "*56" followed by the trimmed account user name on the selected line. The audio device
    ''' arguments are SelectedIndex - 1, so the first combo entry is passed as -1.
    ''' </summary>
    Private Sub PamLisClick1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PamLisClick1.Click
        Dim lineNo As Integer
        Dim lRetVal As Boolean
        cidLogNum1.Text = ""


        BtnHangUp.PerformClick()
        lisCallTxT.Text = "LIS"

        BtnHangUp.Visible = True

        lineNo = ListLines.SelectedIndex
        ' With no line selected, SelectedIndex is -1, and that value goes to DialCall unchanged. A
        ' False return shows the messages from ErrorMessages.
        lRetVal = VaxSIPUserAgentOCX.DialCall(lineNo, "*56" & Trim(EditAccountUserName.Text), ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)

        If lRetVal = False Then

            ErrorMessages()

        Else

        End If
    End Sub

    ''' <summary>
    ''' Same steps as PamLisClick1_Click, but with the "*57" prefix.
    ''' </summary>
    Private Sub PamLisClick2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PamLisClick2.Click
        Dim lineNo As Integer
        Dim lRetVal As Boolean
        cidLogNum1.Text = ""


        BtnHangUp.PerformClick()
        lisCallTxT.Text = "LIS"

        BtnHangUp.Visible = True

        lineNo = ListLines.SelectedIndex
        lRetVal = VaxSIPUserAgentOCX.DialCall(lineNo, "*57" & Trim(EditAccountUserName.Text), ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)

        If lRetVal = False Then

            ErrorMessages()

        Else

        End If
    End Sub

    ''' <summary>
    ''' Same steps as PamLisClick1_Click, but with the "*58" prefix.
    ''' </summary>
    Private Sub PamLisClick3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PamLisClick3.Click
        Dim lineNo As Integer
        Dim lRetVal As Boolean
        cidLogNum1.Text = ""


        BtnHangUp.PerformClick()
        lisCallTxT.Text = "LIS"

        BtnHangUp.Visible = True

        lineNo = ListLines.SelectedIndex
        lRetVal = VaxSIPUserAgentOCX.DialCall(lineNo, "*58" & Trim(EditAccountUserName.Text), ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)

        If lRetVal = False Then

            ErrorMessages()

        Else

        End If
    End Sub

    ''' <summary>
    ''' Same steps as PamLisClick1_Click, but with the "*54" prefix.
    ''' </summary>
    Private Sub PamLisClick4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PamLisClick4.Click
        Dim lineNo As Integer
        Dim lRetVal As Boolean
        cidLogNum1.Text = ""


        BtnHangUp.PerformClick()
        lisCallTxT.Text = "LIS"

        BtnHangUp.Visible = True

        lineNo = ListLines.SelectedIndex
        lRetVal = VaxSIPUserAgentOCX.DialCall(lineNo, "*54" & Trim(EditAccountUserName.Text), ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)

        If lRetVal = False Then

            ErrorMessages()

        Else

        End If
    End Sub

    ''' <summary>
    ''' Transfers the call on the selected line to "*56" plus the account user name instead of
    ''' placing a new call. EditPhoneNo is cleared whether or not the transfer succeeds.
    ''' </summary>
    Private Sub Pam2Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pam2Click.Click

        Dim lineNo As Integer = ListLines.SelectedIndex
        Dim lRetVal As Boolean
        lRetVal = VaxSIPUserAgentOCX.TransferCallEx(lineNo, "*56" & Trim(EditAccountUserName.Text))

        If lRetVal = False Then ErrorMessages()
        EditPhoneNo.Text = ""

    End Sub

    ''' <summary>
    ''' Transfer variant of Pam2Click_Click with the "*57" prefix.
    ''' </summary>
    Private Sub Pam3Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pam3Click.Click

        Dim lineNo As Integer = ListLines.SelectedIndex
        Dim lRetVal As Boolean
        lRetVal = VaxSIPUserAgentOCX.TransferCallEx(lineNo, "*57" & Trim(EditAccountUserName.Text))

        If lRetVal = False Then ErrorMessages()
        EditPhoneNo.Text = ""

    End Sub

    ''' <summary>
    ''' Transfer variant of Pam2Click_Click with the "*58" prefix.
    ''' </summary>
    Private Sub Pam4Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pam4Click.Click

        Dim lineNo As Integer = ListLines.SelectedIndex
        Dim lRetVal As Boolean
        lRetVal = VaxSIPUserAgentOCX.TransferCallEx(lineNo, "*58" & Trim(EditAccountUserName.Text))

        If lRetVal = False Then ErrorMessages()
        EditPhoneNo.Text = ""

    End Sub

    ''' <summary>
    ''' Transfer variant of Pam2Click_Click with the "*54" prefix.
    ''' </summary>
    Private Sub Pam5Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pam5Click.Click

        Dim lineNo As Integer = ListLines.SelectedIndex
        Dim lRetVal As Boolean
        lRetVal = VaxSIPUserAgentOCX.TransferCallEx(lineNo, "*54" & Trim(EditAccountUserName.Text))

        If lRetVal = False Then ErrorMessages()
        EditPhoneNo.Text = ""

    End Sub

    Private Sub BadRegLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BadRegLabel.DoubleClick

        BadRegLabel.Visible = False


    End Sub

    ''' <summary>
    ''' Hides the label, sets the form to 532 pixels wide, moves the panels, and swaps ListBox1 for
    ''' logView. It then runs the CallLogOut and RadioMiss handlers, in that order.
    ''' </summary>
    Private Sub missedCallLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles missedCallLabel.Click

        missedCallLabel.Visible = False
        Me.Width = 532
        MoreSettings.Left = 550
        ReportPanel.Left = 262
        ListBox1.Visible = False
        logView.Visible = True
        PanelDB.Left = 600
        CallLogOut.PerformClick()
        RadioMiss.PerformClick()

    End Sub

    Private Sub HangupLine2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HangupLine2.Click

        ' Forces the second line (index 1) for the disconnect and the log entry. The selection is
        ' set back to 0 at the end, so later dial and transfer buttons act on the first line.
        ' With a single line there is no second line to hang up.
        If ListLines.Items.Count < 2 Then Exit Sub
        ListLines.SelectedIndex = 1

        Dim lineNo As Integer = ListLines.SelectedIndex
        Dim lRetVal As Boolean

        lRetVal = VaxSIPUserAgentOCX.Disconnect(lineNo)

        If lRetVal = False Then ErrorMessages()

        StopDialTone()

        Dim CurrDate As Date = Date.Now
        Dim timePattern As String = "hh:mm tt"
        Dim datePattern As String = "MM/dd/yy"
        Dim timeText, dateText, callerNumber As String
        timeText = CurrDate.ToString(timePattern)
        dateText = CurrDate.ToString(datePattern)
        callerNumber = "NO CID"
        ' Because lineNo is forced to 1 above, the cidLogNum2 branch is the one taken here; the
        ' "NO CID" default applies only to other indices.
        If lineNo = 0 Then callerNumber = cidLogNum1.Text
        If lineNo = 1 Then callerNumber = cidLogNum2.Text
        ' Builds one CSV row in the loaders' column order. For example, a call ending at quarter
        ' past three in the afternoon gets time "03:15 PM". The loaders split on every comma, so a
        ' comma inside any of these texts would shift the later columns when the row is read back.
        Dim logStr As String = milTxT.Text & "," & callerNumber & "," & calllenLab1.Text & "," & dateText & "," & timeText & "," & callt.Text

        ' The row goes first to the dateTxT-only file (read by loadLogsCmd), then to the
        ' dateTxT+dayTxT file (read by loadTodayLog and RadioToday). Append mode creates either
        ' file if it does not exist. Nothing here catches errors, so a missing directory raises an
        ' exception from this handler.
        Dim SavedDataFile As String = "C:\powerdialer\logs\" & dateTxT.Text & "calllog.csv"
        Dim oWrite As System.IO.StreamWriter
        oWrite = New System.IO.StreamWriter(SavedDataFile, True)
        oWrite.WriteLine(logStr)
        oWrite.Close()

        Dim SavedDataFile2 As String = "C:\powerdialer\logs\" & dateTxT.Text & dayTxT.Text & "calllog.csv"
        Dim oWrite2 As System.IO.StreamWriter
        oWrite2 = New System.IO.StreamWriter(SavedDataFile2, True)
        oWrite2.WriteLine(logStr)
        oWrite2.Close()
        ListLines.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Enter in the number box dials. SuppressKeyPress stops the TextBox from also processing the
    ''' key.
    ''' </summary>
    Private Sub EditPhoneNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditPhoneNo.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            BtnDial.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Starts AutoHotkey with the ClickCopy script as its argument; On Error Resume Next ignores a
    ''' failed start, such as a missing executable.
    ''' </summary>
    Private Sub HyperCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperCmd.Click

        On Error Resume Next

        Process.Start("C:\PowerDialer\apps\autohotkey.exe", " C:\PowerDialer\apps\ClickCopy.ahk")

    End Sub

    Private Sub clearLineTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearLineTimer.Tick

        'set line
        If cidLine1.Text = "Line-1 : PLAYING" And cidLine2.Text = "Line-2 : FREE" Then
            wavTimer.Enabled = True
        End If
        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
            wavTimer.Enabled = False
        End If
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            wavTimer.Enabled = False
        End If

        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
            timetick.Enabled = True
        End If
        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : BUSY" Then
            timetick.Enabled = True
        End If
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : BUSY" Then
            timetick.Enabled = True
        End If
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            calllenLab.Text = "0"
        End If
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            calllenLab1.Text = "0"
        End If


        ' When BtnOnline reads "Online", the status shows "Off Line..." and the ElseIf is skipped.
        ' Otherwise, "On Line Ready..." appears only when both lines are FREE.
        If BtnOnline.Text = "Online" Then Statustxt.Text = "Off Line..."
        If BtnOnline.Text = "Online" Then
        ElseIf cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            Statustxt.Text = "On Line Ready..."
        End If
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then timetick.Enabled = False
    End Sub

    Private Sub HangUpTran1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HangUpTran1.Click

        ListLines.SelectedIndex = 0

        Dim lineNo As Integer = ListLines.SelectedIndex
        Dim lRetVal As Boolean

        lRetVal = VaxSIPUserAgentOCX.Disconnect(lineNo)

        If lRetVal = False Then ErrorMessages()

        StopDialTone()

        Dim CurrDate As Date = Date.Now
        Dim timePattern As String = "hh:mm tt"
        Dim datePattern As String = "MM/dd/yy"
        Dim timeText, dateText, callerNumber As String
        timeText = CurrDate.ToString(timePattern)
        dateText = CurrDate.ToString(datePattern)
        callerNumber = "NO CID"
        If lineNo = 0 Then callerNumber = cidLogNum1.Text
        If lineNo = 1 Then callerNumber = cidLogNum2.Text
        Dim logStr As String = milTxT.Text & "," & callerNumber & "," & calllenLab1.Text & "," & dateText & "," & timeText & "," & callt.Text

        Dim SavedDataFile As String = "C:\powerdialer\logs\" & dateTxT.Text & "calllog.csv"
        Dim oWrite As System.IO.StreamWriter
        oWrite = New System.IO.StreamWriter(SavedDataFile, True)
        oWrite.WriteLine(logStr)
        oWrite.Close()

        Dim SavedDataFile2 As String = "C:\powerdialer\logs\" & dateTxT.Text & dayTxT.Text & "calllog.csv"
        Dim oWrite2 As System.IO.StreamWriter
        oWrite2 = New System.IO.StreamWriter(SavedDataFile2, True)
        oWrite2.WriteLine(logStr)
        oWrite2.Close()
        ListLines.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Double-clicking the label makes cusNumber editable.
    ''' </summary>
    Private Sub Label8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label8.DoubleClick

        cusNumber.Enabled = True
    End Sub

    Private Sub LMPanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LMPanel.MouseMove
        ' Uppercases the customer number each time the mouse moves over LMPanel, so typed text is
        ' normalized before websiteCmd reads it.
        cusNumber.Text = UCase(cusNumber.Text)
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub

    ''' <summary>
    ''' Starts the external program only when LMWGroup holds some text; launch errors are ignored.
    ''' </summary>
    Private Sub popRecCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popRecCmd.Click


        On Error Resume Next

        If LMWGroup.Text = "" Then

            Exit Sub

        Else

            Process.Start("C:\PowerDialer\apps\Leadmaster_data.exe")

        End If

    End Sub

    ''' <summary>
    ''' Copies macAddressTxT to the clipboard and asks a Yes/No question. On Yes, it builds a portal
    ''' address from part of cusNumber, opens it through the shell's default handler, and closes
    ''' this form. On No, nothing else happens.
    ''' </summary>
    Private Sub websiteCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles websiteCmd.Click

        Dim hostNumber As String
        Dim lMsg, style, response, title As Object


        My.Computer.Clipboard.SetText(macAddressTxT.Text)

        lMsg = "If you do NOT have a DIY please click No. " & vbCrLf & vbCrLf & "If you have access to your portal click Yes." & vbCrLf & vbCrLf & " Your Password has been copied to the clipboard. [ " & macAddressTxT.Text & " ]"
        ' vbDefaultButton2 makes No the default, so pressing Enter declines.
        style = vbYesNo + vbQuestion + vbDefaultButton2   ' Define buttons.
        title = "      Your Password has been copied to the clipboard."

        ' Display message.
        response = MsgBox(lMsg, style, title)

        If response = vbYes Then


            ' Mid is 1-based, so this takes characters 3 to 6; for example, "AB1234XY" gives
            ' "1234". A shorter cusNumber gives whatever remains, possibly an empty string.
            hostNumber = (Mid(cusNumber.Text, 3, 4))

            Dim portalUrl As String


            portalUrl = "http://pbx" & hostNumber & ".melvenia.com"
            Process.Start(portalUrl)

            Me.Close()
        Else
        End If
    End Sub
   
    ''' <summary>
    ''' Narrows the form to 268 pixels and starts the external recorder program; launch errors are
    ''' ignored.
    ''' </summary>
    Private Sub startRecorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startRecorder.Click


        On Error Resume Next

        Me.Width = 268
        Process.Start("C:\powerdialer\apps\dpamm.exe")

    End Sub

    Private Sub editTranfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editTranfer.Click


        On Error Resume Next

        ' Opens the transfer list in Notepad; launch errors are ignored.
        Process.Start("C:\windows\notepad.exe", " C:\PowerDialer\bin\transfer.txt")


    End Sub

    Private Sub clearNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearNumber.Click
        EditPhoneNo.Text = ""


    End Sub

    Private Sub clearNumber1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearNumber1.Click
        EditPhoneNo.Text = ""


    End Sub

    ''' <summary>
    ''' Narrows the form to 268 pixels before showing the default instance of helpfrm.
    ''' </summary>
    Private Sub helpCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpCmd.Click
        Me.Width = 268

        helpfrm.Show()

    End Sub

    Private Sub CustomCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomCmd.Click

        recordnamefrm.Show()

    End Sub

    Private Sub ClickCheck_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ClickCheck.MouseMove
        ' Empties the clipboard whenever the mouse moves over ClickCheck; clearNumber1 below does
        ' the same.
        My.Computer.Clipboard.Clear()


    End Sub

    Private Sub clearNumber1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clearNumber1.MouseMove
        My.Computer.Clipboard.Clear()

    End Sub

    Private Sub wavTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wavTimer.Tick
        On Error Resume Next

        Dim lineNo As Integer = 0
        WavLabel.Text = VaxSIPUserAgentOCX.PlayWavePosition(lineNo)

    End Sub

    Private Sub soundCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soundCard.Click

        On Error Resume Next

        Me.Width = 268
        ' Opens the Windows Sound control panel through rundll32, after narrowing the form.
        Shell("rundll32.exe shell32.dll,Control_RunDLL mmsys.cpl,,0", AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Saves the progCombo text to key "progdelay" in section "Data" of zoomacc.ini on every value
    ''' change; write errors are ignored.
    ''' </summary>
    Private Sub progCombo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles progCombo.SelectedValueChanged
        On Error Resume Next

        Dim settingsFile As String

        settingsFile = "c:\powerdialer\bin\zoomacc.ini"
        WriteINI("Data", "progdelay", progCombo.Text, settingsFile)
    End Sub

    ''' <summary>
    ''' Runs once per enabling, because it disables itself first. It hangs up, shows whitehangup,
    ''' waits the number of seconds in progCombo, and redials only when EditPhoneNo holds exactly 10
    ''' characters, clearing the clipboard in that case.
    ''' </summary>
    Private Sub LMtimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LMtimer.Tick

        On Error Resume Next

        LMtimer.Enabled = False

        BtnHangUp.PerformClick()

        whitehangup.Visible = True

        If progCombo.Text = "" Then

            ' An empty or "0" delay is replaced with 1; assigning the integer 1 to Text stores
            ' "1".
            progCombo.Text = 1

        End If

        If progCombo.Text = "0" Then

            progCombo.Text = 1

        End If

        ' Val reads the leading number; for example, "3" gives 3000 ms and "2.5" gives 2500.
        ' Non-numeric text such as "x" gives 0 ms. The Sleep blocks the UI thread for that time,
        ' so the form does not respond until it ends.
        Dim progDelay As Integer = Val(progCombo.Text) * 1000

        System.Threading.Thread.Sleep(progDelay)

        If Len(EditPhoneNo.Text) = 10 Then

            BtnDial.PerformClick()

        Else
        End If

        If Len(EditPhoneNo.Text) = 10 Then

            My.Computer.Clipboard.Clear()


        Else

        End If

    End Sub

    Private Sub progCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles progCheck.CheckedChanged
        ' Checking progCheck also checks ClickCheck; unchecking it leaves ClickCheck as it was.
        ' The text color is black when checked and gray when unchecked.
        If progCheck.Checked = True Then
            ClickCheck.Checked = True
        End If

        If progCheck.Checked = True Then
            progCheck.ForeColor = System.Drawing.Color.Black

        End If

        If progCheck.Checked = False Then
            progCheck.ForeColor = System.Drawing.Color.Gray

        End If
    End Sub

    Private Sub whitehangup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whitehangup.Click

        ' Forwards to BtnHangUp's handler; LMtimer_Tick makes this button visible.
        BtnHangUp.PerformClick()

    End Sub

    Private Sub EditPhoneNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPhoneNo.TextChanged

    End Sub

    Private Sub EditAccountDisplayName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditAccountDisplayName.TextChanged

    End Sub

    Private Sub cidMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cidMulti.Click

        cidForm.Show()

    End Sub

    Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click

        ' When checked, the port label becomes "57" followed by the current two-digit second, so
        ' it ranges from 5700 to 5759; for example, second 09 gives "5709". When unchecked, it is
        ' "5560". In the indeterminate state the label stays unchanged, but SaveIniData still
        ' runs.
        Dim seconds As String = Date.Now.ToString("ss")

        If CheckBox1.CheckState = CheckState.Checked Then
            portLabel.Text = "57" & seconds

        End If

        If CheckBox1.CheckState = CheckState.Unchecked Then
            portLabel.Text = "5560"

        End If

        SaveIniData()

    End Sub

    Private Sub portLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
End Class
