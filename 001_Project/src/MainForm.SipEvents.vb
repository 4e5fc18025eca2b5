Option Strict Off
Option Explicit On

Imports System.IO
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub VaxSIPUserAgentOCX_OnCallTransferAccepted(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnCallTransferAcceptedEvent) _
    Handles VaxSIPUserAgentOCX.OnCallTransferAccepted
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Transfer accepted.")
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnConnecting(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnConnectingEvent) _
    Handles VaxSIPUserAgentOCX.OnConnecting
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Connecting.")
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnDisconnectCall(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent) _
    Handles VaxSIPUserAgentOCX.OnDisconnectCall
        ' After an error, execution moves on to the next statement, so a failing log write or
        ' control call does not stop the UI reset further down.
        On Error Resume Next
        RedialClick.Enabled = True
        Dim callLine As Integer
        callLine = 0
        StopDialTone()
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Hung up.")
        ' callLine takes the event's zero-based line and picks which caller ID field and which
        ' call type field go into the row.
        callLine = e.lineNo
        BtnHangUp.Visible = False
        AnswerTimer.Enabled = False
        Answer2.Visible = False
        Statustxt.Text = ""
        RejectClick.Visible = False
        PopUrlClick.Visible = False


        Dim dnow As DateTime
        Dim strDateFormat As String
        Dim strTimeFormat As String
        Dim strDate As String
        Dim strTime As String
        Dim FILE_NAME As String
        Dim objWriter As StreamWriter
        Dim logRow As String
        Dim objWriter2 As StreamWriter
        Dim callduration As String
        ' The time comes out as 12-hour text such as "02:05 PM". In the date format, "/" is
        ' replaced by the current culture's date separator, so the CSV date column follows the
        ' machine's regional settings.
        dnow = DateTime.Now
        strTimeFormat = "hh:mm tt"
        strDateFormat = "MM/dd/yy"
        strTime = dnow.ToString(strTimeFormat)
        strDate = dnow.ToString(strDateFormat)
        Dim callerNumber As String

        ' A line number other than 0 or 1 keeps "NO CID".
        callerNumber = "NO CID"
        If callLine = 0 Then
            callerNumber = cidLogNum1.Text
        End If
        If callLine = 1 Then
            callerNumber = cidLogNum2.Text
        End If
        callduration = "0"
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            callduration = calllenLab.Text
        End If
        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
            callduration = calllenLab1.Text
        End If

        ' Rows are written only when cidLogNum1 holds a number. The same row goes to the daily
        ' file and to the file whose name also includes dayTxT. Columns are id, number, duration,
        ' date, 12-hour time and call type, which is callt for line 1 and callt1 for line 2.
        If cidLogNum1.Text <> "" Then
            logRow = milTxT.Text + "," + callerNumber + "," + callduration + "," + strDate + "," + strTime + "," + IIf(callLine = 0, callt.Text, callt1.Text)
            ' dateTxT and dayTxT are used as file name prefixes exactly as they read. StreamWriter
            ' with True appends and creates the file if it is absent.
            FILE_NAME = "C:\powerdialer\logs\" + dateTxT.Text + "calllog.csv"
            objWriter = New StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(logRow)
            objWriter.Close()

            FILE_NAME = "C:\powerdialer\logs\" + dateTxT.Text + dayTxT.Text + "calllog.csv"
            objWriter2 = New StreamWriter(FILE_NAME, True)
            objWriter2.WriteLine(logRow)
            objWriter2.Close()
        End If
        ' This saves the recording of the line selected in ListLines, which is not necessarily
        ' e.lineNo.
        BtnSaveToWaveFile.PerformClick()

        Statustxt.Text = "On Line Ready..."
        EditPhoneNo.Text = ""

        CallStateTxT.Text = ""
        lisCallTxT.Text = ""
        ' These resets run only once both lines read FREE. While the other line is still marked
        ' busy, the ended call's caller ID and name stay in place.
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            cidLogNum1.Text = ""
        End If

        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            cidLogNum2.Text = ""
        End If
        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            Statustxt.Text = "On Line Ready..."
        End If

        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            CIDNameLab.Text = ""
        End If

    End Sub


    Private Sub VaxSIPUserAgentOCX_OnFailToConnect(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnFailToConnectEvent) _
    Handles VaxSIPUserAgentOCX.OnFailToConnect
        StopDialTone()
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Fail to connect.")
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnIncomingCall(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnIncomingCallEvent) _
    Handles VaxSIPUserAgentOCX.OnIncomingCall

        ' Any failing step is skipped and the handler carries on, so the UI updates below still
        ' run.
        On Error Resume Next
        Dim callerNumber As String
        callerNumber = ""
        If multiCallChk.Checked = True Then
            TransferPanel.Left = 10
        End If
        ' FindString does a case-insensitive prefix search. A call ID that is a prefix of an ID
        ' already listed counts as listed, and then nothing below fills callerNumber.
        If ListIncomingCallIds.FindString(e.callId) = -1 Then
            ListIncomingCallIds.Items.Add(e.callId)
            ' A nonzero Length counts as True. Only this branch fills callerNumber. Without a
            ' display name callerNumber stays "", and the CID log fields below are set to empty.
            If e.displayName.Length Then
                ListIncomingCall.Items.Add("CLI: " & e.displayName)
                CIDNameLab.Text = e.displayName
                ' This strips two leading characters when the second is "#" or the first is "+",
                ' keeping up to 50 characters from position 3. For example, "+15551234567" becomes
                ' "5551234567".
                If Mid(CIDNameLab.Text, 2, 1) = "#" Then
                    CIDNameLab.Text = (Mid(CIDNameLab.Text, 3, 50))
                End If
                If Mid(CIDNameLab.Text, 1, 1) = "+" Then
                    CIDNameLab.Text = (Mid(CIDNameLab.Text, 3, 50))
                End If

                ' A leading "+" is dropped, keeping up to 11 characters. Then a number of 10 or
                ' more characters that starts with "1" loses that digit. Example: "+15551234567"
                ' becomes "15551234567" and then "5551234567". A 10-digit number starting with 1
                ' is shortened as well.
                callerNumber = e.userName
                If Mid(callerNumber, 1, 1) = "+" Then
                    callerNumber = (Mid(callerNumber, 2, 11))
                End If
                If Len(callerNumber) >= 10 Then
                    If Mid(callerNumber, 1, 1) = "1" Then
                        callerNumber = (Mid(callerNumber, 2, 11))
                    End If
                End If
                callerNumber = Trim(callerNumber)
                CIDPhone.Text = callerNumber
                EditPhoneNo.Text = callerNumber
                PhoneNumTxT.Text = callerNumber
            Else
                ' With no display name, the user name is shown and stripped the same way, but the
                ' phone number boxes keep their earlier contents.
                ListIncomingCall.Items.Add("CLI: " & e.userName)
                CIDNameLab.Text = e.userName
                If Mid(CIDNameLab.Text, 2, 1) = "#" Then
                    CIDNameLab.Text = (Mid(CIDNameLab.Text, 3, 50))
                End If
                If Mid(CIDNameLab.Text, 1, 1) = "+" Then
                    CIDNameLab.Text = (Mid(CIDNameLab.Text, 3, 50))
                End If
            End If
        End If
        ' The first entry is selected only when nothing is selected yet, so a selection the user
        ' made stays.
        If ListIncomingCall.SelectedIndex = -1 And ListIncomingCall.Items.Count > 0 Then
            ListIncomingCall.SelectedIndex = 0
        End If
        If multiCallChk.Checked = True Then
            If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
                cidLogNum1.Text = callerNumber
            End If

            If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
                callt.Text = "I"
            End If


            If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
                cidLogNum2.Text = callerNumber
            End If
            If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
                callt1.Text = "I"
            End If
            If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
                calllenLab1.Text = "0"
            End If


            If cidLine2.Text = "Line-2 : BUSY" And cidLine1.Text = "Line-1 : FREE" Then
                cidLogNum1.Text = callerNumber
            End If


            ' The call is offered for answering, and the handler returns before the single-call
            ' checks below.
            e.displayName = ""
            RejectClick.Visible = True
            AnswerTimer.Enabled = True
            ' This is a string comparison, so any non-empty LMWGroup text sorts after "" and shows
            ' the URL button.
            If LMWGroup.Text > "" Then
                PopUrlClick.Visible = True
            End If
            Exit Sub
        End If


        If cidLine1.Text = "Line-1 : FREE" And cidLine2.Text = "Line-2 : FREE" Then
            cidLogNum1.Text = callerNumber
        End If

        If cidLine1.Text = "Line-1 : BUSY" And cidLine2.Text = "Line-2 : FREE" Then
            cidLogNum2.Text = callerNumber
        End If
        If cidLine1.Text = "Line-1 : BUSY" Then
            cidLogNum2.Text = callerNumber
            cidLine2.Text = "Line-2 : "
            Dim dnow As DateTime
            Dim strDateFormat As String
            Dim strTimeFormat As String
            Dim strDate As String
            Dim strTime As String
            Dim logRow As String
            Dim FILE_NAME As String
            Dim objWriter As StreamWriter
            Dim objWriter1 As StreamWriter
            dnow = DateTime.Now
            strTimeFormat = "hh:mm tt"
            strDateFormat = "MM/dd/yy"
            strTime = dnow.ToString(strTimeFormat)
            strDate = dnow.ToString(strDateFormat)

            callt1.Text = "M"
            logRow = milTxT.Text + "," + cidLogNum2.Text + "," + "0" + "," + strDate + "," + strTime + "," + callt1.Text
            FILE_NAME = "C:\powerdialer\logs\" + dateTxT.Text + "calllog.csv"
            objWriter = New StreamWriter(FILE_NAME, True)
            objWriter.WriteLine(logRow)
            objWriter.Close()

            FILE_NAME = "C:\powerdialer\logs\" + dateTxT.Text + dayTxT.Text + "calllog.csv"
            objWriter1 = New StreamWriter(FILE_NAME, True)
            objWriter1.WriteLine(logRow)
            objWriter1.Close()

            missedCallLabel.Visible = True
            PhoneNumTxT.Text = ""
            cidLogNum2.Text = ""
            EditPhoneNo.Text = ""
            callt1.Text = ""
            CIDNameLab.Text = ""
            Exit Sub
        End If
        RejectClick.Visible = True
        AnswerTimer.Enabled = True
        If LMWGroup.Text > "" Then
            PopUrlClick.Visible = True
        End If
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnIncomingCallRingingStart(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnIncomingCallRingingStartEvent) _
    Handles VaxSIPUserAgentOCX.OnIncomingCallRingingStart
        ' With multi-call off, no ring tone plays while CallStateTxT reads "BUSY". With it on,
        ' ringing starts the tone whenever CheckPlayRingTone is set.
        If Not multiCallChk.Checked Then
            If CallStateTxT.Text = "BUSY" Then Exit Sub
        End If
        If (CheckPlayRingTone.Checked) Then StartTone()
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnIncomingCallRingingStop(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnIncomingCallRingingStopEvent) _
    Handles VaxSIPUserAgentOCX.OnIncomingCallRingingStop
        RemoveCallIdFromList(e.callId)
        ' This stops the ring tone that OnIncomingCallRingingStart started.
        StopTone()
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnPlayWaveDone(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnPlayWaveDoneEvent) _
    Handles VaxSIPUserAgentOCX.OnPlayWaveDone
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Play wave done.")
        ' Because the name is cleared, a new file must be picked through BtnSetPlayFile before
        ' BtnStartPlay can play again.
        EditPlayFileName.Text = ""
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnProvisionalResponse(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnProvisionalResponseEvent) _
    Handles VaxSIPUserAgentOCX.OnProvisionalResponse
        ' SIP 180 Ringing starts the local dial tone and 183 Session Progress stops it. Other
        ' provisional codes leave the tone as it is.
        If e.statusCode = 180 Then
            StartDialTone()
        ElseIf e.statusCode = 183 Then
            StopDialTone()
        End If
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Response: " + e.reasonPhrase)
    End Sub


    Private Sub VaxSIPUserAgentOCX_OnGeneralFailureResponse(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnGeneralFailureResponseEvent) _
    Handles VaxSIPUserAgentOCX.OnGeneralFailureResponse
        StopDialTone()
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + " Response: " + e.reasonPhrase)
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnRedirectionResponse(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnRedirectionResponseEvent) _
    Handles VaxSIPUserAgentOCX.OnRedirectionResponse
        StopDialTone()
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Response: " + e.reasonPhrase)
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnRequestFailureResponse(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnRequestFailureResponseEvent) _
    Handles VaxSIPUserAgentOCX.OnRequestFailureResponse
        StopDialTone()
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Response: " + e.reasonPhrase)
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnServerFailureResponse(ByVal sender As System.Object, _
   ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnServerFailureResponseEvent) _
    Handles VaxSIPUserAgentOCX.OnServerFailureResponse
        StopDialTone()
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Response: " + e.reasonPhrase)
    End Sub


    Private Sub VaxSIPUserAgentOCX_OnSuccessToConnect(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnSuccessToConnectEvent) _
    Handles VaxSIPUserAgentOCX.OnSuccessToConnect

        On Error Resume Next
        StopDialTone()
        ' A call that connects on a line other than the selected one is put on hold at once. The
        ' list text set here is later kept in step by TimerTick_Tick.
        If e.lineNo <> ListLines.SelectedIndex Then
            VaxSIPUserAgentOCX.HoldLine(e.lineNo)
            ListLines.Items(e.lineNo) = "Line-" + Trim(Str(e.lineNo + 1)) + " : HOLD"
        Else
            ListLines.Items(e.lineNo) = "Line-" + Trim(Str(e.lineNo + 1)) + " : BUSY"
        End If
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Success to connect.")
        Dim soundVolume As Integer

        ' The control's volume is divided by 25 for the slider, so 200 gives 8. With Option Strict
        ' Off the quotient is rounded to an Integer, so 37 gives 1. A result outside the slider's
        ' range throws, the error is skipped, and the slider keeps its old value.
        soundVolume = VaxSIPUserAgentOCX.GetSpkVolume()
        SliderSpkVol.Value = soundVolume / 25

        soundVolume = VaxSIPUserAgentOCX.GetMicVolume()
        SliderMicVol.Value = soundVolume / 25

        CheckMicBoost.Checked = VaxSIPUserAgentOCX.IsMicBoostEnable()


        timetick.Enabled = True
        ' Setting Checked from False raises CheckStartRecording_CheckedChanged, which names the
        ' file and starts recording on the selected line.
        If RecordAllCalls.Checked = True Then
            CheckStartRecording.Checked = True
        End If
        recordClick.Enabled = True

        ' Only a cusNumber that begins with "DA" reaches the connect counter. Any other value
        ' deletes counter.dat and returns. If the file is absent, Kill raises an error that is
        ' skipped.
        If Mid(cusNumber.Text, 1, 2) = "DA" Then

        Else
            Kill("C:\powerdialer\bin\counter.dat")
            Exit Sub
        End If

        Dim userini As String
        Dim returntext As String
        userini = "C:\powerdialer\bin\counter.dat"

        ' The count is stored under section System, key number. Val of an empty or non-numeric
        ' value is 0, so a missing counter becomes 1 after this call. Above 200 the call is hung
        ' up, a message is shown, and the count stops rising.
        returntext = ReadINI("System", "number", userini)

        If Val(returntext) > 200 Then
            BtnHangUp.PerformClick()

        End If
        If Val(returntext) > 200 Then
            MsgBox("Your Trial Has ended")
        End If

        If Val(returntext) > 200 Then
            Exit Sub
        End If

        ' Val returns a Double, which becomes text when assigned to the String, so "5" is written
        ' back as "6".
        returntext = Val(returntext) + 1

        WriteINI("System", "number", returntext, userini)

    End Sub

    Private Sub VaxSIPUserAgentOCX_OnSuccessToUnRegister(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnSuccessToUnRegister
        AddToStatusLog("Unregistered successfully.")


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnTryingToRegister(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnTryingToRegister
        AddToStatusLog("Trying to register.")
        Statustxt.Text = "Trying to register."
        BadRegLabel.Visible = False


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnSuccessToRegister(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnSuccessToRegister
        AddToStatusLog("Success to register.")
        BadRegLabel.Visible = False


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnFailToRegisterEx(ByVal sender As System.Object, _
    ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnFailToRegisterExEvent) _
    Handles VaxSIPUserAgentOCX.OnFailToRegisterEx
        AddToStatusLog("Failed: " + e.reasonPhrase)
        Statustxt.Text = "Fail to Register: " + e.reasonPhrase
        ' BadRegLabel appears only here. The registration and re-registration attempt handlers and
        ' the registration success handler hide it again.
        BadRegLabel.Visible = True



    End Sub

    Private Sub VaxSIPUserAgentOCX_OnTryingToReRegister(ByVal sender As Object, _
                                                              ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnTryingToReRegister

        AddToStatusLog("Trying to Re-Register.")
        BadRegLabel.Visible = False


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnFailToReRegisterEx(ByVal sender As Object, _
       ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnFailToReRegisterExEvent) _
     Handles VaxSIPUserAgentOCX.OnFailToReRegisterEx

        AddToStatusLog("Fail to Re-Register: " + e.reasonPhrase)
        Statustxt.Text = "Fail to Re-Register: " + e.reasonPhrase


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnSuccessToReRegister(ByVal sender As Object, _
             ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnSuccessToReRegister
        AddToStatusLog("Success to Re-Register.")


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnTryingToUnRegister(ByVal sender As Object, _
             ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnTryingToUnRegister
        AddToStatusLog("Trying to Unregister.")


    End Sub

    Private Sub VaxSIPUserAgentOCX_OnFailToUnRegister(ByVal sender As Object, _
             ByVal e As System.EventArgs) Handles VaxSIPUserAgentOCX.OnFailToUnRegister
        AddToStatusLog("Fail to unregister.")


    End Sub

    Private Sub SliderSpkVol_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderSpkVol.Scroll
        ' This is the inverse of the divide-by-25 mapping in OnSuccessToConnect, so slider 4 sets
        ' volume 100.
        VaxSIPUserAgentOCX.SetSpkVolume(SliderSpkVol.Value * 25)
    End Sub

    Private Sub SliderMicVol_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SliderMicVol.Scroll
        VaxSIPUserAgentOCX.SetMicVolume(SliderMicVol.Value * 25)
    End Sub

    ''' <summary>
    ''' Index 0 of each combo is "Default Device", so device i from the control sits at combo index
    ''' i + 1. Refilling a combo resets its selection to the default device.
    ''' </summary>
    Private Sub UpdateSoundDevices()
        Dim index As Integer

        ' update audio-in dev
        ComboAudioIn.Items.Clear()

        ComboAudioIn.Items.Add("Default Device")

        For index = 0 To VaxSIPUserAgentOCX.GetAudioInDevTotal() - 1
            ComboAudioIn.Items.Add(VaxSIPUserAgentOCX.GetAudioInDevName(index))
        Next

        ComboAudioIn.SelectedIndex = 0

        ' update audio-out dev
        ComboAudioOut.Items.Clear()

        ComboAudioOut.Items.Add("Default Device")

        For index = 0 To VaxSIPUserAgentOCX.GetAudioOutDevTotal() - 1
            ComboAudioOut.Items.Add(VaxSIPUserAgentOCX.GetAudioOutDevName(index))
        Next

        ComboAudioOut.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The list is refilled with five fixed entries, and Online is selected.
    ''' </summary>
    Private Sub UpdateStatusCombo()
        ComboMyChatStatus.Items.Clear()

        ComboMyChatStatus.Items.Add("Online")
        ComboMyChatStatus.Items.Add("Offline")
        ComboMyChatStatus.Items.Add("Away")
        ComboMyChatStatus.Items.Add("On the phone")
        ComboMyChatStatus.Items.Add("Busy")

        ComboMyChatStatus.SelectedIndex = 0
    End Sub

    Private Function FindLine() As Integer
        Dim CurIndex As Integer
        Dim index As Integer

        CurIndex = ListLines.SelectedIndex

        If Not VaxSIPUserAgentOCX.IsLineBusy(CurIndex) Then
            FindLine = CurIndex
        Else
            For index = 0 To m_nTotalLine - 1
                If Not VaxSIPUserAgentOCX.IsLineBusy(index) Then
                    FindLine = index
                    Exit Function
                End If
            Next

            FindLine = -1
        End If
    End Function

    Private Sub UpdateListLine(ByVal LineNo As Integer)


    End Sub

    Private Sub TimerTick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTick.Tick
        Dim nLineNo As Integer
        Dim strLine As String
        On Error Resume Next


        ' This builds the id for the CSV first column from dateTxT, dayTxT and the 24-hour time,
        ' so at 14:05:09 it ends in "140509". Rows written within the same second share an id.
        milTxT.Text = dateTxT.Text + dayTxT.Text + DateTime.Now.ToString("HHmmss")
        ' Initialize line list
        If ListLines.Items.Count = 0 Then
            For nLineNo = 0 To m_nTotalLine - 1
                ListLines.Items.Add("Line-" + Trim(Str(nLineNo + 1)) + " : FREE")
            Next
            ListLines.SelectedIndex = 0
        End If

        UpdateListLine(ListLines.SelectedIndex)


        ' This keeps the checkbox in step with the control's recording state for the selected
        ' line. Changing Checked raises CheckStartRecording_CheckedChanged, which calls
        ' StartRecording or StopRecording and makes a new file name.
        If VaxSIPUserAgentOCX.IsRecording(ListLines.SelectedIndex) <> CheckStartRecording.Checked Then
            If VaxSIPUserAgentOCX.IsRecording(ListLines.SelectedIndex) = True Then
                CheckStartRecording.Checked = True
            Else
                CheckStartRecording.Checked = False
            End If
        End If
        ' Update line status
        For nLineNo = 0 To m_nTotalLine - 1
            ' cidLine1 and cidLine2 receive the text from before this tick's update, so they trail
            ' the list by one tick.
            strLine = ListLines.Items.Item(nLineNo)
            If nLineNo = 0 Then
                cidLine1.Text = strLine
            End If
            If nLineNo = 1 Then
                cidLine2.Text = strLine
            End If
            ' The states are checked in order: closed, then playing, then hold, then busy, then
            ' free. An item is rewritten only when its text lacks the target word, and a busy line
            ' whose text says CONNECTING keeps that text.
            If VaxSIPUserAgentOCX.IsLineOpen(nLineNo) = False Then
                If strLine.IndexOf("CLOSE") = -1 Then
                    ListLines.Items.Item(nLineNo) = "Line-" + Trim(Str(nLineNo + 1)) + " : CLOSE"
                End If
            ElseIf VaxSIPUserAgentOCX.IsLineBusy(nLineNo) = True Then
                If VaxSIPUserAgentOCX.IsWaveFilePlaying(nLineNo) = True Then
                    If strLine.IndexOf("PLAYING") = -1 Then
                        ListLines.Items.Item(nLineNo) = "Line-" + Trim(Str(nLineNo + 1)) + " : PLAYING"
                    End If
                ElseIf VaxSIPUserAgentOCX.IsLineHold(nLineNo) = True Then
                    If strLine.IndexOf("HOLD") = -1 Then
                        ListLines.Items.Item(nLineNo) = "Line-" + Trim(Str(nLineNo + 1)) + " : HOLD"
                    End If
                Else
                    If strLine.IndexOf("BUSY") = -1 And strLine.IndexOf("CONNECTING") = -1 Then
                        ListLines.Items.Item(nLineNo) = "Line-" + Trim(Str(nLineNo + 1)) + " : BUSY"
                    End If
                End If
            Else
                If strLine.IndexOf("FREE") = -1 Then
                    ListLines.Items.Item(nLineNo) = "Line-" + Trim(Str(nLineNo + 1)) + " : FREE"
                End If
            End If
        Next nLineNo


    End Sub

    Private Sub CheckPlayRingTone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckPlayRingTone.CheckedChanged
        ' Unchecking silences a ring that is already playing. Checking starts no tone until the
        ' next ringing event.
        If CheckPlayRingTone.Checked = False Then
            StopTone()
        End If
    End Sub

    Private Sub VaxSIPUserAgentOCX_OnDTMFDigit(ByVal sender As Object, ByVal e As AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnDTMFDigitEvent) Handles VaxSIPUserAgentOCX.OnDTMFDigit
        AddToStatusLog("Line-" + Str(e.lineNo + 1) + ": Key-pressed: " + e.digit)

    End Sub


    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveIniData()
        StopTone()

    End Sub

    Private Sub ProgressTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick
        ' The control's levels go straight into the bars, so each bar's range has to cover the
        ' values the control reports.
        SpkProgBar.Value = VaxSIPUserAgentOCX.GetSpkSoundLevel()
        MicProgBar.Value = VaxSIPUserAgentOCX.GetMicSoundLevel()
    End Sub

    Private Sub AddToStatusLog(ByVal StatusLog As String)
        ListStatusLog.Items.Add(StatusLog)
        ' This scrolls so that the newest entry is the top visible row.
        ListStatusLog.TopIndex = ListStatusLog.Items.Count - 1
    End Sub

    Private Sub BtnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearLog.Click
        ListStatusLog.Items.Clear()
    End Sub

    Private Sub CheckStartRecording_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckStartRecording.CheckedChanged
        Dim nLineNo As Integer
        Dim bRes As Boolean
        Dim stampFormat As String
        Dim stamp As String
        On Error Resume Next
        ' This runs both on a user click and when code sets Checked, as OnSuccessToConnect and
        ' TimerTick_Tick do.
        If CheckStartRecording.Checked = True Then
            CheckStartRecording.Text = "Stop Recording Call"

        End If
        If CheckStartRecording.Checked = False Then
            CheckStartRecording.Text = "Start Recording Call"

        End If


        Dim dnow As DateTime
        dnow = DateTime.Now
        ' The stamp is month and day, then 24-hour hour and minute, then seconds. At 14:05:09 it
        ' ends in "1405 09".
        stampFormat = "MMdd HHmm ss"
        stamp = dnow.ToString(stampFormat)
        recordNameTxT.Text = ""
        ' An empty folder box falls back to c:\powerdialer\messages, and the box is filled in so
        ' later recordings reuse that folder.
        If filePathTxt.Text = "" Then
            filePathTxt.Text = "c:\powerdialer\messages"
        End If


        Dim fullName As String
        Dim phonePart As String
        ' Characters that are not allowed in file names are replaced, so "555/123" becomes
        ' "555_123". An empty number gives a file name that starts with "_".
        phonePart = RecordingNamePart(PhoneNumTxT.Text)
        fullName = Trim(filePathTxt.Text) + "\" + phonePart + "_" + stamp + ".wav"
        recordNameTxT.Text = phonePart + "_" + stamp + ".wav"
        EditSaveFileName.Text = fullName
        ' Recording acts on the selected line, which need not be the line that just connected.
        nLineNo = ListLines.SelectedIndex
        If (CheckStartRecording.Checked = True) Then
            bRes = VaxSIPUserAgentOCX.StartRecording(nLineNo, 2, True)
            If (bRes = False) Then
                ErrorMessages()
            End If
        Else
            bRes = VaxSIPUserAgentOCX.StopRecording(nLineNo)
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected line's recording to the file that CheckStartRecording_CheckedChanged
    ''' named. OnDisconnectCall presses it after every call; a call that was not recorded leaves
    ''' nothing to save, and the refusal goes to the status log.
    ''' </summary>
    Private Sub BtnSaveToWaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveToWaveFile.Click
        If Not VaxSIPUserAgentOCX.SaveRecordingToWaveFile(ListLines.SelectedIndex, EditSaveFileName.Text) Then ErrorMessages()
    End Sub

    Private Sub BtnResetRecordingBuffer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnResetRecordingBuffer.Click
        If Not VaxSIPUserAgentOCX.ResetRecording(ListLines.SelectedIndex) Then ErrorMessages()
    End Sub

    Private Sub BtnSetPlayFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPlayFile.Click
        GetFilePath(EditPlayFileName)
    End Sub

    ''' <summary>
    ''' Plays the file in EditPlayFileName into the call on the selected line from its start; the
    ''' agent hears it too when CheckPlayListen is set. OnPlayWaveDone tells when it has ended.
    ''' </summary>
    Private Sub BtnStartPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartPlay.Click
        Dim nLineNo As Integer = ListLines.SelectedIndex
        ' OrElse skips PlayWaveStart when the file fails to open. Either failure is reported
        ' through ErrorMessages.
        If Not VaxSIPUserAgentOCX.PlayWaveOpen(nLineNo, EditPlayFileName.Text) OrElse Not VaxSIPUserAgentOCX.PlayWaveStart(nLineNo, CheckPlayListen.Checked) Then ErrorMessages()
    End Sub

    ''' <summary>Pauses the file playing on the selected line; pressed again, it plays on from there.</summary>
    Private Sub BtnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlayPause.Click
        Dim nLineNo As Integer = ListLines.SelectedIndex
        If VaxSIPUserAgentOCX.IsWaveFilePlaying(nLineNo) Then
            VaxSIPUserAgentOCX.PlayWavePause(nLineNo)
        ElseIf Not VaxSIPUserAgentOCX.PlayWaveStart(nLineNo, CheckPlayListen.Checked) Then
            ErrorMessages()
        End If
    End Sub

    Private Sub BtnPlayStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlayStop.Click
        VaxSIPUserAgentOCX.PlayWaveStop(ListLines.SelectedIndex)
    End Sub

    ''' <summary>Forward (>>) and rewind (<<) move the position by 5 seconds.</summary>
    Private Sub BtnPlayForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlayForward.Click, BtnPlayRewind.Click
        Dim nLineNo As Integer = ListLines.SelectedIndex
        ' One handler serves both buttons, so the sender decides the sign. For example, rewinding
        ' from position 12 asks for 7. Whether a target before the start or past the end is
        ' accepted is left to PlayWaveSkipTo.
        If Not VaxSIPUserAgentOCX.PlayWaveSkipTo(nLineNo, VaxSIPUserAgentOCX.PlayWavePosition(nLineNo) + If(sender Is BtnPlayForward, 5, -5)) Then ErrorMessages()
    End Sub

    ''' <summary>
    ''' The value is trimmed, and each character found in Path.GetInvalidFileNameChars is swapped
    ''' for "_". The length is kept, and empty input gives "".
    ''' </summary>
    Private Function RecordingNamePart(ByVal value As String) As String
        Dim chars() As Char = Trim(value).ToCharArray()
        Dim invalid() As Char = Path.GetInvalidFileNameChars()
        For i As Integer = 0 To chars.Length - 1
            If Array.IndexOf(invalid, chars(i)) >= 0 Then chars(i) = "_"c
        Next
        Return New String(chars)
    End Function

End Class
