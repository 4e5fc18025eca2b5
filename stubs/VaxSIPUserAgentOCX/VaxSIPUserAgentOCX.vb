' Stand-in for the ActiveX SIP user-agent control (AxVAXSIPUSERAGENTOCXLib.AxVaxSIPUserAgentOCX)
' that 001's MainForm places: a whole telephony engine with sound devices behind it, which this
' host (no COM, no sound) lacks. It is a plain hidden control with the members that MainForm
' calls and the events that MainForm handles, nothing more. It keeps each line's state (open,
' busy, on hold, recording, playing) from what was done, and raises the events that each step
' leads to after the calling handler has returned, as the control raises them from its own
' thread. Nothing goes on the network and nothing rings from outside: the far end (an incoming
' call, a failure response, a chat message) is played by raising its event through the event's
' backing field (OnIncomingCallEvent and the like). A saved recording is a silent wave file as
' long as the recording, and an open wave file plays for its length. No licence key is accepted.
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace AxVAXSIPUSERAGENTOCXLib

    ''' <summary>
    ''' Derives from Control rather than from AxHost, the base class of wrappers generated for
    ''' ActiveX controls, so no COM object is created or hosted and every member runs as plain
    ''' managed code inside this class.
    ''' </summary>
    Public Class AxVaxSIPUserAgentOCX
        Inherits Control
        Implements ISupportInitialize

        Private Class LineState
            Public Busy, Hold, Recording, Playing As Boolean
            ''' <summary>The number that the line last dialed or passed its call on to.</summary>
            Public Number As String
            ' The recording buffer's length (runs while recording) and the open wave file:
            ' its length and the position where play last started, in seconds.
            Public Recorded As New Stopwatch, Played As New Stopwatch
            Public PlayFile As String
            Public PlayLength, PlayAt As Double
        End Class

        Private initialized, registered As Boolean
        Private lines As New Dictionary(Of Integer, LineState)
        Private lastError As String = ""
        Private spkVolume As Integer = 125
        Private micVolume As Integer = 125
        Private micMuted, spkMuted, micBoost As Boolean
        Private codecs As New List(Of Integer)
        ''' <summary>The chat contacts added, and the number that calls are forwarded to (Nothing when off).</summary>
        Private contacts As New List(Of String)
        Private forwardTo As String
        Private WithEvents playClock As New System.Windows.Forms.Timer With {.Interval = 100}

        Public Event OnConnecting(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnConnectingEvent)
        Public Event OnSuccessToConnect(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnSuccessToConnectEvent)
        Public Event OnFailToConnect(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnFailToConnectEvent)
        Public Event OnDisconnectCall(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent)
        Public Event OnCallTransferAccepted(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnCallTransferAcceptedEvent)
        Public Event OnFailToTransfer(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnFailToTransferEvent)
        Public Event OnIncomingCall(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnIncomingCallEvent)
        Public Event OnIncomingCallRingingStart(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnIncomingCallRingingStartEvent)
        Public Event OnIncomingCallRingingStop(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnIncomingCallRingingStopEvent)
        Public Event OnPlayWaveDone(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnPlayWaveDoneEvent)
        Public Event OnProvisionalResponse(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnProvisionalResponseEvent)
        Public Event OnRedirectionResponse(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnRedirectionResponseEvent)
        Public Event OnRequestFailureResponse(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnRequestFailureResponseEvent)
        Public Event OnServerFailureResponse(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnServerFailureResponseEvent)
        Public Event OnGeneralFailureResponse(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnGeneralFailureResponseEvent)
        Public Event OnTryingToRegister As EventHandler
        Public Event OnSuccessToRegister As EventHandler
        Public Event OnFailToRegisterEx(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnFailToRegisterExEvent)
        Public Event OnTryingToReRegister As EventHandler
        Public Event OnSuccessToReRegister As EventHandler
        Public Event OnFailToReRegisterEx(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnFailToReRegisterExEvent)
        Public Event OnTryingToUnRegister As EventHandler
        Public Event OnSuccessToUnRegister As EventHandler
        Public Event OnFailToUnRegister As EventHandler
        Public Event OnDTMFDigit(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnDTMFDigitEvent)
        Public Event OnChatContactStatus(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnChatContactStatusEvent)
        Public Event OnChatRecvMsgText(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTextEvent)
        Public Event OnChatRecvMsgTypingStart(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTypingStartEvent)
        Public Event OnChatRecvMsgTypingStop(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTypingStopEvent)
        Public Event OnChatSendMsgTextFail(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextFailEvent)
        Public Event OnChatSendMsgTextSuccess(ByVal sender As Object, ByVal e As _DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextSuccessEvent)

        ''' <summary>The designer's saved ActiveX state; kept and not read.</summary>
        Public Property OcxState As AxHost.State

        ''' <summary>
        ''' Empty in this stub. In AxHost, BeginInit and EndInit bracket the designer's property
        ''' setup, and EndInit is where the wrapped ActiveX control gets created, so nothing is
        ''' created when the form's designer code calls this pair.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Runs the step once the calling handler has returned.</summary>
        Private Sub Later(ByVal rise As MethodInvoker)
            If Not IsHandleCreated Then CreateHandle()
            BeginInvoke(rise)
        End Sub

        Private Function Fail(ByVal text As String) As Boolean
            lastError = text
            Return False
        End Function

        Private Function Line(ByVal lineNo As Integer) As LineState
            Dim state As LineState = Nothing
            If Not lines.TryGetValue(lineNo, state) Then lastError = "Line " & lineNo & " is not open."
            Return state
        End Function

        ''' <summary>The text of the last failure, for the form's error message.</summary>
        Public Function GetLastErrorText() As String
            Return lastError
        End Function

        ''' <summary>Accepts no key: nothing is unlocked.</summary>
        Public Function SetLicenceKey(ByVal key As String) As Boolean
            Return Fail("Licence key not accepted.")
        End Function

        ''' <summary>This machine's own IPv4 address (the first one that is up and not loopback).</summary>
        Public Function GetMyIP() As String
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If nic.OperationalStatus <> OperationalStatus.Up OrElse nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                For Each address As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                    If address.Address.AddressFamily = AddressFamily.InterNetwork Then Return address.Address.ToString()
                Next
            Next
            Return "127.0.0.1"
        End Function

        Public Function Initialize(ByVal myIP As String, ByVal listenPort As Integer, ByVal displayName As String, ByVal userName As String, ByVal authLogin As String, ByVal authPassword As String, ByVal domain As String, ByVal proxy As String) As Boolean
            If initialized Then Return Fail("Already initialized.")
            If myIP = "" Then Return Fail("No IP address to listen on.")
            If listenPort <= 0 Or listenPort > 65535 Then Return Fail("Port " & listenPort & " is out of range.")
            If userName = "" Or domain = "" Then Return Fail("User name and domain are needed.")
            initialized = True
            Return True
        End Function

        Public Sub UnInitialize()
            For Each lineNo As Integer In lines.Keys
                If lines(lineNo).Busy Then
                    Dim ended As Integer = lineNo
                    Later(Sub() RaiseEvent OnDisconnectCall(Me, New _DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent(ended)))
                End If
            Next
            If registered Then Later(Sub() RaiseEvent OnTryingToUnRegister(Me, EventArgs.Empty))
            If registered Then Later(Sub() RaiseEvent OnSuccessToUnRegister(Me, EventArgs.Empty))
            lines.Clear()
            initialized = False
            registered = False
        End Sub

        Public Function OpenLine(ByVal lineNo As Integer, ByVal myIP As String) As Boolean
            If Not initialized Then Return Fail("Not initialized.")
            If lineNo < 0 Then Return Fail("Line " & lineNo & " does not exist.")
            If lines.ContainsKey(lineNo) Then Return Fail("Line " & lineNo & " is already open.")
            lines(lineNo) = New LineState()
            Return True
        End Function

        Public Function RegisterToProxy(ByVal expire As Integer) As Boolean
            If Not initialized Then Return Fail("Not initialized.")
            registered = True
            Later(Sub() RaiseEvent OnTryingToRegister(Me, EventArgs.Empty))
            Later(Sub() RaiseEvent OnSuccessToRegister(Me, EventArgs.Empty))
            Return True
        End Function

        Public Function IsLineOpen(ByVal lineNo As Integer) As Boolean
            Return lines.ContainsKey(lineNo)
        End Function

        Public Function IsLineBusy(ByVal lineNo As Integer) As Boolean
            Return lines.ContainsKey(lineNo) AndAlso lines(lineNo).Busy
        End Function

        Public Function IsLineHold(ByVal lineNo As Integer) As Boolean
            Return IsLineBusy(lineNo) AndAlso lines(lineNo).Hold
        End Function

        Public Function IsRecording(ByVal lineNo As Integer) As Boolean
            Return IsLineBusy(lineNo) AndAlso lines(lineNo).Recording
        End Function

        Public Function IsWaveFilePlaying(ByVal lineNo As Integer) As Boolean
            Return IsLineBusy(lineNo) AndAlso lines(lineNo).Playing
        End Function

        ''' <summary>A free line starts a call; the far end answers at once.</summary>
        Public Function DialCall(ByVal lineNo As Integer, ByVal number As String, ByVal inDevice As Integer, ByVal outDevice As Integer) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing Then Return False
            If state.Busy Then Return Fail("Line " & lineNo & " is busy.")
            If number = "" Then Return Fail("No number to dial.")
            state.Busy = True
            state.Number = number
            Later(Sub() RaiseEvent OnConnecting(Me, New _DVaxSIPUserAgentOCXEvents_OnConnectingEvent(lineNo)))
            Later(Sub() If state.Busy AndAlso IsLineOpen(lineNo) Then RaiseEvent OnSuccessToConnect(Me, New _DVaxSIPUserAgentOCXEvents_OnSuccessToConnectEvent(lineNo)))
            Return True
        End Function

        Public Function AcceptCall(ByVal lineNo As Integer, ByVal callId As String, ByVal inDevice As Integer, ByVal outDevice As Integer) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing Then Return False
            If state.Busy Then Return Fail("Line " & lineNo & " is busy.")
            If callId = "" Then Return Fail("No call to accept.")
            state.Busy = True
            Later(Sub() If state.Busy AndAlso IsLineOpen(lineNo) Then RaiseEvent OnSuccessToConnect(Me, New _DVaxSIPUserAgentOCXEvents_OnSuccessToConnectEvent(lineNo)))
            Return True
        End Function

        Public Function RejectCall(ByVal callId As String) As Boolean
            If Not initialized Then Return Fail("Not initialized.")
            If callId = "" Then Return Fail("No call to reject.")
            Return True
        End Function

        ''' <summary>Ends the call on the line: the line is free again, and OnDisconnectCall follows unless this phone hung up.</summary>
        Private Function EndCall(ByVal lineNo As Integer, Optional ByVal raise As Boolean = True) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing Then Return False
            If Not state.Busy Then Return Fail("No call on line " & lineNo & ".")
            state.Busy = False : state.Hold = False : state.Recording = False : state.Playing = False
            state.Recorded.Stop() : state.Played.Stop()
            If raise Then Later(Sub() RaiseEvent OnDisconnectCall(Me, New _DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent(lineNo)))
            Return True
        End Function

        Public Function Disconnect(ByVal lineNo As Integer) As Boolean
            Return EndCall(lineNo, False)
        End Function

        ''' <summary>The far end takes the transfer, then leaves this line.</summary>
        Public Function TransferCallEx(ByVal lineNo As Integer, ByVal number As String) As Boolean
            If number = "" Then Return Fail("No number to transfer to.")
            If Not IsLineBusy(lineNo) Then Return Fail("No call on line " & lineNo & ".")
            lines(lineNo).Number = number
            Later(Sub() RaiseEvent OnCallTransferAccepted(Me, New _DVaxSIPUserAgentOCXEvents_OnCallTransferAcceptedEvent(lineNo)))
            Return EndCall(lineNo)
        End Function

        ''' <summary>Joins the two calls to each other; both leave this phone.</summary>
        Public Function JoinTwoLine(ByVal lineA As Integer, ByVal lineB As Integer) As Boolean
            If lineA = lineB Or Not IsLineBusy(lineA) Or Not IsLineBusy(lineB) Then Return Fail("Two busy lines are needed.")
            Return EndCall(lineA) And EndCall(lineB)
        End Function

        ''' <summary>Sends a keypad digit to the far end of the call on the line.</summary>
        Public Function DigitDTMF(ByVal lineNo As Integer, ByVal digit As String) As Boolean
            If Not IsLineBusy(lineNo) Then Return Fail("No call on line " & lineNo & ".")
            Return digit <> "" OrElse Fail("No digit to send.")
        End Function

        Public Function HoldLine(ByVal lineNo As Integer) As Boolean
            If Not IsLineBusy(lineNo) Then Return Fail("No call on line " & lineNo & ".")
            If lines(lineNo).Hold Then Return Fail("Line " & lineNo & " is already on hold.")
            lines(lineNo).Hold = True
            Return True
        End Function

        Public Function UnHoldLine(ByVal lineNo As Integer) As Boolean
            If Not IsLineHold(lineNo) Then Return Fail("Line " & lineNo & " is not on hold.")
            lines(lineNo).Hold = False
            Return True
        End Function

        Public Function StartRecording(ByVal lineNo As Integer, ByVal mode As Integer, ByVal toBuffer As Boolean) As Boolean
            If Not IsLineBusy(lineNo) Then Return Fail("No call on line " & lineNo & " to record.")
            lines(lineNo).Recording = True
            lines(lineNo).Recorded.Start()
            Return True
        End Function

        Public Function StopRecording(ByVal lineNo As Integer) As Boolean
            If Not IsRecording(lineNo) Then Return Fail("Line " & lineNo & " is not recording.")
            lines(lineNo).Recording = False
            lines(lineNo).Recorded.Stop()
            Return True
        End Function

        ''' <summary>Empties the line's recording buffer; a recording in progress goes on into it.</summary>
        Public Function ResetRecording(ByVal lineNo As Integer) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing Then Return False
            state.Recorded.Reset()
            If state.Recording Then state.Recorded.Start()
            Return True
        End Function

        ''' <summary>Writes the buffer as a silent wave file (8 kHz, 16-bit mono, as long as was
        ''' recorded) and empties it.</summary>
        Public Function SaveRecordingToWaveFile(ByVal lineNo As Integer, ByVal fileName As String) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing Then Return False
            If state.Recorded.ElapsedTicks = 0 Then Return Fail("Nothing recorded on line " & lineNo & ".")
            Dim dataBytes As Integer = CInt(state.Recorded.Elapsed.TotalSeconds * 8000) * 2
            Try
                Using w As New IO.BinaryWriter(IO.File.Create(fileName))
                    w.Write("RIFF".ToCharArray()) : w.Write(36 + dataBytes) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16)
                    w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
                    w.Write("data".ToCharArray()) : w.Write(dataBytes) : w.Write(New Byte(dataBytes - 1) {})
                End Using
            Catch ex As Exception
                Return Fail(ex.Message)
            End Try
            ResetRecording(lineNo)
            Return True
        End Function

        ''' <summary>Opens a wave file to play into the call on the line, from its start.</summary>
        Public Function PlayWaveOpen(ByVal lineNo As Integer, ByVal fileName As String) As Boolean
            If Not IsLineBusy(lineNo) Then Return Fail("No call on line " & lineNo & " to play into.")
            Dim head(43) As Byte
            Try
                Using f As IO.FileStream = IO.File.OpenRead(fileName)
                    If f.Read(head, 0, 44) < 44 OrElse System.Text.Encoding.ASCII.GetString(head, 8, 4) <> "WAVE" Then Return Fail(fileName & " is not a wave file.")
                    lines(lineNo).PlayLength = (f.Length - 44) / Math.Max(1, BitConverter.ToInt32(head, 28))
                End Using
            Catch ex As Exception
                Return Fail(ex.Message)
            End Try
            PlayWaveStop(lineNo)
            lines(lineNo).PlayFile = fileName
            Return True
        End Function

        ''' <summary>Plays the open file on from its position; OnPlayWaveDone follows at its end.
        ''' Nothing is heard here, whether or not the agent listens.</summary>
        Public Function PlayWaveStart(ByVal lineNo As Integer, ByVal listen As Boolean) As Boolean
            If Not IsLineBusy(lineNo) OrElse lines(lineNo).PlayFile Is Nothing Then Return Fail("No wave file open on line " & lineNo & ".")
            lines(lineNo).Playing = True
            lines(lineNo).Played.Start()
            playClock.Start()
            Return True
        End Function

        Public Function PlayWavePause(ByVal lineNo As Integer) As Boolean
            If Not IsWaveFilePlaying(lineNo) Then Return Fail("No wave file playing on line " & lineNo & ".")
            Dim state As LineState = lines(lineNo)
            state.PlayAt = Position(state)
            state.Played.Reset()
            state.Playing = False
            Return True
        End Function

        Public Function PlayWaveStop(ByVal lineNo As Integer) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing Then Return False
            state.Playing = False
            state.PlayAt = 0
            state.Played.Reset()
            Return True
        End Function

        ''' <summary>Moves the open file's position to the given second (kept within the file).</summary>
        Public Function PlayWaveSkipTo(ByVal lineNo As Integer, ByVal seconds As Integer) As Boolean
            Dim state As LineState = Line(lineNo)
            If state Is Nothing OrElse state.PlayFile Is Nothing Then Return Fail("No wave file open on line " & lineNo & ".")
            state.PlayAt = Math.Max(0, Math.Min(state.PlayLength, seconds))
            state.Played.Reset()
            If state.Playing Then state.Played.Start()
            Return True
        End Function

        Private Function Position(ByVal state As LineState) As Double
            Return Math.Min(state.PlayLength, state.PlayAt + state.Played.Elapsed.TotalSeconds)
        End Function

        ''' <summary>Position in whole seconds of the wave file open on the line; 0 when none is.</summary>
        Public Function PlayWavePosition(ByVal lineNo As Integer) As Integer
            If Not lines.ContainsKey(lineNo) Then Return 0
            Return Math.Floor(Position(lines(lineNo)))
        End Function

        ''' <summary>A file that has played to its end stops, and OnPlayWaveDone tells of it.</summary>
        Private Sub playClock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles playClock.Tick
            For Each lineNo As Integer In lines.Keys.ToList()
                Dim state As LineState = lines(lineNo)
                If state.Playing AndAlso Position(state) >= state.PlayLength Then
                    PlayWaveStop(lineNo)
                    RaiseEvent OnPlayWaveDone(Me, New _DVaxSIPUserAgentOCXEvents_OnPlayWaveDoneEvent(lineNo))
                End If
            Next
            playClock.Enabled = lines.Values.Any(Function(s) s.Playing)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then playClock.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Function MuteLineSPK(ByVal lineNo As Integer, ByVal mute As Boolean) As Boolean
            Return Line(lineNo) IsNot Nothing
        End Function

        Public Function MuteLineMIC(ByVal lineNo As Integer, ByVal mute As Boolean) As Boolean
            Return Line(lineNo) IsNot Nothing
        End Function

        ''' <summary>Mutes or unmutes the microphone / the speaker for every line.</summary>
        Public Function MuteMic(ByVal mute As Boolean) As Boolean
            micMuted = mute
            Return True
        End Function

        Public Function MuteSpk(ByVal mute As Boolean) As Boolean
            spkMuted = mute
            Return True
        End Function

        Public Function ConfAllowLine(ByVal lineNo As Integer, ByVal listen As Boolean, ByVal speak As Boolean) As Boolean
            Return Line(lineNo) IsNot Nothing
        End Function

        Public Function EnableForceInbandDTMF(ByVal lineNo As Integer) As Boolean
            Return Line(lineNo) IsNot Nothing
        End Function

        Public Function DisableForceInbandDTMF(ByVal lineNo As Integer) As Boolean
            Return Line(lineNo) IsNot Nothing
        End Function

        Public Function ForwardCall(ByVal enable As Boolean, ByVal number As String) As Boolean
            If Not initialized Then Return Fail("Not initialized.")
            forwardTo = If(enable, number, Nothing)
            Return True
        End Function

        ''' <summary>Do not disturb: the engine would turn incoming calls away; none come in here.</summary>
        Public Function EnableDonotDisturb() As Boolean
            Return initialized OrElse Fail("Not initialized.")
        End Function

        Public Function DisableDonotDisturb() As Boolean
            Return initialized OrElse Fail("Not initialized.")
        End Function

        Public Function EnableKeepAlive(ByVal seconds As Integer) As Boolean
            Return initialized
        End Function

        Public Function SetUserAgentSIP(ByVal name As String) As Boolean
            Return initialized
        End Function

        Public Function EnableEchoNoiseCancellation() As Boolean
            Return True
        End Function

        Public Function DisableEchoNoiseCancellation() As Boolean
            Return True
        End Function

        Public Function EnableAGC() As Boolean
            Return True
        End Function

        Public Function DisableAGC() As Boolean
            Return True
        End Function

        ''' <summary>The codecs offered on calls, in the order chosen.</summary>
        Public Function DeselectAllVoiceCodec() As Boolean
            codecs.Clear()
            Return True
        End Function

        Public Function SelectVoiceCodec(ByVal codec As Integer) As Boolean
            If Not codecs.Contains(codec) Then codecs.Add(codec)
            Return True
        End Function

        Public Function VoiceChanger(ByVal pitch As Integer) As Boolean
            Return True
        End Function

        ''' <summary>No sound devices here: only the default device, which the form lists itself.</summary>
        Public Function GetAudioInDevTotal() As Integer
            Return 0
        End Function

        Public Function GetAudioOutDevTotal() As Integer
            Return 0
        End Function

        Public Function GetAudioInDevName(ByVal index As Integer) As String
            Return ""
        End Function

        Public Function GetAudioOutDevName(ByVal index As Integer) As String
            Return ""
        End Function

        Public Function GetSpkVolume() As Integer
            Return spkVolume
        End Function

        Public Function GetMicVolume() As Integer
            Return micVolume
        End Function

        Public Function SetSpkVolume(ByVal volume As Integer) As Boolean
            spkVolume = volume
            Return True
        End Function

        Public Function SetMicVolume(ByVal volume As Integer) As Boolean
            micVolume = volume
            Return True
        End Function

        Public Function IsMicBoostEnable() As Boolean
            Return micBoost
        End Function

        Public Function EnableMicBoost() As Boolean
            micBoost = True
            Return True
        End Function

        Public Function DisableMicBoost() As Boolean
            micBoost = False
            Return True
        End Function

        ''' <summary>Sound levels for the meters: silence, as nothing is heard here.</summary>
        Public Function GetSpkSoundLevel() As Integer
            Return 0
        End Function

        Public Function GetMicSoundLevel() As Integer
            Return 0
        End Function

        Public Function ChatAddContact(ByVal userName As String) As Boolean
            If Not registered Then Return Fail("Not registered.")
            If userName = "" Then Return Fail("No contact name.")
            contacts.Add(userName)
            Return True
        End Function

        Public Function ChatRemoveContact(ByVal userName As String) As Boolean
            If Not registered Then Return Fail("Not registered.")
            Return contacts.Remove(userName) OrElse Fail("No contact " & userName & ".")
        End Function

        Public Function ChatSetMyStatus(ByVal statusId As Integer) As Boolean
            Return registered OrElse Fail("Not registered.")
        End Function

        Public Function ChatSendMessageText(ByVal userName As String, ByVal msgText As String, ByVal msgType As Integer, ByVal userValue As Integer) As Boolean
            If Not registered Then Return Fail("Not registered.")
            Later(Sub() RaiseEvent OnChatSendMsgTextSuccess(Me, New _DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextSuccessEvent()))
            Return True
        End Function
    End Class

    ' The events' arguments: the fields that MainForm's handlers read.

    Public Class _DVaxSIPUserAgentOCXEvents_LineEvent
        Public lineNo As Integer
        Public Sub New(ByVal lineNo As Integer)
            Me.lineNo = lineNo
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_ResponseEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public reasonPhrase As String
        Public Sub New(ByVal lineNo As Integer, ByVal reasonPhrase As String)
            MyBase.New(lineNo)
            Me.reasonPhrase = reasonPhrase
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnConnectingEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public Sub New(ByVal lineNo As Integer)
            MyBase.New(lineNo)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnSuccessToConnectEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public Sub New(ByVal lineNo As Integer)
            MyBase.New(lineNo)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnFailToConnectEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public Sub New(ByVal lineNo As Integer)
            MyBase.New(lineNo)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public Sub New(ByVal lineNo As Integer)
            MyBase.New(lineNo)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnCallTransferAcceptedEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public Sub New(ByVal lineNo As Integer)
            MyBase.New(lineNo)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnPlayWaveDoneEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public Sub New(ByVal lineNo As Integer)
            MyBase.New(lineNo)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnDTMFDigitEvent
        Inherits _DVaxSIPUserAgentOCXEvents_LineEvent
        Public digit As String
        Public Sub New(ByVal lineNo As Integer, ByVal digit As String)
            MyBase.New(lineNo)
            Me.digit = digit
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnProvisionalResponseEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ResponseEvent
        Public statusCode As Integer
        Public Sub New(ByVal lineNo As Integer, ByVal statusCode As Integer, ByVal reasonPhrase As String)
            MyBase.New(lineNo, reasonPhrase)
            Me.statusCode = statusCode
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnRedirectionResponseEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ResponseEvent
        Public Sub New(ByVal lineNo As Integer, ByVal reasonPhrase As String)
            MyBase.New(lineNo, reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnRequestFailureResponseEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ResponseEvent
        Public Sub New(ByVal lineNo As Integer, ByVal reasonPhrase As String)
            MyBase.New(lineNo, reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnServerFailureResponseEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ResponseEvent
        Public Sub New(ByVal lineNo As Integer, ByVal reasonPhrase As String)
            MyBase.New(lineNo, reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnGeneralFailureResponseEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ResponseEvent
        Public Sub New(ByVal lineNo As Integer, ByVal reasonPhrase As String)
            MyBase.New(lineNo, reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_ReasonEvent
        Public reasonPhrase As String
        Public Sub New(ByVal reasonPhrase As String)
            Me.reasonPhrase = reasonPhrase
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnFailToRegisterExEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ReasonEvent
        Public Sub New(ByVal reasonPhrase As String)
            MyBase.New(reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnFailToReRegisterExEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ReasonEvent
        Public Sub New(ByVal reasonPhrase As String)
            MyBase.New(reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnFailToTransferEvent
        Inherits _DVaxSIPUserAgentOCXEvents_ReasonEvent
        Public Sub New(ByVal reasonPhrase As String)
            MyBase.New(reasonPhrase)
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnIncomingCallEvent
        Public callId, displayName, userName As String
        Public Sub New(ByVal callId As String, ByVal displayName As String, ByVal userName As String)
            Me.callId = callId
            Me.displayName = displayName
            Me.userName = userName
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnIncomingCallRingingStartEvent
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnIncomingCallRingingStopEvent
        Public callId As String
        Public Sub New(ByVal callId As String)
            Me.callId = callId
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnChatContactStatusEvent
        Public userName As String
        Public statusId As Integer
        Public Sub New(ByVal userName As String, ByVal statusId As Integer)
            Me.userName = userName
            Me.statusId = statusId
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTextEvent
        Public userName, msgText As String
        Public Sub New(ByVal userName As String, ByVal msgText As String)
            Me.userName = userName
            Me.msgText = msgText
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTypingStartEvent
        Public userName As String
        Public Sub New(ByVal userName As String)
            Me.userName = userName
        End Sub
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnChatRecvMsgTypingStopEvent
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextFailEvent
    End Class

    Public Class _DVaxSIPUserAgentOCXEvents_OnChatSendMsgTextSuccessEvent
    End Class

End Namespace
