' Backs the main dialer form's settings, audio, chat and clipboard-dialing controls. Most handlers
' pass a control's state to the SIP user agent control; per-line options also record the accepted
' value in an array indexed by the selected line. On load the form sets default option boxes,
' reads the account INI file if present, fills the date fields and finally starts StartUpTimer.
' LoadIniData and SaveIniData share one INI file and its key names. A timer polls the clipboard,
' reduces its text to a ten-digit number, and either dials at once or enables LMtimer, depending
' on progCheck.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    Public WithEvents portLabel As System.Windows.Forms.Label
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing step, such as a bad INI value, is skipped and loading carries on with the
        ' next line, so the form still opens with whatever values were set.
        On Error Resume Next

        clearNumber1.SendToBack()
        clearNumber.SendToBack()

        ' Setting these boxes raises their CheckedChanged handlers; echo cancellation is enabled
        ' at once, while the codec handler acts only when BtnOnline reads "Offline".
        CheckEchoCancel.Checked = True
        CheckGSM610.Checked = True
        CheckiLBC.Checked = True
        CheckG711A.Checked = True
        CheckG711U.Checked = True
        CheckG729.Checked = True
        LabelChatTyping.Text = ""

        ' When CheckIni does not report the account file, the controls keep their designer values.
        If (CheckIni("c:\powerdialer\bin\zoomacc.ini")) Then
            LoadIniData()
        End If

        Dim myDate As DateTime = DateTime.Now

        ' Both fields get two-digit text; a run on the fifth of March gives "03" and "05".
        dateTxT.Text = myDate.ToString("MM")
        dayTxT.Text = myDate.ToString("dd")

        ' PerformClick runs the button's Click handler immediately, as if the user had clicked it.
        loadLogsCmd.PerformClick()

        Dim myVersion As String

        myVersion = "Ver.5.0.4"

        websiteCmd.Visible = False


        ' The first two letters of the customer number choose the setup. "DT" copies the MAC
        ' address field into the password box, makes the number editable, sets the title and shows
        ' websiteCmd. "DA" uses the customer number itself as the password and sets the title. Any
        ' other prefix, including one shorter than two letters, changes none of these.
        If Mid(cusNumber.Text, 1, 2) = "DT" Then
            EditAccountAuthPassword.Text = macAddressTxT.Text
        End If


        If Mid(cusNumber.Text, 1, 2) = "DT" Then
            cusNumber.Enabled = True
        End If

        If Mid(cusNumber.Text, 1, 2) = "DA" Then

            EditAccountAuthPassword.Text = cusNumber.Text

        End If
        If Mid(cusNumber.Text, 1, 2) = "DT" Then
            Me.Text = "Click Dialer       " & myVersion
        End If

        If Mid(cusNumber.Text, 1, 2) = "DA" Then
            Me.Text = "Click Dialer       " & myVersion
        End If
        If Mid(cusNumber.Text, 1, 2) = "DT" Then
            websiteCmd.Visible = True
        End If

        ' The timer is started last, so its ticks find the loaded settings and title in place.
        StartUpTimer.Enabled = True

    End Sub

    Private Sub CheckStartConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckStartConf.CheckedChanged
        Dim i As Integer
        Dim nTotalBusyLine As Integer = 0

        ' Counts busy lines across every line id from 0 to m_nTotalLine - 1.
        For i = 0 To m_nTotalLine - 1
            If (VaxSIPUserAgentOCX.IsLineBusy(i) = True) Then
                nTotalBusyLine = nTotalBusyLine + 1
            End If
        Next
        ' With one busy line, the count of 1 makes the check revert. Unchecking here raises this
        ' handler again with Checked False, and that run passes the test and returns.
        If (nTotalBusyLine < 2 And CheckStartConf.Checked = True) Then
            CheckStartConf.Checked = False
            MessageBox.Show("Dial/receive more than one calls and then click start conference check box.", "VaxVoIP SDK")
            Exit Sub
        End If
    End Sub

    Private Sub CheckMuteLineSPK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMuteLineSPK.CheckedChanged
        Dim nLineId As Integer
        ' The option applies to the line selected in ListLines. The array is only updated after
        ' the control accepts the change, so it holds the last accepted value for each line.
        nLineId = ListLines.SelectedIndex
        If (VaxSIPUserAgentOCX.MuteLineSPK(nLineId, CheckMuteLineSPK.Checked) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        m_arrayMuteLineSPK(nLineId) = CheckMuteLineSPK.Checked
    End Sub

    Private Sub CheckMuteLineMIC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMuteLineMIC.CheckedChanged
        Dim nLineId As Integer
        ' Same pattern as the speaker mute above, for the selected line's microphone.
        nLineId = ListLines.SelectedIndex
        If (VaxSIPUserAgentOCX.MuteLineMIC(nLineId, CheckMuteLineMIC.Checked) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        m_arrayMuteLineMIC(nLineId) = CheckMuteLineMIC.Checked
    End Sub

    Private Sub CheckSpkMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSpkMute.CheckedChanged
        ' Takes no line id, unlike MuteLineSPK, and its result is not checked.
        VaxSIPUserAgentOCX.MuteSpk(CheckSpkMute.Checked)
    End Sub

    Private Sub CheckMuteMic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMuteMic.CheckedChanged
        VaxSIPUserAgentOCX.MuteMic(CheckMuteMic.Checked)
    End Sub

    Private Sub CheckMicBoost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMicBoost.CheckedChanged
        ' Mic boost, AGC and echo cancellation each map the box straight to an enable or disable
        ' call, with no result check and no stored state.
        If CheckMicBoost.Checked Then
            VaxSIPUserAgentOCX.EnableMicBoost()
        Else
            VaxSIPUserAgentOCX.DisableMicBoost()
        End If
    End Sub

    Private Sub CheckAGC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAGC.CheckedChanged
        If CheckAGC.Checked Then
            VaxSIPUserAgentOCX.EnableAGC()
        Else
            VaxSIPUserAgentOCX.DisableAGC()
        End If
    End Sub

    Private Sub CheckEchoCancel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEchoCancel.CheckedChanged
        If CheckEchoCancel.Checked Then
            VaxSIPUserAgentOCX.EnableEchoNoiseCancellation()
        Else
            VaxSIPUserAgentOCX.DisableEchoNoiseCancellation()
        End If
    End Sub

    ''' <summary>
    ''' While online, a codec box that changes makes the codec choice again as BtnOnline_Click_1
    ''' makes it on going online.
    ''' </summary>
    Private Sub CheckCodec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckG711U.CheckedChanged, CheckG729.CheckedChanged, CheckG711A.CheckedChanged, CheckGSM610.CheckedChanged, CheckiLBC.CheckedChanged
        If BtnOnline.Text <> "Offline" Then Exit Sub
        ' Clearing first makes the selection match exactly the checked boxes. Each checked box
        ' then adds its own number; with only CheckG729 and CheckGSM610 checked, 4 and then 0 are
        ' selected.
        VaxSIPUserAgentOCX.DeselectAllVoiceCodec()
        If CheckG711U.Checked Then VaxSIPUserAgentOCX.SelectVoiceCodec(3)
        If CheckG729.Checked Then VaxSIPUserAgentOCX.SelectVoiceCodec(4)
        If CheckG711A.Checked Then VaxSIPUserAgentOCX.SelectVoiceCodec(2)
        If CheckGSM610.Checked Then VaxSIPUserAgentOCX.SelectVoiceCodec(0)
        If CheckiLBC.Checked Then VaxSIPUserAgentOCX.SelectVoiceCodec(1)
    End Sub

    Private Sub StartTone()
        Dim TONEPATH As String

        If multiCallChk.Checked = True Then


        Else

            If cidLine1.Text = "Line-1 : BUSY" Then
                Exit Sub
            End If
            If Ring2CheckBox.Checked = True Then
                TONEPATH = "ring2.wav"
                PlaySound(TONEPATH, 0, &H20000 Or &HB)
            End If
            ' Returning here keeps ring.wav from replacing ring2.wav once it has started.
            If Ring2CheckBox.Checked = True Then
                Exit Sub
            End If

            TONEPATH = "ring.wav"
            PlaySound(TONEPATH, 0, &H20000 Or &HB)
            Exit Sub

        End If

        If cidLine1.Text = "Line-1 : FREE" Then

            TONEPATH = "ring.wav"
            PlaySound(TONEPATH, 0, &H20000 Or &HB)

        End If

        If cidLine1.Text = "Line-1 : BUSY" Then

            TONEPATH = "ring2.wav"
            PlaySound(TONEPATH, 0, &H20000 Or &HB)

        End If

    End Sub

    Private Sub StopTone()
        ' PlaySound with no sound name stops whatever sound is playing.
        PlaySound(Nothing, 0, 0)
    End Sub
    Private Sub StartDialTone()
        ' Both dial-tone wrappers act only while m_bPlayDialTone is set, which mirrors
        ' CheckPlayDialTone.
        If (m_bPlayDialTone = True) Then
            StartTone()
        End If
    End Sub

    Private Sub StopDialTone()
        If (m_bPlayDialTone = True) Then
            StopTone()
        End If
    End Sub

    Private Sub CheckPlayDialTone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckPlayDialTone.CheckedChanged
        ' The tone is stopped before the flag changes. Otherwise, turning the option off could
        ' leave a tone playing that StopDialTone, now gated off, would never stop.
        If (m_bPlayDialTone = True) Then
            StopTone()
        End If
        m_bPlayDialTone = CheckPlayDialTone.Checked
    End Sub

    Private Sub CheckForceInbandDTMF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForceInbandDTMF.CheckedChanged
        Dim i As Integer
        ' Applies to every line, not just the selected one.
        For i = 0 To m_nTotalLine - 1
            If (CheckForceInbandDTMF.Checked = True) Then
                VaxSIPUserAgentOCX.EnableForceInbandDTMF(i)
            Else
                VaxSIPUserAgentOCX.DisableForceInbandDTMF(i)
            End If
        Next
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnFailToTransfer(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnFailToTransferEvent) Handles VaxSIPUserAgentOCX.OnFailToTransfer
        AddToStatusLog("Fail to Transfer: " + e.reasonPhrase)
    End Sub

    Private Sub CheckAllowListenConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllowListenConf.CheckedChanged
        Dim nLineId As Integer
        nLineId = ListLines.SelectedIndex
        ' ConfAllowLine takes both permissions together, so each of these two handlers sends both
        ' boxes' current states but records only its own flag.
        If (VaxSIPUserAgentOCX.ConfAllowLine(nLineId, CheckAllowListenConf.Checked, CheckAllowSpeakConf.Checked) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        m_arrayAllowListenConf(nLineId) = CheckAllowListenConf.Checked
    End Sub

    Private Sub CheckAllowSpeakConf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllowSpeakConf.CheckedChanged
        Dim nLineId As Integer
        nLineId = ListLines.SelectedIndex
        If (VaxSIPUserAgentOCX.ConfAllowLine(nLineId, CheckAllowListenConf.Checked, CheckAllowSpeakConf.Checked) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        m_arrayAllowSpeakConf(nLineId) = CheckAllowSpeakConf.Checked
    End Sub

    Private Function SpkListenChannel(ByVal ListenLeft As Boolean, ByVal ListenRight As Boolean) As Short
        ' Left only gives 0 and right only gives 1. Both or neither give 2; for example (True,
        ' True) returns 2.
        If (ListenLeft = True And ListenRight = False) Then
            Return 0
        ElseIf (ListenLeft = False And ListenRight = True) Then
            Return 1
        End If
        Return 2
    End Function
    Private Sub BtnSendChatMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendChatMsg.Click
        ' With no recipient nothing is sent. An empty message text is not checked for.
        If (EditSendChatUserName.Text.Length = 0) Then
            Exit Sub
        End If

        ' When sending fails the text stays in the box. On success it is echoed with a "Me: "
        ' prefix and the box is cleared.
        If (VaxSIPUserAgentOCX.ChatSendMessageText(EditSendChatUserName.Text, EditSendChatMsg.Text, 101, 0) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        ListChatMsg.Items.Add("Me: " & EditSendChatMsg.Text)
        EditSendChatMsg.Text = ""
    End Sub

    Private Sub BtnAddChatContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddChatContact.Click
        ' The contact reaches the list only after the control accepts it. Nothing here rejects a
        ' name already in the list.
        If (VaxSIPUserAgentOCX.ChatAddContact(EditChatContact.Text) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        ListChatContact.Items.Add(EditChatContact.Text)
        ' Selecting the first entry when none is selected gives BtnRemoveChatContact a target.
        If (ListChatContact.SelectedIndex = -1) Then
            ListChatContact.SelectedIndex = 0
        End If
        EditChatContact.Text = ""
    End Sub

    Private Sub BtnRemoveChatContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveChatContact.Click
        If (ListChatContact.SelectedIndex = -1) Then
            Exit Sub
        End If

        ' The SDK knows the contact by its name alone, without the " [Status]" suffix that
        ' OnChatContactStatus adds to the entry.
        If (VaxSIPUserAgentOCX.ChatRemoveContact(Split(CStr(ListChatContact.Items(ListChatContact.SelectedIndex)), " [")(0)) = False) Then
            ErrorMessages()
            Exit Sub
        End If
        ' The entry is removed from the list only after the control has dropped the contact.
        ListChatContact.Items.RemoveAt(ListChatContact.SelectedIndex)
    End Sub

    Private Sub ComboMyChatStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMyChatStatus.SelectedIndexChanged
        ' Clearing the selection raises this event with -1, which is ignored.
        If (ComboMyChatStatus.SelectedIndex = -1) Then
            Exit Sub
        End If

        ' The combo's position is sent as the status number.
        If (VaxSIPUserAgentOCX.ChatSetMyStatus(ComboMyChatStatus.SelectedIndex) = False) Then
            ErrorMessages()
            Exit Sub
        End If

    End Sub

    Private Function GetStatusText(ByVal StatusId As Integer) As String
        Dim ret As String = ""
        ' Ids 0 to 4 have names; any other id gives an empty string, so the contact shows as "name
        ' []".
        Select Case (StatusId)
            Case 0
                ret = "Online"
            Case 1
                ret = "Offline"
            Case 2
                ret = "Away"
            Case 3
                ret = "On the phone"
            Case 4
                ret = "Busy"
        End Select
        Return ret
    End Function

    Private Sub VaxSIPUserAgentOCX_OnChatContactStatus(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatContactStatusEvent) Handles VaxSIPUserAgentOCX.OnChatContactStatus
        Dim i As Integer
        Dim strTemp As String
        For i = 0 To ListChatContact.Items.Count - 1
            strTemp = CStr(ListChatContact.Items(i))
            strTemp = strTemp.ToUpper
            ' The match is case-insensitive and on the name before any " [Status]" suffix, so an
            ' entry that already carries one is still found and rewritten with the new status.
            If (Split(strTemp, " [")(0) = e.userName.ToUpper) Then
                ' Every matching entry is rewritten, not just the first, and takes the case of
                ' e.userName. With userName "user1" and status 4, the entry "USER1 [Away]" becomes
                ' "user1 [Busy]".
                ListChatContact.Items(i) = e.userName & " [" & GetStatusText(e.statusId) & "]"
            End If
        Next
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnChatRecvMsgText(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTextEvent) Handles VaxSIPUserAgentOCX.OnChatRecvMsgText
        ' Shows only the text between the first ">" and the next "<", so "<b>hi</b>" is shown as
        ' "hi". Text with no ">", or no "<" after it, is shown whole.
        Dim nIndex1 As Integer = e.msgText.IndexOf(">")
        Dim nIndex2 As Integer
        If (nIndex1 = -1) Then
            ListChatMsg.Items.Add(e.userName & ": " & e.msgText)
        Else
            nIndex1 = nIndex1 + 1
            nIndex2 = e.msgText.IndexOf("<", nIndex1)
            If (nIndex2 = -1) Then
                ListChatMsg.Items.Add(e.userName & ": " & e.msgText)
            Else
                ListChatMsg.Items.Add(e.userName & ": " & e.msgText.Substring(nIndex1, nIndex2 - nIndex1))
            End If
            ' Only messages containing ">" scroll the list to the newest entry.
            ListChatMsg.TopIndex = ListChatMsg.Items.Count - 1
        End If
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnChatRecvMsgTypingStart(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTypingStartEvent) Handles VaxSIPUserAgentOCX.OnChatRecvMsgTypingStart
        LabelChatTyping.Text = e.userName & " is typing message"
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnChatRecvMsgTypingStop(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTypingStopEvent) Handles VaxSIPUserAgentOCX.OnChatRecvMsgTypingStop
        LabelChatTyping.Text = ""
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnChatSendMsgTextFail(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextFailEvent) Handles VaxSIPUserAgentOCX.OnChatSendMsgTextFail
        AddToStatusLog("Send Message Fail.")
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnChatSendMsgTextSuccess(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextSuccessEvent) Handles VaxSIPUserAgentOCX.OnChatSendMsgTextSuccess
        AddToStatusLog("Send Message Success.")
    End Sub

    Private Sub CheckForwardCall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForwardCall.CheckedChanged
        ' Turning forwarding on needs a target number; without one the box is unchecked again,
        ' which runs this handler once more to turn it off. Turning it off needs no number.
        If (CheckForwardCall.Checked And EditForwardCallPhoneNo.Text = "") Then
            MsgBox("Please enter a phone number.")
            CheckForwardCall.Checked = False
            Exit Sub
        End If

        ' The control receives both the on/off state and the number. On failure the box keeps its
        ' state and the error is reported.
        If (VaxSIPUserAgentOCX.ForwardCall(CheckForwardCall.Checked, EditForwardCallPhoneNo.Text) = False) Then
            ErrorMessages()
            Exit Sub
        End If
    End Sub

    Private Sub CheckDisturb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDisturb.CheckedChanged
        If (CheckDisturb.Checked = True) Then
            VaxSIPUserAgentOCX.EnableDonotDisturb()
        Else
            VaxSIPUserAgentOCX.DisableDonotDisturb()
        End If
    End Sub

    Private Sub RadioVCNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each voice-changer handler passes one fixed preset value; the normal voice uses -1.
        VaxSIPUserAgentOCX.VoiceChanger(-1)
    End Sub

    Private Sub RadioVCGrandpa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VaxSIPUserAgentOCX.VoiceChanger(4)
    End Sub

    Private Sub RadioVCTeen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VaxSIPUserAgentOCX.VoiceChanger(8)
    End Sub

    Private Sub RadioVCHouseHold_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VaxSIPUserAgentOCX.VoiceChanger(12)
    End Sub

    Private Sub RadioVCHelium_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VaxSIPUserAgentOCX.VoiceChanger(16)
    End Sub

    Private Sub RadioVCChipmunk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VaxSIPUserAgentOCX.VoiceChanger(20)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveIniData()
    End Sub

    Public Sub LoadIniData()
        ' A value that cannot be converted, such as text in recordall or multiline that is not a
        ' number or Boolean, fails only its own line, and that control keeps its previous state.
        On Error Resume Next

        Dim adminAccess As String
        Dim filePath As String
        filePath = "c:\powerdialer\bin\zoomacc.ini"

        ' Key and control names do not line up: the user name box reads AuthLogin, the auth login
        ' box reads Login, the domain box reads SIPProxy and the proxy box reads OutBoundProxy.
        cusNumber.Text = ReadINI("Data", "customernumber", filePath)
        EditAccountDisplayName.Text = ReadINI("Data", "Displayname", filePath)
        EditAccountUserName.Text = ReadINI("Data", "AuthLogin", filePath)
        EditAccountAuthLogin.Text = ReadINI("Data", "Login", filePath)
        EditAccountAuthPassword.Text = ReadINI("Data", "Password", filePath)
        EditAccountDomain.Text = ReadINI("Data", "SIPProxy", filePath)
        EditAccountSIPProxy.Text = ReadINI("Data", "OutBoundProxy", filePath)
        macAddressTxT.Text = ReadINI("Data", "macAddress", filePath)

        byteTxT.Text = ReadINI("Data", "bytesize", filePath)
        ' 50 is the default clipboard length limit that btnRead_Click checks.
        If byteTxT.Text = "" Then
            byteTxT.Text = "50"
        End If
        ' SaveIniData writes "0" or "1" here, which become Unchecked or Checked.
        RecordAllCalls.CheckState = ReadINI("Data", "recordall", filePath)
        filePathTxt.Text = ReadINI("Data", "wavpath", filePath)
        LMUser.Text = ReadINI("Data", "LMUser", filePath)
        LMPass.Text = ReadINI("Data", "LMPass", filePath)
        LMWGroup.Text = ReadINI("Data", "LMWGroup", filePath)
        ' These keys are saved as CStr of a Boolean ("True" or "False") and convert back to
        ' Boolean here.
        multiCallChk.Checked = ReadINI("Data", "multiline", filePath)
        Ring2CheckBox.Checked = ReadINI("Data", "Ring2", filePath)

        progCombo.Text = ReadINI("Data", "progdelay", filePath)
        adminAccess = ReadINI("Data", "adminaccess", filePath)

        ' Only the exact value "1" unlocks the customer number; any other value leaves its state
        ' as the designer set it.
        If adminAccess = "1" Then
            cusNumber.Enabled = True
        End If

        ' randomport holds the numeric CheckState that SaveIniData writes.
        CheckBox1.CheckState = ReadINI("Data", "randomport", filePath)
        portLabel.Text = ReadINI("Data", "portnumber", filePath)

        If portLabel.Text = "" Then
            portLabel.Text = "5560"
        End If

        Dim seconds As String = DateTime.Now.ToString("ss")

        ' A random port is "57" followed by the current seconds. At 12:30:07 the port is 5707, so
        ' it always falls between 5700 and 5759.
        If CheckBox1.CheckState = CheckState.Checked Then

            portLabel.Text = "57" & seconds

        End If

        ' Unchecked forces 5560 whatever port was saved. Indeterminate keeps the saved port, or
        ' 5560 if none was saved.
        If CheckBox1.CheckState = CheckState.Unchecked Then

            portLabel.Text = "5560"

        End If

        Dim filePathCid As String
        filePathCid = "c:\powerdialer\bin\zoomaccCID.ini"

        ' When the account file has no display name, the one in the caller-ID INI file is used.
        If EditAccountDisplayName.Text = "" Then
            EditAccountDisplayName.Text = ReadINI("Data", "Displayname", filePathCid)
        End If


    End Sub

    Private Sub SaveSettings2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettings2.Click
        SaveIniData()
    End Sub

    Public Sub SaveIniData()


        Dim filePath As String
        Dim digits As String
        Dim length As Integer
        Dim pos As Integer
        Dim displayName As String


        filePath = "c:\powerdialer\bin\zoomacc.ini"

        ' From here on a failing write is skipped and the rest are still attempted.
        On Error Resume Next


        Dim recAll As String = "0"

        ' Saved as "1" or "0" so that LoadIniData can turn it back into a CheckState.
        If RecordAllCalls.Checked = True Then
            recAll = "1"
        End If

        If RecordAllCalls.Checked = False Then
            recAll = "0"
        End If

        ' This first write stores the name as typed. The last line of the method overwrites it
        ' with the digits-only form, which is what the file ends up holding.
        WriteINI("Data", "Displayname", EditAccountDisplayName.Text, filePath)
        WriteINI("Data", "byteSize", Trim(byteTxT.Text), filePath)
        WriteINI("Data", "recordall", recAll, filePath)
        WriteINI("Data", "wavpath", filePathTxt.Text, filePath)
        WriteINI("Data", "LMUser", LMUser.Text, filePath)
        WriteINI("Data", "LMPass", LMPass.Text, filePath)
        WriteINI("Data", "LMWGroup", LMWGroup.Text, filePath)
        WriteINI("Data", "multiline", CStr(multiCallChk.Checked), filePath)
        WriteINI("Data", "InbandDTMF", CStr(CheckForceInbandDTMF.Checked), filePath)
        WriteINI("Data", "Ring2", CStr(Ring2CheckBox.Checked), filePath)
        WriteINI("Data", "progdelay", progCombo.Text, filePath)

        ' The CheckState is written as its number: 0, 1 or 2.
        WriteINI("Data", "randomport", CheckBox1.CheckState, filePath)
        ' A random port is saved as well, but LoadIniData computes a new one whenever randomport
        ' is checked.
        WriteINI("Data", "portnumber", portLabel.Text, filePath)

        Dim character As String
        Dim charCode As Integer


        displayName = EditAccountDisplayName.Text
        length = Len(displayName)
        character = ""
        digits = ""

        ' Keeps only characters with codes 48 to 57, the digits 0 to 9. "(555) 123-4567" becomes
        ' "5551234567", and an empty name stays empty.
        For pos = 1 To length
            character = Mid(displayName, pos, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits + character
        Next
        ' The box is updated too, so the user sees the stripped name.
        EditAccountDisplayName.Text = digits
        WriteINI("Data", "Displayname", EditAccountDisplayName.Text, filePath)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckIni("c:\powerdialer\bin\zoomacc.ini") Then
            LoadIniData()
        End If
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The display name is stripped here and again in SaveIniData. Stripping a second time
        ' changes nothing.
        cusNumber.Text = UCase(cusNumber.Text)

        Dim character As String
        Dim charCode As Integer
        Dim pos As Integer
        Dim displayName As String
        Dim length As Integer
        Dim digits As String

        displayName = EditAccountDisplayName.Text
        length = Len(displayName)
        character = ""
        digits = ""

        For pos = 1 To length
            character = Mid(displayName, pos, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If
            digits = digits + character
        Next
        EditAccountDisplayName.Text = digits
        SaveIniData()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Errors from the clipboard call, for example when the text is empty or the clipboard is
        ' in use, are ignored.
        On Error Resume Next
        My.Computer.Clipboard.SetText(EditPhoneNo.Text)

    End Sub


    Private Sub clipboard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clipboard.Tick
        ' Each tick reads the clipboard only while ClickCheck is checked.
        If ClickCheck.Checked = False Then
            Exit Sub
        End If

        btnRead.PerformClick()

    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        On Error Resume Next

        ' Empty or non-text clipboard content ends the read.
        If My.Computer.Clipboard.GetText = "" Then
            Exit Sub
        End If

        Dim clipboardText As String
        Dim charCode As Integer

        Dim character As String
        Dim pos As Integer
        Dim length As Integer
        Dim digits As String


        clipboardText = My.Computer.Clipboard.GetText



        If byteTxT.Text = "" Then
            byteTxT.Text = "50"
        End If

        ' Text longer than the limit is ignored; with the default 50, a 51-character copy is
        ' skipped. Val gives 0 for non-numeric limit text, so any clipboard text is then skipped.
        If Len(clipboardText) > Val(byteTxT.Text) Then
            Exit Sub
        End If

        length = Len(clipboardText)

        character = ""
        digits = ""

        ' The same digit filter that SaveIniData applies to the display name.
        For pos = 1 To length

            character = Mid(clipboardText, pos, 1)
            charCode = Asc(character)
            If charCode < 48 Or charCode > 57 Then
                character = ""

            End If
            digits = digits & character
        Next

        ' A leading 1 is dropped and at most the next ten digits are kept. "1 (555) 123-4567"
        ' gives "15551234567", which becomes "5551234567".
        If Mid(digits, 1, 1) = "1" Then
            digits = Mid(digits, 2, 10)
        End If

        EditPhoneNo.Text = digits
        ' PhoneNumTxT keeps the digits even when EditPhoneNo is cleared below for the wrong
        ' length.
        PhoneNumTxT.Text = digits

        ' Only exactly ten digits stay in EditPhoneNo; a seven-digit copy clears it.
        If Len(EditPhoneNo.Text) < 10 Then
            EditPhoneNo.Text = ""
        End If
        If Len(EditPhoneNo.Text) > 10 Then
            EditPhoneNo.Text = ""
        End If
        If progCheck.Checked = False Then
            ' In direct mode a ten-digit number is dialed at once. The clipboard is then cleared
            ' so the next timer tick does not read and dial the same number again.
            If Len(EditPhoneNo.Text) = 10 Then
                BtnDial.PerformClick()
            End If

            If Len(EditPhoneNo.Text) = 10 Then
                My.Computer.Clipboard.Clear()
            End If

            Exit Sub

        End If

        If progCheck.Checked = True Then
            ' Progressive mode leaves the clipboard as it is and enables LMtimer, even when
            ' EditPhoneNo was just cleared.
            LMtimer.Enabled = True


        End If

    End Sub


End Class
