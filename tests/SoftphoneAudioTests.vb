Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>001's recording, playback, audio options and recording-name form through MainForm on the SIP stand-in.</summary>
Public Class SoftphoneAudioTests

    ''' <summary>
    ''' Instance non-public binding flags, used to read the control's private fields (micMuted,
    ''' codecs) by reflection because the form exposes no getter for them.
    ''' </summary>
    Private Const Hidden = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>Starts the softphone with an account, the recording folder "recs" and record-all set, and lets it go online.</summary>
    Private Shared Function StartOnline(work As WorkFolder) As Project.MainForm
        ' AuthLogin ABCDEFGH is the last eight characters of the customer number, and the proxy's
        ' 1234 is its third to sixth characters. wavpath=recs and recordall=1 make each answered
        ' call record into the relative folder recs.
        work.Write("c:\powerdialer\bin\zoomacc.ini", "[Data]", "customernumber=CT1234ABCDEFGH", "AuthLogin=ABCDEFGH", "Password=pw", "SIPProxy=1234.voiphost.example", "OutBoundProxy=proxy.example", "wavpath=recs", "recordall=1")
        Dim form As Project.MainForm = StartPart(New Project.My.MyApplication())
        Pump(3500)
        Assert.Equal("Line-1 : FREE", form.ListLines.Items(0))
        Return form
    End Function

    ''' <summary>555-123-4567 calls; the agent answers.</summary>
    Private Shared Sub AnswerCall(form As Project.MainForm)
        ' The caller number carries a leading +1, which the recording name drops (5551234567 in
        ' the first test's pattern). Button5 answers the call, and the short pump lets the answer
        ' take effect before callers check recording state.
        FarEnd(form, "OnIncomingCall", New AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnIncomingCallEvent("c1", "Ann", "+15551234567"), 300)
        form.Button5.PerformClick()
        Pump(300)
    End Sub

    ''' <summary>
    ''' Raises the disconnect event for line index 0, the only line these tests use; callers expect
    ''' the recording to be saved by the time this returns.
    ''' </summary>
    Private Shared Sub FarEndHangsUp(form As Project.MainForm)
        FarEnd(form, "OnDisconnectCall", New AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnDisconnectCallEvent(0), 300)
    End Sub

    ''' <summary>
    ''' Keeps only file names that begin with "recs\", the wavpath set in StartOnline, so other
    ''' files written during a test are not counted as recordings.
    ''' </summary>
    Private Shared Function Saved(work As WorkFolder) As String()
        Return Directory.GetFiles(work.Path).Select(Function(f) Path.GetFileName(f)).Where(Function(f) f.StartsWith("recs\")).ToArray()
    End Function

    ''' <summary>
    ''' A WAV file has "RIFF" at byte 0 and "WAVE" at byte 8, and its canonical header is 44 bytes
    ''' long, so a file of 44 bytes or fewer holds no audio.
    ''' </summary>
    Private Shared Function IsWave(work As WorkFolder, name As String) As Boolean
        Dim bytes = File.ReadAllBytes(Path.Combine(work.Path, name))
        Return bytes.Length > 44 AndAlso Text.Encoding.ASCII.GetString(bytes, 0, 4) = "RIFF" AndAlso Text.Encoding.ASCII.GetString(bytes, 8, 4) = "WAVE"
    End Function

    ''' <summary>
    ''' Caller +15551234567 gives the prefix 5551234567, followed by an underscore and digit groups
    ''' of four, four and two. Recording must be running while the call is up, and exactly one file
    ''' must remain after the far end hangs up.
    ''' </summary>
    <Fact>
    Public Sub RecordedCallThatEnds_LeavesWaveFileNamedFromNumberAndTime()
        Using work As New WorkFolder()
            Dim form = StartOnline(work)
            AnswerCall(form)
            Assert.True(form.VaxSIPUserAgentOCX.IsRecording(0))
            FarEndHangsUp(form)
            Dim name = Assert.Single(Saved(work))
            Assert.Matches("^recs\\5551234567_\d{4} \d{4} \d{2}\.wav$", name)
            Assert.True(IsWave(work, name))
        End Using
    End Sub

    ''' <summary>
    ''' A keypad-dialed call takes its name from the typed digits, here 5550123489, and hanging up
    ''' locally must save the file just as a far-end hang-up does. Controls.Find with True searches
    ''' child containers for the keypad buttons.
    ''' </summary>
    <Fact>
    Public Sub KeypadDialedRecordedCall_HungUp_WaveFileNamedFromTheDialedNumber()
        Using work As New WorkFolder()
            Dim form = StartOnline(work)
            For Each digit In "5550123489"
                CType(form.Controls.Find("BtnDialPad" & digit, True).Single(), Button).PerformClick()
            Next
            form.BtnDial.PerformClick()
            Pump(300)
            Assert.True(form.VaxSIPUserAgentOCX.IsRecording(0))
            form.BtnHangUp.PerformClick()
            Assert.Matches("^recs\\5550123489_\d{4} \d{4} \d{2}\.wav$", Assert.Single(Saved(work)))
        End Using
    End Sub

    ''' <summary>
    ''' The message file is 16-bit mono PCM at 1000 samples per second. At 2 bytes per sample the
    ''' byte rate is 2000, so 4000 data bytes play for 2 s. The line must therefore still show
    ''' PLAYING after 1.2 s and be back to BUSY after 3.7 s in total.
    ''' </summary>
    <Fact>
    Public Sub Messages_ListFolder_PlayChosenFileKeepsLinePlayingUntilDone()
        Using work As New WorkFolder()
            Dim folder = Path.Combine(work.Path, "c:\powerdialer\pammessages")
            Directory.CreateDirectory(folder)
            Using w As New BinaryWriter(File.Create(Path.Combine(folder, "hello.wav")))
                ' The RIFF size is 36 plus the data size: the 4-byte WAVE tag, the 8-byte fmt
                ' header, its 16 bytes of format and the 8-byte data header. BinaryWriter writes
                ' the integers little-endian, and each ASCII tag takes one byte per character.
                w.Write("RIFF".ToCharArray()) : w.Write(36 + 4000) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16)
                w.Write(1S) : w.Write(1S) : w.Write(1000) : w.Write(2000) : w.Write(2S) : w.Write(16S)
                w.Write("data".ToCharArray()) : w.Write(4000) : w.Write(New Byte(3999) {})
            End Using
            Dim form = StartOnline(work)
            form.RecordAllCalls.Checked = False
            AnswerCall(form)
            form.messagePush.PerformClick()
            Assert.Equal({"hello.wav"}, form.ListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
            form.ListBox1.SelectedIndex = 0
            ' ListBox has no PerformClick, so its Click event is raised through the helper after
            ' SelectedIndex is set, letting the handler see the chosen row.
            Raise(form.ListBox1, "Click", EventArgs.Empty)
            form.BtnStartPlay.PerformClick()
            Pump(1200)
            Assert.Equal("Line-1 : PLAYING", form.ListLines.Items(0))
            Assert.NotEqual("", form.EditPlayFileName.Text)
            Pump(2500)
            Assert.Equal("Line-1 : BUSY", form.ListLines.Items(0))
            Assert.Equal("", form.EditPlayFileName.Text)
            Assert.Contains("Line- 1: Play wave done.", form.ListStatusLog.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub AudioOptions_MuteCodecAndMicBoostReachTheControl()
        Using work As New WorkFolder()
            Dim form = StartOnline(work)
            Dim ocx = form.VaxSIPUserAgentOCX
            ' Looks up a private instance field of the control by name and returns its current
            ' value.
            Dim state = Function(field As String) ocx.GetType().GetField(field, Hidden).GetValue(ocx)
            form.CheckMuteMic.Checked = True
            Assert.True(state("micMuted"))
            form.CheckG729.Checked = False
            ' With G729 unchecked, the control's private codec list must hold exactly these ids,
            ' in this order.
            Assert.Equal({3, 2, 0, 1}, CType(state("codecs"), List(Of Integer)))
            form.CheckMicBoost.Checked = True
            Assert.True(ocx.IsMicBoostEnable())
        End Using
    End Sub

    ''' <summary>
    ''' Checking with an empty number shows one warning and undoes the check, while checking with a
    ''' number passes it to the control's private forwardTo. Unchecking after the box is cleared
    ''' shows no warning and sets forwardTo to Nothing, so the off path does not validate the box.
    ''' </summary>
    <Fact>
    Public Sub ForwardCall_EmptyNumberWarnsOnce_UncheckAfterClearingTurnsItOff()
        Using work As New WorkFolder()
            Dim form = StartOnline(work)
            Dim forwardTo = Function() form.VaxSIPUserAgentOCX.GetType().GetField("forwardTo", Hidden).GetValue(form.VaxSIPUserAgentOCX)
            Assert.Equal({"Please enter a phone number."}, AnswerDialogs(Sub() form.CheckForwardCall.Checked = True))
            Assert.False(form.CheckForwardCall.Checked)
            form.EditForwardCallPhoneNo.Text = "5559990000"
            form.CheckForwardCall.Checked = True
            Assert.Equal("5559990000", forwardTo())
            form.EditForwardCallPhoneNo.Text = ""
            Assert.Empty(AnswerDialogs(Sub() form.CheckForwardCall.Checked = False))
            Assert.Null(forwardTo())
        End Using
    End Sub

    ''' <summary>
    ''' Status 0 from the contact-status event is shown as "[Online]" after the contact name, and
    ''' removing the contact empties the list.
    ''' </summary>
    <Fact>
    Public Sub Chat_ContactWithStatusShown_CanBeRemoved()
        Using work As New WorkFolder()
            Dim form = StartOnline(work)
            form.EditChatContact.Text = "bob"
            form.BtnAddChatContact.PerformClick()
            FarEnd(form, "OnChatContactStatus", New AxVAXSIPUSERAGENTOCXLib._DVaxSIPUserAgentOCXEvents_OnChatContactStatusEvent("bob", 0))
            Assert.Equal("bob [Online]", form.ListChatContact.Items(0))
            form.BtnRemoveChatContact.PerformClick()
            Assert.Empty(form.ListChatContact.Items)
        End Using
    End Sub

    ''' <summary>
    ''' The record-name form opens prefilled from recordNameTxT. The name saved on it replaces the
    ''' number-and-digits pattern, so the file becomes recs\ann smith.wav with the space kept, and
    ''' the save-file box shows the same path.
    ''' </summary>
    <Fact>
    Public Sub RecordName_CustomCmdNamesTheRecordingOfTheCall()
        Using work As New WorkFolder()
            Dim form = StartOnline(work)
            AnswerCall(form)
            form.CustomCmd.PerformClick()
            Dim names = Application.OpenForms.OfType(Of Project.recordnamefrm)().Single()
            Assert.Equal(form.recordNameTxT.Text, names.NameTxT.Text)
            names.NameTxT.Text = "ann smith"
            names.SaveCmd.PerformClick()
            FarEndHangsUp(form)
            Assert.Equal({"recs\ann smith.wav"}, Saved(work))
            Assert.Equal("recs\ann smith.wav", form.EditSaveFileName1.Text)
        End Using
    End Sub
End Class
