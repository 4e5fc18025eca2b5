' Runs the form's SIP phone through the VaxSIPUserAgentOCX control: going online and offline,
' dialing, holding, hanging up, accepting, rejecting, transferring and redialing. BtnOnline_Click
' must succeed first, because it initializes the agent, opens the numbered lines and sizes the
' per-line arrays. The other handlers take a line from ListLines.SelectedIndex or FindLine and
' send every refusal through ErrorMessages to the status log. Incoming calls sit in two lists kept
' aligned by index: display text in ListIncomingCall and call ids in ListIncomingCallIds. Handlers
' pass state through control texts such as callt, cidLogNum1 and Button5.Text, and through files
' under the powerdialer folder. Views change by moving panels' Left and switching the form's
' width.
Imports VAXSIPUSERAGENTOCXLib
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports System.Media
Imports System.Drawing.Printing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    
#Region " Class interface"

    ''' <summary>
    ''' The button's own text is the state. "Offline" means the agent is running, so a click shuts
    ''' it down; any other text starts it. Each early Exit Sub leaves the text unchanged, so the
    ''' next click retries going online.
    ''' </summary>
    Private Sub BtnOnline_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOnline.Click
        'Initialize SIP user agent
        Dim nLineIndex As Integer
        Dim strMyIP As String
        Dim bResult As Boolean
        If BtnOnline.Text = "Offline" Then
            'Turn offline
            TimerTick.Enabled = False
            ProgressTimer.Enabled = False
            SpkProgBar.Value = 0
            MicProgBar.Value = 0
            VaxSIPUserAgentOCX.UnInitialize()
            BtnOnline.Text = "Online"
            Statustxt.Text = "Off Line..."
        Else
            If EditAccountUserName.Text = "" Then
                MsgBox("Please enter your customer number.")
                Exit Sub
            End If

            If EditAccountSIPProxy.Text = "" Then
                MsgBox("Please enter your customer number.")
                Exit Sub
            End If

            ' Empty or non-numeric text leaves 0, which the message below refuses.
            Integer.TryParse(EditTotalLine.Text, m_nTotalLine)
            If m_nTotalLine <= 0 Then
                MsgBox("Total number of lines must be greater than 0.")
                Exit Sub
            End If
            
            ' The licence key is set before any other agent call in this branch.
            VaxSIPUserAgentOCX.SetLicenceKey("YOUR-VAXVOIP-LICENCE-KEY")

            ' The same local address is used for Initialize and for opening every line.
            strMyIP = VaxSIPUserAgentOCX.GetMyIP()

            bResult = InitVaxVoIPObject(strMyIP)

            'Failed to retrieve my ip address and computer name
            If Not bResult Then
                Exit Sub
            End If

            'Open lines
            bResult = OpenLines(strMyIP, m_nTotalLine)

            If Not bResult Then
                Exit Sub
            End If

            'Register to SIP proxy
            If CheckRegisterToProxy.Checked Then
                ' Registration is optional. If it is refused, the opened lines stay open but the
                ' remaining setup, including the switch of the button to "Offline", is skipped.
                bResult = VaxSIPUserAgentOCX.RegisterToProxy(1800)
                If Not bResult Then
                    ErrorMessages()
                    Exit Sub
                End If
                AddToStatusLog("Registering to SIP Proxy.")
            End If

            ' Keep-alive and the user-agent string are set only after the lines are open and any
            ' registration has been requested.
            VaxSIPUserAgentOCX.EnableKeepAlive(10)
            VaxSIPUserAgentOCX.SetUserAgentSIP("Click Dialer")

            If CheckEchoCancel.Checked Then
                VaxSIPUserAgentOCX.EnableEchoNoiseCancellation()
            Else
                VaxSIPUserAgentOCX.DisableEchoNoiseCancellation()
            End If

            'Codec
            VaxSIPUserAgentOCX.DeselectAllVoiceCodec()

            If CheckG711U.Checked Then
                VaxSIPUserAgentOCX.SelectVoiceCodec(3)
            End If

            If CheckG729.Checked Then
                VaxSIPUserAgentOCX.SelectVoiceCodec(4)
            End If

            If CheckG711A.Checked Then
                VaxSIPUserAgentOCX.SelectVoiceCodec(2)
            End If

            If CheckGSM610.Checked Then
                VaxSIPUserAgentOCX.SelectVoiceCodec(0)
            End If

            If CheckiLBC.Checked Then
                VaxSIPUserAgentOCX.SelectVoiceCodec(1)
            End If
          
            'Load line status
            ComboConsultLineA.Items.Clear()
            ComboConsultLineB.Items.Clear()

            ' Each per-line array holds exactly m_nTotalLine entries, one per line number that
            ' OpenLines opened. The loop below sets every entry, so each Online click starts from
            ' the same defaults.
            ReDim Preserve m_arrayMuteLineSPK(0 To m_nTotalLine - 1)
            ReDim Preserve m_arrayMuteLineMIC(0 To m_nTotalLine - 1)
            ReDim Preserve m_arrayListenLeftSpk(0 To m_nTotalLine - 1)
            ReDim Preserve m_arrayListenRightSpk(0 To m_nTotalLine - 1)

            ReDim Preserve m_arrayAllowListenConf(0 To m_nTotalLine - 1)
            ReDim Preserve m_arrayAllowSpeakConf(0 To m_nTotalLine - 1)

            ' Each line starts unmuted on speaker and mic, with both left and right speaker flags
            ' on, and allowed to listen and speak in a conference. Both consult combos get one
            ' "Line-n" entry per line, numbered from 1.
            For nLineIndex = 0 To m_nTotalLine - 1
                m_arrayMuteLineSPK(nLineIndex) = False
                m_arrayMuteLineMIC(nLineIndex) = False
                m_arrayListenLeftSpk(nLineIndex) = True
                m_arrayListenRightSpk(nLineIndex) = True
                m_arrayAllowListenConf(nLineIndex) = True
                m_arrayAllowSpeakConf(nLineIndex) = True
                Me.ComboConsultLineA.Items.Add("Line-" & Convert.ToString(nLineIndex + 1))
                Me.ComboConsultLineB.Items.Add("Line-" & Convert.ToString(nLineIndex + 1))
            Next nLineIndex

            ' The checkboxes are set to match the defaults just written into the arrays.
            CheckAllowListenConf.Checked = True


            CheckAllowSpeakConf.Checked = True
            CheckMuteLineSPK.Checked = False
            CheckMuteLineMIC.Checked = False

            EditForwardCallPhoneNo.Text = " "

            CheckForwardCall.Checked = False
            EditForwardCallPhoneNo.Text = ""

            ComboConsultLineA.SelectedIndex = 0
            ' Line B is the second line; with a single line both combos name line 1.
            ComboConsultLineB.SelectedIndex = Math.Min(1, m_nTotalLine - 1)

            ' The dial-tone choice is read once here, when the form goes online.
            m_bPlayDialTone = CheckPlayDialTone.Checked

            BtnOnline.Text = "Offline"

            'Wave in and wave out devices
            UpdateSoundDevices()

            'Update line status
            UpdateStatusCombo()

            ' The timers start last, once the lines, arrays and combos are ready.
            TimerTick.Enabled = True
            ProgressTimer.Enabled = True

            Me.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Starts the SIP agent on this machine's address and the port in portLabel, with the account
    ''' fields as LoadIniData fills them; without a zoomacc.ini the port is LoadIniData's default.
    ''' A refusal is shown and gives False.
    ''' </summary>
    Private Function InitVaxVoIPObject(ByVal strMyIP As String) As Boolean
        ' An empty port falls back to 5560. Val reads only the leading number, so "5060x" passes
        ' 5060 and text with no leading digits passes 0.
        If portLabel.Text = "" Then
            portLabel.Text = "5560"
        End If
        ' Assigning to the function name sets the return value. The If below therefore tests the
        ' agent's answer, and the caller receives that same value.
        InitVaxVoIPObject = VaxSIPUserAgentOCX.Initialize(strMyIP, Val(portLabel.Text), EditAccountDisplayName.Text, EditAccountUserName.Text, EditAccountAuthLogin.Text, EditAccountAuthPassword.Text, EditAccountDomain.Text, EditAccountSIPProxy.Text)
        If Not InitVaxVoIPObject Then
            ErrorMessages()
        End If
    End Function

    ''' <summary>
    ''' Opens lines 0 to nTotalLine - 1. If one is refused, the agent is shut down again so that the
    ''' next Online click starts afresh.
    ''' </summary>
    Private Function OpenLines(ByVal strMyIP As String, ByVal nTotalLine As Integer) As Boolean
        Dim nLineNo As Integer
        For nLineNo = 0 To nTotalLine - 1
            If Not VaxSIPUserAgentOCX.OpenLine(nLineNo, strMyIP) Then
                ErrorMessages()
                VaxSIPUserAgentOCX.UnInitialize()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Puts the agent's reason for the last refusal in the status log. No message box, because a
    ''' refusal can come while the form goes online or during a call.
    ''' </summary>
    Private Sub ErrorMessages()
        AddToStatusLog("Error: " + VaxSIPUserAgentOCX.GetLastErrorText())
    End Sub

    ''' <summary>
    ''' OnIncomingCall fills ListIncomingCallIds and ListIncomingCall side by side, so the call is
    ''' removed from both at the index of its id. An id that is not listed changes nothing.
    ''' </summary>
    Private Sub RemoveCallIdFromList(ByVal strCallId As String)
        ' IndexOf on the id list gives the position to remove from both lists.
        Dim nIndex As Integer = ListIncomingCallIds.Items.IndexOf(strCallId)
        If nIndex = -1 Then
            Exit Sub
        End If
        ListIncomingCallIds.Items.RemoveAt(nIndex)
        ListIncomingCall.Items.RemoveAt(nIndex)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        LoadIniData()
    End Sub

    Private Sub BtnHold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnHold.Click
        'Hold selected line
        Dim nLineIndex As Integer
        Dim bResult As Boolean

        ' SelectedIndex is -1 when no line is selected. That value goes to the agent unchanged,
        ' and any refusal is logged.
        nLineIndex = Me.ListLines.SelectedIndex

        bResult = VaxSIPUserAgentOCX.HoldLine(nLineIndex)
        If Not bResult Then
            ErrorMessages()
        End If
    End Sub

    Private Sub BtnUnHold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnUnHold.Click
        'Unhold selected line
        Dim nLineIndex As Integer
        Dim bResult As Boolean

        ' The selected line is passed the same way as in BtnHold_Click.
        nLineIndex = Me.ListLines.SelectedIndex

        bResult = VaxSIPUserAgentOCX.UnHoldLine(nLineIndex)
        If Not bResult Then
            ErrorMessages()
        End If
    End Sub


    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        ' The list is cleared first so it holds only what LoadComboBox adds this time.
        ComboBox1.Items.Clear()
        LoadComboBox(ComboBox1, "transfer", ".txt")
    End Sub

    Private Sub StartUpTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles StartUpTimer.Tick
        ' On Error Resume Next lets a failing start-up step fall through to the later steps.
        On Error Resume Next
        ' The timer is disabled first so the start-up sequence runs only once.
        StartUpTimer.Enabled = False
        If filePathTxt.Text = "" Then
            filePathTxt.Text = "c:\powerdialer\messages"
        End If
        ' Comparing with "" is true for any non-empty text. A saved domain therefore takes the
        ' form online and loads the transfer list at start-up.
        If EditAccountDomain.Text > "" Then
            BtnOnline.PerformClick()
        End If

        If EditAccountDomain.Text > "" Then
            Me.Button6.PerformClick()
        End If

        ' With no saved password, the settings view opens so the account can be entered.
        If EditAccountAuthPassword.Text = "" Then
            Button3.PerformClick()
        End If
        If EditAccountAuthPassword.Text = "" Then
            SettingsClick.PerformClick()
        End If

        ' The phone book and the call logs load in every case.
        loadBook.PerformClick()

        loadLogsCmd.PerformClick()
    End Sub

    Private Sub SettingsClick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsClick.Click
        ' A panel whose Left is at or past the form's width is parked out of sight. Width 532,
        ' against 268 for the compact form, exposes the area to the right where the chosen panel
        ' sits.
        SettingsPanel.Visible = True
        ReportPanel.Left = 600
        Me.Width = 532
        MoreSettings.Left = 550
        LogPanel.Left = 700
        PanelDB.Left = 550
    End Sub

    Private Sub Less1Click_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Width = 268


    End Sub

    Private Sub ClickCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ClickCheck.CheckedChanged
        ' The clipboard is cleared on every change, whichever way the box goes. Unchecking also
        ' greys the box and unchecks progCheck.
        My.Computer.Clipboard.Clear()
        If ClickCheck.Checked = True Then
            ClickCheck.ForeColor = Color.Black
        End If
        If ClickCheck.Checked = False Then
            ClickCheck.ForeColor = Color.Gray
        End If
        If ClickCheck.Checked = False Then
            progCheck.Checked = False
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        ' MoreSettings is placed at Left 266 inside the wide form, and the other panels are parked
        ' past it.
        ReportPanel.Left = 750
        LogPanel.Left = 700
        Me.Width = 532
        MoreSettings.Left = 266
        PanelDB.Left = 550
        SettingsPanel.Visible = False
        
        
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Width = 268
    End Sub

    Private Sub GetVoiceMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GetVoiceMail.Click
        Dim nLineIndex As Integer
        Dim bResult As Boolean

        ' A -1 from FindLine stops the dial.
        nLineIndex = Me.FindLine()

        If nLineIndex = -1 Then
            Exit Sub
        End If

        CheckForceInbandDTMF.Checked = False

        ' Device indexes are the combo positions minus one, so the first combo entry passes -1.
        ' The same rule applies to every DialCall and AcceptCall here.
        bResult = VaxSIPUserAgentOCX.DialCall(nLineIndex, "*97", ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)
        If Not bResult Then

            ErrorMessages()
        Else

            AddToStatusLog("Line-" & Str(nLineIndex + 1) & ": Dialing.")
            Me.ListLines.Items.Item(nLineIndex) = "Line-" & Trim(Str(nLineIndex + 1)) & " : CONNECTING"
        End If
        ' The answer prompt and its blink timer are turned off whether the dial succeeded or not.
        Answer2.Visible = False
        AnswerTimer.Enabled = False
        BtnHangUp.Visible = True
    End Sub

    ''' <summary>
    ''' Dials EditPhoneNo on a free line and notes the call: the number for RedialClick and for the
    ''' recording's name, and the number and type "O" of that line for the call-log row that
    ''' OnDisconnectCall writes.
    ''' </summary>
    Private Sub BtnDial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDial.Click
        Dim nLineIndex As Integer
        Dim bResult As Boolean

        nLineIndex = Me.FindLine()

        If nLineIndex = -1 Then
            Exit Sub
        End If

        bResult = VaxSIPUserAgentOCX.DialCall(nLineIndex, EditPhoneNo.Text, ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)
        If Not bResult Then
            ErrorMessages()
            Exit Sub
        End If

        AddToStatusLog("Line-" & Str(nLineIndex + 1) & ": Dialing.")
        Me.ListLines.Items.Item(nLineIndex) = "Line-" & Trim(Str(nLineIndex + 1)) & " : CONNECTING"
        PhoneNumTxT.Text = EditPhoneNo.Text
        If nLineIndex = 0 Then cidLogNum1.Text = EditPhoneNo.Text : callt.Text = "O"
        If nLineIndex = 1 Then cidLogNum2.Text = EditPhoneNo.Text : callt1.Text = "O"
        Answer2.Visible = False
        AnswerTimer.Enabled = False
        BtnHangUp.Visible = True

        ' Placed after the dial, so only a failed write of the last-number file is ignored.
        On Error Resume Next
        System.IO.File.WriteAllText("C:\powerdialer\bin\lastnumbercalled.txt", EditPhoneNo.Text)
    End Sub

    ''' <summary>
    ''' Hangs up the selected line and at once logs the call and resets the form, as
    ''' OnDisconnectCall does when the far end hangs up.
    ''' </summary>
    Private Sub BtnHangUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnHangUp.Click
        Dim nLineIndex As Integer = Me.ListLines.SelectedIndex
        If VaxSIPUserAgentOCX.Disconnect(nLineIndex) Then
            VaxSIPUserAgentOCX_OnDisconnectCall(VaxSIPUserAgentOCX, New AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent(nLineIndex))
        Else
            ErrorMessages()
        End If
    End Sub

    ''' <summary>
    ''' A keypad key adds its digit (named after "BtnDialPad": 0-9, Star, No for #) to EditPhoneNo
    ''' and sends it to the far end when the selected line is in a call.
    ''' </summary>
    Private Sub BtnDialPad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDialPad0.Click, BtnDialPad1.Click, BtnDialPad2.Click, BtnDialPad3.Click, BtnDialPad4.Click, BtnDialPad5.Click, BtnDialPad6.Click, BtnDialPad7.Click, BtnDialPad8.Click, BtnDialPad9.Click, BtnDialPadStar.Click, BtnDialPadNo.Click
        ' Mid from position 11 skips the ten characters of "BtnDialPad". For example,
        ' "BtnDialPad7" gives "7", "BtnDialPadStar" gives "*" and "BtnDialPadNo" gives "#".
        Dim strDigit As String = Replace(Replace(Mid(sender.Name, 11), "Star", "*"), "No", "#")
        EditPhoneNo.Text = EditPhoneNo.Text & strDigit
        ' A digit is sent as DTMF only while the selected line is busy. Otherwise the digit only
        ' extends the number to dial.
        If VaxSIPUserAgentOCX.IsLineBusy(Me.ListLines.SelectedIndex) Then
            If Not VaxSIPUserAgentOCX.DigitDTMF(Me.ListLines.SelectedIndex, strDigit) Then
                ErrorMessages()
            End If
        End If
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        EditTransferPhoneNo.Text = ComboBox1.Text
    End Sub

    Private Sub RedialClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedialClick.Click
        ' Any failure is skipped. If the file cannot be read, no digits are found, the number
        ' boxes are cleared and nothing is dialed.
        On Error Resume Next

        Dim lastNumber As String
        Dim charCode As Integer
        Dim sPath As String
        sPath = "C:\powerdialer\bin\lastnumbercalled.txt"
        Dim reader As New System.IO.StreamReader(sPath)
        RedialClick.Enabled = False

        lastNumber = reader.ReadToEnd
        reader.Close()

        Dim length As Integer = Len(lastNumber)
        Dim pos As Integer
        Dim character As String = ""
        Dim digits As String = ""


        ' Only characters with codes 48 to 57, the ASCII digits, are kept. For example, "(555)
        ' 010-0199" plus a line break becomes "5550100199".
        For pos = 1 To length
            character = Mid(lastNumber, pos, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""

            End If
            digits = digits & character

        Next
        EditPhoneNo.Text = digits
        PhoneNumTxT.Text = digits

        ' Only exactly ten digits dial automatically; any other length is left in the box.
        If Len(EditPhoneNo.Text) = 10 Then
            BtnDial.PerformClick()
        End If
    End Sub

    Private Sub timelab_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timetick.Tick
        ' The current time is shown here as well as the call timer.
        dateLab.Text = Now

        ' Both call-length labels count up by one on every tick. The display uses only calllenLab.
        calllenLab.Text = Val(calllenLab.Text) + 1
        calllenLab1.Text = Val(calllenLab1.Text) + 1
        Dim secs As String
        Dim mins As String
        Dim hrs As String

        ' The seconds are split into hours, minutes and seconds. For example, 3725 gives hrs 1,
        ' mins (3725 - 3600) \ 60 = 2 and secs 3725 - 3720 = 5, shown as "01:02:05".
        secs = Val(calllenLab.Text)
        hrs = Val(secs) \ 3600
        mins = Val(secs - Val(hrs * 3600)) \ 60
        secs = secs - (Val(hrs * 3600) + Val(mins * 60))



        ' Only single-digit values need the leading zero; two-digit values already have two
        ' characters.
        If secs = "0" Then
            secs = "00"
        End If
        If secs = "1" Then
            secs = "01"
        End If
        If secs = "2" Then
            secs = "02"
        End If
        If secs = "3" Then
            secs = "03"
        End If
        If secs = "4" Then
            secs = "04"
        End If
        If secs = "5" Then
            secs = "05"
        End If
        If secs = "6" Then
            secs = "06"
        End If

        If secs = "7" Then
            secs = "07"
        End If
        If secs = "8" Then
            secs = "08"
        End If
        If secs = "9" Then
            secs = "09"
        End If
        If mins = "0" Then
            mins = "00"
        End If
        If mins = "1" Then
            mins = "01"
        End If
        If mins = "2" Then
            mins = "02"
        End If
        If mins = "3" Then
            mins = "03"
        End If
        If mins = "4" Then
            mins = "04"
        End If
        If mins = "5" Then
            mins = "05"
        End If
        If mins = "6" Then
            mins = "06"
        End If

        If mins = "7" Then
            mins = "07"
        End If
        If mins = "8" Then
            mins = "08"
        End If
        If mins = "9" Then
            mins = "09"
        End If
        If hrs = "0" Then

            hrs = "00"
        End If
        If hrs = "1" Then

            hrs = "01"
        End If
        If hrs = "2" Then

            hrs = "02"
        End If
        If hrs = "3" Then

            hrs = "03"
        End If
        If hrs = "4" Then

            hrs = "04"
        End If
        If hrs = "5" Then

            hrs = "05"
        End If
        If hrs = "6" Then

            hrs = "06"
        End If

        If hrs = "7" Then

            hrs = "07"
        End If
        If hrs = "8" Then

            hrs = "08"
        End If
        If hrs = "9" Then

            hrs = "09"
        End If
        Statustxt.Text = "Call in progress - " & hrs & ":" & mins & ":" & secs

        ' " Recording" is appended when the record box is checked.
        If CheckStartRecording.Checked = True Then
            Statustxt.Text = Statustxt.Text & " Recording"
        End If
        If CheckStartRecording.Checked = False Then
            Statustxt.Text = Statustxt.Text & ""
        End If


    End Sub

    Private Sub CallLogOut_Click(ByVal sender As Object, ByVal e As EventArgs)
        LogPanel.Left = 275
    End Sub
    Private Sub updateSoftware_Click(ByVal sender As Object, ByVal e As EventArgs) Handles updateSoftware.Click
        ' Opens the download address with the shell's default handler, then closes the form.
        Dim url As String
        url = "http://www.softphone-vendor.example/downloads/softphone/softphone_update.exe"
        Process.Start(url)
        Me.Close()
    End Sub

    Private Sub CallLogOut_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CallLogOut.Click
        ' The report panel comes into view at Left 262 showing logView. RadioToday's click handler
        ' then runs to fill it.
        SettingsPanel.Visible = False
        MoreSettings.Left = 550
        ReportPanel.Left = 262
        ListBox1.Visible = False
        logView.Visible = True
        PanelDB.Left = 600

        RadioToday.PerformClick()
    End Sub
   

    Private Sub Less1Click_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Less1Click.Click
        ' Width 268 is the compact form, which hides every panel placed further right.
        Me.Width = 268
    End Sub
    Private Sub PoPUrl_Click(sender As Object, e As EventArgs)
        'automatically open browser to the "set" URL

        If CIDPhone.Text = "" Then
        Else
            Dim url As String = "https://app.crmtool.net/lm_sp.asp?u=" & Uri.EscapeDataString(LMUser.Text) & "&p=" & Uri.EscapeDataString(LMPass.Text) & "&w=" & Uri.EscapeDataString(LMWGroup.Text) & "&phone=" & Uri.EscapeDataString(CIDPhone.Text)

            Process.Start(url)
        End If

    End Sub

    ''' <summary>
    ''' Button5 and BtnAccept share this handler, and Answer2_Click repeats its steps. Button5.Text
    ''' also serves AnswerTimer as its blink flag.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click, BtnAccept.Click
        'Accept selected call

        On Error Resume Next

        ' The caller-id file is written before any check, so it is rewritten even when no call is
        ' selected or the accept fails.
        Dim ini As String = "c:\powerdialer\bin\callerid.ini"
        WriteINI("System", "CallerId", EditPhoneNo.Text, ini)
        WriteINI("System", "callername", CIDNameLab.Text, ini)

        AnswerTimer.Enabled = False
        Answer2.Visible = False

        Dim nIndexCall As Integer
        Dim strCallId As String
        Dim nLineIndex As Integer
        Dim bResult As Boolean

        nIndexCall = Me.ListIncomingCall.SelectedIndex

        If nIndexCall = -1 Then
            Exit Sub
        End If

        ' The id sits at the same index in ListIncomingCallIds as the selected display entry.
        strCallId = Me.ListIncomingCallIds.Items.Item(nIndexCall)

        nLineIndex = Me.FindLine()

        If nLineIndex = -1 Then
            Exit Sub
        End If


        bResult = VaxSIPUserAgentOCX.AcceptCall(nLineIndex, strCallId, ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)
        If Not bResult Then
            ErrorMessages()
            Exit Sub
        End If

        ' The ring stops only after the agent accepts; after a refusal it continues.
        StopTone()

        Me.RemoveCallIdFromList(strCallId)

        ' After removal the first remaining call is selected, so a further Accept or Reject has a
        ' target.
        If Me.ListIncomingCall.SelectedIndex = -1 And ListIncomingCall.Items.Count > 0 Then
            ListIncomingCall.SelectedIndex = 0
        End If

        Me.ListLines.Items.Item(nLineIndex) = "Line-" & Trim(Str(nLineIndex + 1)) & " : CONNECTING"
        Answer2.Visible = False
        AnswerTimer.Enabled = False
        BtnHangUp.Visible = True

        If RecordAllCalls.Checked Then
            CheckStartRecording.Checked = True
        End If
        ' callt holds the call-log type for the first line. "I" marks it incoming, as "O" marks a
        ' call made by BtnDial.
        callt.Text = "I"

        recordClick.Enabled = True
        ' CallStateTxT shows "BUSY" only when multiple calls are not allowed.
        If multiCallChk.Checked = False Then
            CallStateTxT.Text = "BUSY"
        End If

    End Sub

    Private Sub RejectClick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RejectClick.Click, BtnReject.Click
        Dim nIndexCall As Integer
        Dim strCallId As String
        Dim bResult As Boolean
        Dim callerNumCID As String
        nIndexCall = Me.ListIncomingCall.SelectedIndex

        If nIndexCall = -1 Then
            Exit Sub
        End If

        ' The call id is looked up by index, as in the accept handler.
        strCallId = Me.ListIncomingCallIds.Items.Item(nIndexCall)

        bResult = VaxSIPUserAgentOCX.RejectCall(strCallId)
        If Not bResult Then
            Me.ErrorMessages()
            Exit Sub
        End If

        Me.StopTone()

        ' The number is taken while the rejected call is still selected, before
        ' RemoveCallIdFromList shifts the selection. Index 0 reads cidLogNum1, index 1 reads
        ' cidLogNum2, and any other index logs "NO CID".
        callerNumCID = "NO CID"
        If ListIncomingCall.SelectedIndex = 0 Then
            callerNumCID = cidLogNum1.Text
        End If
        If ListIncomingCall.SelectedIndex = 1 Then
            callerNumCID = cidLogNum2.Text
        End If

        Me.RemoveCallIdFromList(strCallId)
        If Me.ListIncomingCall.SelectedIndex = -1 And Me.ListIncomingCall.Items.Count > 0 Then
            Me.ListIncomingCall.SelectedIndex = 0
        End If

        Statustxt.Text = ""
        RejectClick.Visible = False
        PopUrlClick.Visible = False
        EditPhoneNo.Text = ""

        Dim nowTime As System.DateTime
        Dim fmt As String
        Dim fmt1 As String
        Dim formatTime As String
        Dim formatDate As String
        Dim callLen As String
        'Format Time
        nowTime = System.DateTime.Now
        fmt = "hh:mm tt"
        fmt1 = "MM/dd/yy"
        formatTime = nowTime.ToString(fmt)
        formatDate = nowTime.ToString(fmt1)

        callLen = "0"

        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            callLen = calllenLab.Text
        End If
        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
            callLen = calllenLab1.Text
        End If

        callt1.Text = "M"

        Dim fileName As String
        Dim fileNameday As String
        Dim Record As String
        ' One CSV row: milTxT, the caller number, the length, the date as MM/dd/yy, the time as
        ' hh:mm tt and type "M". Text containing commas is written unquoted.
        Record = milTxT.Text & "," & callerNumCID & "," & callLen & "," & formatDate & "," & formatTime & "," & callt1.Text
        fileName = "C:\powerdialer\logs\" & dateTxT.Text & "calllog.csv"
        ' With append set to True, StreamWriter adds to the file or creates it.
        Dim objWriter As New System.IO.StreamWriter(fileName, True)
        objWriter.WriteLine(Record)
        objWriter.Close()
        'Daily log -----------
        fileNameday = "C:\powerdialer\logs\" & dateTxT.Text & dayTxT.Text & "calllog.csv"
        Dim objWriterday As New System.IO.StreamWriter(fileNameday, True)
        objWriterday.WriteLine(Record)
        objWriterday.Close()
        ' The log type, call state and caller name are cleared once both rows are written.
        callt1.Text = ""
        CallStateTxT.Text = ""
        CIDNameLab.Text = ""
        TransferPanel.Left = 800

    End Sub

    Private Sub PopUrlClick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PopUrlClick.Click
        Dim url As String = ""
        ' Nothing opens when there is no caller number.
        If CIDPhone.Text = "" Then
        Else
            If LMUser.Text = Trim("solve360") Then
                ' For this one account name the page address is the first three characters of
                ' CIDPhone, then LMPass as typed, then characters 4 to 11. For example,
                ' "5550100199" with LMPass "-" gives "555-0100199".
                url = "https://secure.solve360.com/phonenumber/" & Uri.EscapeDataString(Mid(CIDPhone.Text, 1, 3)) & Trim(LMPass.Text) & Uri.EscapeDataString(Mid(CIDPhone.Text, 4, 8))

            Else

                ' Every other account opens a query with user, password, group and phone, each
                ' escaped with EscapeDataString.
                url = "https://app.crmtool.net/lm_sp.asp?u=" & Uri.EscapeDataString(LMUser.Text) & "&p=" & Uri.EscapeDataString(LMPass.Text) & "&w=" & Uri.EscapeDataString(LMWGroup.Text) & "&phone=" & Uri.EscapeDataString(CIDPhone.Text)
            End If
            Process.Start(url)
        End If
    End Sub


    Private Sub AnswerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles AnswerTimer.Tick
        ' Each tick flips Answer2's visibility, using Button5's text as the flag: "" shows it and
        ' sets ".", "." hides it and sets "". The Exit Sub stops the second test from undoing the
        ' first in the same tick, and any other text leaves the prompt unchanged.
        If Button5.Text = "" Then
            Answer2.Visible = True

            Button5.Text = "."
            Exit Sub
        End If

        If Button5.Text = "." Then
            Answer2.Visible = False
            Button5.Text = ""
        End If

    End Sub

    Private Sub Answer2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Answer2.Click
        ' Clicking the blinking prompt accepts the selected call by the same steps as
        ' Button5_Click.
        AnswerTimer.Enabled = False
        Answer2.Visible = False

        On Error Resume Next

        Dim ini As String = "c:\powerdialer\bin\callerid.ini"
        WriteINI("System", "CallerId", EditPhoneNo.Text, ini)
        WriteINI("System", "callername", CIDNameLab.Text, ini)

        Dim nIndexCall As Integer
        Dim strCallId As String
        Dim nLineIndex As Integer
        Dim bResult As Boolean

        nIndexCall = Me.ListIncomingCall.SelectedIndex

        If nIndexCall = -1 Then
            Exit Sub
        End If

        strCallId = Me.ListIncomingCallIds.Items.Item(nIndexCall)

        nLineIndex = Me.FindLine()

        If nLineIndex = -1 Then
            Exit Sub
        End If

        bResult = VaxSIPUserAgentOCX.AcceptCall(nLineIndex, strCallId, ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)
        If Not bResult Then
            ErrorMessages()
            Exit Sub
        End If

        StopTone()

        Me.RemoveCallIdFromList(strCallId)

        If Me.ListIncomingCall.SelectedIndex = -1 And ListIncomingCall.Items.Count > 0 Then
            ListIncomingCall.SelectedIndex = 0
        End If

        Me.ListLines.Items.Item(nLineIndex) = "Line-" & Trim(Str(nLineIndex + 1)) & " : CONNECTING"
        Answer2.Visible = False
        AnswerTimer.Enabled = False
        BtnHangUp.Visible = True


        If RecordAllCalls.Checked Then
            CheckStartRecording.Checked = True
        End If
        callt.Text = "I"

        recordClick.Enabled = True
        If multiCallChk.Checked = False Then
            CallStateTxT.Text = "BUSY"
        End If

    End Sub

    Private Sub CallTranClick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CallTranClick.Click
        If EditTransferPhoneNo.Text = "" Then
            Exit Sub
        End If

        ' The transfer leg always uses the second line (index 1); with a single line it is not
        ' open, and the dial below is refused and logged.
        ListLines.SelectedIndex = Math.Min(1, ListLines.Items.Count - 1)
        Dim character As String
        Dim pos As Integer
        Dim digits As String = ""
        Dim charCode As Integer
        Dim number As String = EditTransferPhoneNo.Text
        Dim length As Integer = Len(number)
        Dim nLineIndex2 As Integer = 1
        character = ""

        Dim bResult As Boolean

        ' The digit filter is the same as in RedialClick_Click.
        For pos = 1 To length
            character = Mid(number, pos, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits & character

        Next
        number = digits

        ' The transfer leg always dials on line index 1, whatever line was selected before.
        bResult = VaxSIPUserAgentOCX.DialCall(nLineIndex2, number, ComboAudioIn.SelectedIndex - 1, ComboAudioOut.SelectedIndex - 1)

        If Not bResult Then
            ErrorMessages()
        Else
            AddToStatusLog("Line-" & Str(nLineIndex2 + 1) & ": Dialing.")
            Me.ListLines.Items.Item(nLineIndex2) = "Line-" & Trim(Str(nLineIndex2 + 1)) & " : CONNECTING"
        End If
        BtnHangUp.Visible = True

        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            cidLogNum1.Text = EditPhoneNo.Text
        End If
        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
            cidLogNum2.Text = EditTransferPhoneNo.Text
        End If

    End Sub

    Private Sub CloseTranPan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseTranPan.Click
        ' Parks the transfer panel out of sight and reloads the transfer list through Button6.
        TransferPanel.Left = 800

        CIDNameLab.Text = ""
        Button6.PerformClick()
    End Sub

    Private Sub TransferPush_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TransferPush.Click
        ' A missing or unreadable INI is skipped, leaving the panel shown.
        On Error Resume Next

        ' Brings the transfer panel into view and restores the number that the combo handler last
        ' saved.
        TransferPanel.Left = 10
        Dim sPath As String
        sPath = "c:\powerdialer\bin\transfernum.ini"

        EditTransferPhoneNo.Text = ReadINI("System", "Transfernum", sPath)


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The chosen number is saved to the INI that TransferPush_Click reads back next time.
        EditTransferPhoneNo.Text = ComboBox1.Text
        Dim sPath As String
        sPath = "c:\powerdialer\bin\transfernum.ini"

        WriteINI("System", "Transfernum", EditTransferPhoneNo.Text, sPath)
    End Sub

#End Region

    
End Class
