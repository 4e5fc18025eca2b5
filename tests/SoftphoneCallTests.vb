Imports System.Reflection
Imports AxVAXSIPUSERAGENTOCXLib
Imports Xunit

''' <summary>
''' 001's calls through MainForm as its start class creates it, on the SIP stand-in; the far end
''' is played by raising the stand-in's events. The caller-ID form is here too.
''' </summary>
Public Class SoftphoneCallTests

    ''' <summary>
    ''' Instance non-public flags, used to reach the control's private lines dictionary.
    ''' </summary>
    Private Const Hidden = BindingFlags.Instance Or BindingFlags.NonPublic
    Private Const Bin = "c:\powerdialer\bin\"
    ''' <summary>
    ''' Two call-log files are checked, one named by month ("MM") and one by month and day ("MMdd"),
    ''' each followed by calllog.csv. xUnit makes a new class instance for each test, so the names
    ''' are computed once per test.
    ''' </summary>
    Private ReadOnly logFiles As String() = {Date.Now.ToString("MM"), Date.Now.ToString("MMdd")}

    ''' <summary>Starts with an account and waits until StartUpTimer has gone online and the lines are listed.</summary>
    Private Shared Function Online(work As WorkFolder, Optional customer As String = "CT1234ABCDEFGH") As Project.MainForm
        ' The customer number is optional so the trial test can pass a different prefix. AuthLogin
        ' and the proxy match the default CT number.
        work.Write(Bin & "zoomacc.ini", "[Data]", "customernumber=" & customer, "AuthLogin=ABCDEFGH", "Password=pw", "SIPProxy=1234.voiphost.example", "OutBoundProxy=proxy.example")
        Dim form As Project.MainForm = StartPart(New Project.My.MyApplication())
        WaitFor(Function() form.ListLines.SelectedIndex = 0)
        Return form
    End Function

    ''' <summary>The number that the stand-in's line was last given (dialed or transferred to).</summary>
    Private Shared Function Dialed(form As Project.MainForm, line As Integer) As String
        ' lines is a private dictionary on the control keyed by line index. Each entry's public
        ' Number field holds the last number given, so after a transfer it holds the target, not
        ' the first number.
        Dim lines As IDictionary = GetType(AxVaxSIPUserAgentOCX).GetField("lines", Hidden).GetValue(form.VaxSIPUserAgentOCX)
        Return lines(line).GetType().GetField("Number").GetValue(lines(line))
    End Function

    Private Shared Function Incoming(callId As String, name As String, number As String) As Object
        Return New _DVaxSIPUserAgentOCXEvents_OnIncomingCallEvent(callId, name, number)
    End Function

    ''' <summary>
    ''' Dials whatever is in the number box; 200 ms of pumping lets the call connect before the
    ''' caller checks anything.
    ''' </summary>
    Private Shared Sub DialAndConnect(form As Project.MainForm, number As String)
        form.EditPhoneNo.Text = number
        form.BtnDial.PerformClick()
        Pump(200)
    End Sub

    ''' <summary>The numbers that a call-log filter shows.</summary>
    Private Shared Function Shown(form As Project.MainForm, filter As RadioButton) As String()
        ' RadioAll is clicked first so the chosen filter is always a change from the current
        ' selection when it is clicked.
        form.RadioAll.PerformClick()
        filter.PerformClick()
        Return form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    ''' <summary>Each of the two call-log files holds these rows, in this order, and no other.</summary>
    Private Sub AssertLogged(work As WorkFolder, ParamArray rows() As String)
        ' Builds one anchored pattern in which each row gets a leading "\d+," for the counter
        ' field and ends in LF or CRLF. Rows a and b give ^\d+,a\r?\n\d+,b\r?\n$, so an extra,
        ' missing or reordered row fails, and both files must match it.
        For Each day In logFiles
            Assert.Matches("^" & String.Concat(rows.Select(Function(row) "\d+," & row & "\r?\n")) & "$", work.Read("C:\powerdialer\logs\" & day & "calllog.csv"))
        Next
    End Sub

    <Fact>
    Public Sub Keypad_Dial_HangUp_LogsOutgoingCall()
        Using work As New WorkFolder()
            Dim form = Online(work)
            form.BtnClearLog.PerformClick()
            Assert.Empty(form.ListStatusLog.Items)
            For Each key In {form.BtnDialPad5, form.BtnDialPad5, form.BtnDialPad5, form.BtnDialPad0, form.BtnDialPad1, form.BtnDialPad2, form.BtnDialPad3, form.BtnDialPad4, form.BtnDialPad8, form.BtnDialPad9}
                key.PerformClick()
            Next
            form.BtnDial.PerformClick()
            Pump(200)
            Assert.Equal("5550123489", Dialed(form, 0))
            Assert.Equal("Line-1 : BUSY", form.ListLines.Items(0))
            Assert.Equal("5550123489", work.Read("C:\powerdialer\bin\lastnumbercalled.txt"))
            form.BtnDialPadStar.PerformClick()
            Assert.Equal("5550123489*", form.EditPhoneNo.Text)
            Assert.DoesNotContain(form.ListStatusLog.Items.Cast(Of String), Function(s) s.StartsWith("Error"))
            form.BtnHangUp.PerformClick()
            Pump(200)
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            AssertLogged(work, "5550123489,\d+,[^,]+,[^,]+,O")
            Assert.Equal({"5550123489"}, Shown(form, form.RadioOut))
        End Using
    End Sub

    ''' <summary>
    ''' The saved number 555-123-4567 is dialed as 5551234567, without the dashes.
    ''' </summary>
    <Fact>
    Public Sub Redial_DialsSavedNumberWithoutDashes()
        Using work As New WorkFolder()
            work.Write("C:\powerdialer\bin\lastnumbercalled.txt", "555-123-4567")
            Dim form = Online(work)
            form.RedialClick.PerformClick()
            Assert.Equal("5551234567", Dialed(form, 0))
        End Using
    End Sub

    ''' <summary>
    ''' With click-to-call on, 700 ms of pumping gives the form time to act on each clipboard
    ''' change. A sentence holding ten digits among other words dials nothing. "+1 (555) 765-4321"
    ''' has eleven digits; the leading 1 is dropped and 5557654321 is dialed.
    ''' </summary>
    <Fact>
    Public Sub ClickToCall_DialsTenDigitsFromClipboard_IgnoresLongerText()
        Using work As New WorkFolder()
            Dim form = Online(work)
            form.ClickCheck.Checked = True
            Clipboard.SetText("Please call Ann back on 555 123 4567 before Friday noon.")
            Pump(700)
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            Clipboard.SetText("+1 (555) 765-4321")
            Pump(700)
            Assert.Equal("5557654321", Dialed(form, 0))
            Assert.True(form.VaxSIPUserAgentOCX.IsLineBusy(0))
        End Using
    End Sub

    ''' <summary>
    ''' Each copied number is dialed in turn on line index 0. When the second number takes the line,
    ''' the first call gets exactly one log row, and hanging up adds the second, so each number is
    ''' logged once and in order.
    ''' </summary>
    <Fact>
    Public Sub ProgressiveMode_DialsCopiedNumbersInTurn_EachCallLoggedOnceUnderItsNumber()
        Using work As New WorkFolder()
            Dim form = Online(work)
            form.progCheck.Checked = True
            Clipboard.SetText("5554440011")
            WaitFor(Function() form.VaxSIPUserAgentOCX.IsLineBusy(0))
            Assert.Equal("5554440011", Dialed(form, 0))
            Clipboard.SetText("5554440012")
            WaitFor(Function() Dialed(form, 0) = "5554440012")
            Pump(300)
            AssertLogged(work, "5554440011,\d+,[^,]+,[^,]+,O")
            Assert.True(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            form.BtnHangUp.PerformClick()
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            AssertLogged(work, "5554440011,\d+,[^,]+,[^,]+,O", "5554440012,\d+,[^,]+,[^,]+,O")
        End Using
    End Sub

    ''' <summary>
    ''' CallTranClick with a transfer number starts a second call on line index 1 while line index 0
    ''' stays up. HangupLine2 ends only that call, so the single row logged is for 5554440004.
    ''' </summary>
    <Fact>
    Public Sub HangupLine2_EndsTheSecondCall_LogsItOnce()
        Using work As New WorkFolder()
            Dim form = Online(work)
            form.CheckPlayDialTone.Checked = True ' hanging up stops the tone
            DialAndConnect(form, "5554440003")
            WaitFor(Function() form.cidLine1.Text = "Line-1 : BUSY")
            form.EditTransferPhoneNo.Text = "5554440004"
            form.CallTranClick.PerformClick()
            Pump(200)
            Assert.Equal("5554440004", Dialed(form, 1))
            form.HangupLine2.PerformClick()
            Pump(300)
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(1))
            Assert.True(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            AssertLogged(work, "5554440004,\d+,[^,]+,[^,]+,O")
        End Using
    End Sub

    ''' <summary>
    ''' A failed registration shows the label with text starting "Registering failed.", and a
    ''' double-click, raised through the helper, hides it again.
    ''' </summary>
    <Fact>
    Public Sub RegistrationFailure_ShowsBadRegLabelWithItsText_DoubleClickHidesIt()
        Using work As New WorkFolder()
            Dim form = Online(work)
            FarEnd(form, "OnFailToRegisterEx", New _DVaxSIPUserAgentOCXEvents_OnFailToRegisterExEvent("403 Forbidden"))
            Assert.True(form.BadRegLabel.Visible)
            Assert.StartsWith("Registering failed.", form.BadRegLabel.Text)
            Raise(form.BadRegLabel, "DoubleClick", EventArgs.Empty)
            Assert.False(form.BadRegLabel.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' The name "+1Ann Lee" is shown as "Ann Lee" and the number "+15551234567" as 5551234567, so
    ''' the +1 is stripped from both. Accepting writes CallerId to callerid.ini, and the ended call
    ''' is logged with I, which the incoming filter shows.
    ''' </summary>
    <Fact>
    Public Sub IncomingCall_ShowsCaller_AcceptWritesCallerId_LoggedAsIn()
        Using work As New WorkFolder()
            Dim form = Online(work)
            FarEnd(form, "OnIncomingCall", Incoming("c1", "+1Ann Lee", "+15551234567"))
            Assert.Equal("Ann Lee", form.CIDNameLab.Text)
            Assert.Equal("5551234567", form.EditPhoneNo.Text)
            Assert.True(form.RejectClick.Visible)
            form.BtnAccept.PerformClick()
            Pump(200)
            Assert.Contains("CallerId=5551234567", work.Read(Bin & "callerid.ini"))
            Assert.Equal("Line-1 : BUSY", form.ListLines.Items(0))
            form.BtnHangUp.PerformClick()
            Pump(200)
            AssertLogged(work, "5551234567,\d+,[^,]+,[^,]+,I")
            Assert.Equal({"5551234567"}, Shown(form, form.RadioIn))
        End Using
    End Sub

    ''' <summary>
    ''' Both answer buttons are refused the same way once going offline has closed the lines. The
    ''' error is logged, and the line, hang-up button, call state and pending incoming entry all
    ''' stay as they were.
    ''' </summary>
    <Theory>
    <InlineData("BtnAccept")>
    <InlineData("Answer2")>
    Public Sub IncomingCall_AcceptRefused_ShowsErrorAndNoCall(button As String)
        Using work As New WorkFolder()
            Dim form = Online(work)
            FarEnd(form, "OnIncomingCall", Incoming("c1", "Ann", "5551234567"))
            form.BtnOnline.PerformClick() ' offline: the lines are closed
            ' The Click event is raised through the helper rather than PerformClick, which does
            ' nothing for a control that cannot be selected.
            Raise(form.Controls.Find(button, True).Single(), "Click", EventArgs.Empty)
            Assert.Contains("Error: Line 0 is not open.", form.ListStatusLog.Items.Cast(Of String))
            Assert.Equal("Line-1 : FREE", form.ListLines.Items(0))
            Assert.False(form.BtnHangUp.Visible)
            Assert.NotEqual("BUSY", form.CallStateTxT.Text)
            Assert.Single(form.ListIncomingCall.Items)
        End Using
    End Sub

    ''' <summary>
    ''' The record address uses HTTPS and carries the three CRM boxes as u, p and w and the caller's
    ''' number as phone.
    ''' </summary>
    <Fact>
    Public Sub IncomingCall_PopCrm_OpensTheRecordOverHttps()
        Using work As New WorkFolder()
            Dim form = Online(work)
            form.LMUser.Text = "ann"
            form.LMPass.Text = "pw1"
            form.LMWGroup.Text = "grp7"
            FarEnd(form, "OnIncomingCall", Incoming("c1", "Bob", "5551234567"))
            Assert.True(Opens(work, "https://app.crmtool.net/lm_sp.asp?u=ann&p=pw1&w=grp7&phone=5551234567", AddressOf form.PopUrlClick.PerformClick))
        End Using
    End Sub

    ''' <summary>
    ''' Rejecting removes the pending call, hides the reject control and logs one row ending in M,
    ''' the letter the missed filter selects.
    ''' </summary>
    <Fact>
    Public Sub IncomingCall_Reject_LogsMissed()
        Using work As New WorkFolder()
            Dim form = Online(work)
            FarEnd(form, "OnIncomingCall", Incoming("c1", "Ann", "5551234567"))
            form.BtnReject.PerformClick()
            Assert.Empty(form.ListIncomingCall.Items)
            Assert.False(form.RejectClick.Visible)
            AssertLogged(work, "5551234567,\d+,[^,]+,[^,]+,M")
        End Using
    End Sub

    ''' <summary>
    ''' A call arriving while line index 0 is busy is logged at once with 0 after the number and the
    ''' letter M. The missed label appears, and the first call stays up.
    ''' </summary>
    <Fact>
    Public Sub SecondCallWhileBusy_LoggedAsMissed()
        Using work As New WorkFolder()
            Dim form = Online(work)
            DialAndConnect(form, "5550000001")
            WaitFor(Function() form.cidLine1.Text = "Line-1 : BUSY")
            FarEnd(form, "OnIncomingCall", Incoming("c2", "Bob", "5550000002"))
            AssertLogged(work, "5550000002,0,[^,]+,[^,]+,M")
            Assert.True(form.missedCallLabel.Visible)
            Assert.True(form.VaxSIPUserAgentOCX.IsLineBusy(0))
        End Using
    End Sub

    ''' <summary>
    ''' The target "(555) 987-6543" reaches the control as 5559876543. The transfer frees line index
    ''' 0 and logs that it was accepted.
    ''' </summary>
    <Fact>
    Public Sub Transfer_SendsDigitsOnly()
        Using work As New WorkFolder()
            Dim form = Online(work)
            DialAndConnect(form, "5550000001")
            form.EditTransferPhoneNo.Text = "(555) 987-6543"
            form.BtnTransferCall.PerformClick()
            Pump(200)
            Assert.Equal("5559876543", Dialed(form, 0))
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            Assert.Contains("Line- 1: Transfer accepted.", form.ListStatusLog.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' counter.dat holds 201 and the customer number starts with DA. The next connect is hung up
    ''' after one "Your Trial Has ended" dialog, and the count stays at 201. Once the settings box
    ''' holds a CT number, the call is allowed, and reading counter.dat gives Nothing.
    ''' </summary>
    <Fact>
    Public Sub Trial_DACustomer_HungUpAt202ndConnect_OtherPrefixClearsCounter()
        Using work As New WorkFolder()
            work.Write("C:\powerdialer\bin\counter.dat", "[System]", "number=201")
            Dim form = Online(work, "DA1234ABCDEFGH")
            Dim texts = AnswerDialogs(Sub() DialAndConnect(form, "5550000001"))
            Assert.Equal({"Your Trial Has ended"}, texts)
            Assert.False(form.VaxSIPUserAgentOCX.IsLineBusy(0))
            Assert.Contains("number=201", work.Read("C:\powerdialer\bin\counter.dat"))
            form.cusNumber.Text = "CT1234ABCDEFGH"
            DialAndConnect(form, "5550000001")
            Assert.Null(work.Read("C:\powerdialer\bin\counter.dat"))
        End Using
    End Sub

    ''' <summary>
    ''' The caller-ID form fills its box from Displayname in zoomaccCID.ini. Saving writes the new
    ''' value back to that file and copies it into the main form's display-name box.
    ''' </summary>
    <Fact>
    Public Sub CallerIdForm_ShowsAndSavesCallerId()
        Using work As New WorkFolder()
            work.Write(Bin & "zoomaccCID.ini", "[Data]", "Displayname=5551112222")
            Dim form = Online(work)
            form.SettingsClick.PerformClick()
            form.cidMulti.PerformClick()
            Dim cid = Application.OpenForms.OfType(Of Project.cidForm)().Single()
            Assert.Equal("5551112222", cid.cidTxT.Text)
            cid.cidTxT.Text = "5553334444"
            cid.saveCmd.PerformClick()
            Assert.Contains("Displayname=5553334444", work.Read(Bin & "zoomaccCID.ini"))
            Assert.Equal("5553334444", form.EditAccountDisplayName.Text)
        End Using
    End Sub
End Class
