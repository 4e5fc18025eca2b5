Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.BtnHangUp = New System.Windows.Forms.Button()
        Me.BtnDial = New System.Windows.Forms.Button()
        Me.BtnDialPadNo = New System.Windows.Forms.Button()
        Me.ListIncomingCallIds = New System.Windows.Forms.ListBox()
        Me.ListIncomingCall = New System.Windows.Forms.ListBox()
        Me.CheckPlayRingTone = New System.Windows.Forms.CheckBox()
        Me.BtnDialPad0 = New System.Windows.Forms.Button()
        Me.BtnDialPadStar = New System.Windows.Forms.Button()
        Me.BtnDialPad9 = New System.Windows.Forms.Button()
        Me.BtnReject = New System.Windows.Forms.Button()
        Me.BtnAccept = New System.Windows.Forms.Button()
        Me.CheckSpkMute = New System.Windows.Forms.CheckBox()
        Me.BtnClearLog = New System.Windows.Forms.Button()
        Me.ListStatusLog = New System.Windows.Forms.ListBox()
        Me.CheckMuteMic = New System.Windows.Forms.CheckBox()
        Me.BtnSaveToWaveFile = New System.Windows.Forms.Button()
        Me.MoreSettings = New System.Windows.Forms.GroupBox()
        Me.Ring2CheckBox = New System.Windows.Forms.CheckBox()
        Me.soundCard = New System.Windows.Forms.Button()
        Me.HyperCmd = New System.Windows.Forms.Button()
        Me.RecordAllCalls = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.SaveSettings2 = New System.Windows.Forms.Button()
        Me.loadFolder = New System.Windows.Forms.Button()
        Me.filePathTxt = New System.Windows.Forms.TextBox()
        Me.SliderMicVol = New System.Windows.Forms.TrackBar()
        Me.CheckStartRecording = New System.Windows.Forms.CheckBox()
        Me.MicProgBar = New System.Windows.Forms.ProgressBar()
        Me.SpkProgBar = New System.Windows.Forms.ProgressBar()
        Me.SliderSpkVol = New System.Windows.Forms.TrackBar()
        Me.CheckForceInbandDTMF = New System.Windows.Forms.CheckBox()
        Me.CheckDisturb = New System.Windows.Forms.CheckBox()
        Me.PanelDB = New System.Windows.Forms.Panel()
        Me.homecallCmd = New System.Windows.Forms.Button()
        Me.mobileCallCmd = New System.Windows.Forms.Button()
        Me.workCallCmd = New System.Windows.Forms.Button()
        Me.editBookCmd = New System.Windows.Forms.Button()
        Me.EmailL = New System.Windows.Forms.Label()
        Me.otherL = New System.Windows.Forms.Label()
        Me.HomeL = New System.Windows.Forms.Label()
        Me.mobileL = New System.Windows.Forms.Label()
        Me.workPhoneL = New System.Windows.Forms.Label()
        Me.LNameL = New System.Windows.Forms.Label()
        Me.FnameL = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.lsv = New System.Windows.Forms.ListView()
        Me.CheckPlayDialTone = New System.Windows.Forms.CheckBox()
        Me.CheckMuteLineMIC = New System.Windows.Forms.CheckBox()
        Me.CheckMuteLineSPK = New System.Windows.Forms.CheckBox()
        Me.BtnResetRecordingBuffer = New System.Windows.Forms.Button()
        Me.EditSaveFileName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CIDPhone = New System.Windows.Forms.TextBox()
        Me.ComboConsultLineB = New System.Windows.Forms.ComboBox()
        Me.ComboConsultLineA = New System.Windows.Forms.ComboBox()
        Me.multiCallChk = New System.Windows.Forms.CheckBox()
        Me.LMPanel = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.progCombo = New System.Windows.Forms.ComboBox()
        Me.LMPass = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LMWGroup = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LMUser = New System.Windows.Forms.TextBox()
        Me.EditAccountAuthPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cusNumber = New System.Windows.Forms.TextBox()
        Me.updateSoftware = New System.Windows.Forms.Button()
        Me.EditAccountDisplayName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnOnline = New System.Windows.Forms.Button()
        Me.ListLines = New System.Windows.Forms.ListBox()
        Me.EditAccountSIPProxy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.EditAccountAuthLogin = New System.Windows.Forms.TextBox()
        Me.EditAccountDomain = New System.Windows.Forms.TextBox()
        Me.EditAccountUserName = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckCaptureSoundDevice = New System.Windows.Forms.CheckBox()
        Me.EditTotalLine = New System.Windows.Forms.TextBox()
        Me.CheckRegisterToProxy = New System.Windows.Forms.CheckBox()
        Me.ComboAudioIn = New System.Windows.Forms.ComboBox()
        Me.ComboAudioOut = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BtnDialPad8 = New System.Windows.Forms.Button()
        Me.BtnDialPad7 = New System.Windows.Forms.Button()
        Me.BtnDialPad6 = New System.Windows.Forms.Button()
        Me.BtnDialPad5 = New System.Windows.Forms.Button()
        Me.BtnDialPad4 = New System.Windows.Forms.Button()
        Me.BtnDialPad3 = New System.Windows.Forms.Button()
        Me.BtnDialPad2 = New System.Windows.Forms.Button()
        Me.BtnDialPad1 = New System.Windows.Forms.Button()
        Me.EditPhoneNo = New System.Windows.Forms.TextBox()
        Me.BtnPlayPause = New System.Windows.Forms.Button()
        Me.BtnPlayStop = New System.Windows.Forms.Button()
        Me.BtnPlayForward = New System.Windows.Forms.Button()
        Me.BtnPlayRewind = New System.Windows.Forms.Button()
        Me.BtnStartPlay = New System.Windows.Forms.Button()
        Me.EditPlayFileName = New System.Windows.Forms.TextBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.BtnSetPlayFile = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckPlayListen = New System.Windows.Forms.CheckBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.CheckAGC = New System.Windows.Forms.CheckBox()
        Me.CheckMicBoost = New System.Windows.Forms.CheckBox()
        Me.CheckEchoCancel = New System.Windows.Forms.CheckBox()
        Me.CheckG711A = New System.Windows.Forms.CheckBox()
        Me.CheckiLBC = New System.Windows.Forms.CheckBox()
        Me.CheckGSM610 = New System.Windows.Forms.CheckBox()
        Me.TimerTick = New System.Windows.Forms.Timer(Me.components)
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.CheckG729 = New System.Windows.Forms.CheckBox()
        Me.CheckG711U = New System.Windows.Forms.CheckBox()
        Me.Frame15 = New System.Windows.Forms.GroupBox()
        Me.ComboMyChatStatus = New System.Windows.Forms.ComboBox()
        Me.BtnAddChatContact = New System.Windows.Forms.Button()
        Me.BtnRemoveChatContact = New System.Windows.Forms.Button()
        Me.EditChatContact = New System.Windows.Forms.TextBox()
        Me.ListChatContact = New System.Windows.Forms.ListBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Frame14 = New System.Windows.Forms.GroupBox()
        Me.EditSendChatMsg = New System.Windows.Forms.TextBox()
        Me.EditSendChatUserName = New System.Windows.Forms.TextBox()
        Me.BtnSendChatMsg = New System.Windows.Forms.Button()
        Me.ListChatMsg = New System.Windows.Forms.ListBox()
        Me.LabelChatTyping = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame16 = New System.Windows.Forms.GroupBox()
        Me.CheckAllowSpeakConf = New System.Windows.Forms.CheckBox()
        Me.CheckAllowListenConf = New System.Windows.Forms.CheckBox()
        Me.CheckStartConf = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckForwardCall = New System.Windows.Forms.CheckBox()
        Me.EditForwardCallPhoneNo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.clipboard = New System.Windows.Forms.Timer(Me.components)
        Me.BtnHold = New System.Windows.Forms.Button()
        Me.BtnUnHold = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.StartUpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SettingsClick = New System.Windows.Forms.Button()
        Me.TransferPush = New System.Windows.Forms.Button()
        Me.ClickCheck = New System.Windows.Forms.CheckBox()
        Me.Statustxt = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GetVoiceMail = New System.Windows.Forms.Button()
        Me.RedialClick = New System.Windows.Forms.Button()
        Me.timetick = New System.Windows.Forms.Timer(Me.components)
        Me.dateLab = New System.Windows.Forms.Label()
        Me.calllenLab = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MorePanel = New System.Windows.Forms.Panel()
        Me.CustomCmd = New System.Windows.Forms.Button()
        Me.helpCmd = New System.Windows.Forms.Button()
        Me.PlayFolderClick = New System.Windows.Forms.Button()
        Me.CallLogOut = New System.Windows.Forms.Button()
        Me.Less1Click = New System.Windows.Forms.Button()
        Me.recordClick = New System.Windows.Forms.Button()
        Me.TransferPanel = New System.Windows.Forms.Panel()
        Me.editTranfer = New System.Windows.Forms.Button()
        Me.popRecCmd = New System.Windows.Forms.Button()
        Me.HangUpTran1 = New System.Windows.Forms.Button()
        Me.HangupLine2 = New System.Windows.Forms.Button()
        Me.CloseTranPan = New System.Windows.Forms.Button()
        Me.CallTranClick = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.BtnTransferCall = New System.Windows.Forms.Button()
        Me.EditTransferPhoneNo = New System.Windows.Forms.TextBox()
        Me.BtnConsultTransfer = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RejectClick = New System.Windows.Forms.Button()
        Me.PhoneNumTxT = New System.Windows.Forms.TextBox()
        Me.PopUrlClick = New System.Windows.Forms.Button()
        Me.AnswerTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Answer2 = New System.Windows.Forms.Button()
        Me.PamRecStart = New System.Windows.Forms.Button()
        Me.Pam1Click = New System.Windows.Forms.Button()
        Me.PamLisClick = New System.Windows.Forms.Button()
        Me.PamLisClick4 = New System.Windows.Forms.Button()
        Me.PamLisClick3 = New System.Windows.Forms.Button()
        Me.PamLisClick2 = New System.Windows.Forms.Button()
        Me.PamLisClick1 = New System.Windows.Forms.Button()
        Me.showLis = New System.Windows.Forms.Button()
        Me.phoneListShow = New System.Windows.Forms.Button()
        Me.LogPanel = New System.Windows.Forms.Panel()
        Me.WavLabel = New System.Windows.Forms.Label()
        Me.startRecorder = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.logView = New System.Windows.Forms.ListView()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.messagePush = New System.Windows.Forms.Button()
        Me.loadBook = New System.Windows.Forms.Button()
        Me.dateTxT = New System.Windows.Forms.TextBox()
        Me.dayTxT = New System.Windows.Forms.TextBox()
        Me.milTxT = New System.Windows.Forms.TextBox()
        Me.callt = New System.Windows.Forms.TextBox()
        Me.log1txt = New System.Windows.Forms.TextBox()
        Me.log2txt = New System.Windows.Forms.TextBox()
        Me.ReportPanel = New System.Windows.Forms.Panel()
        Me.viewLogCmd = New System.Windows.Forms.Button()
        Me.FilterTxT = New System.Windows.Forms.TextBox()
        Me.aTextBox6 = New System.Windows.Forms.TextBox()
        Me.aTextBox5 = New System.Windows.Forms.TextBox()
        Me.aTextBox4 = New System.Windows.Forms.TextBox()
        Me.aTextBox3 = New System.Windows.Forms.TextBox()
        Me.aTextBox2 = New System.Windows.Forms.TextBox()
        Me.aTextBox1 = New System.Windows.Forms.TextBox()
        Me.filter1 = New System.Windows.Forms.Button()
        Me.RadioAll = New System.Windows.Forms.RadioButton()
        Me.RadioToday = New System.Windows.Forms.RadioButton()
        Me.RadioMiss = New System.Windows.Forms.RadioButton()
        Me.RadioOut = New System.Windows.Forms.RadioButton()
        Me.RadioIn = New System.Windows.Forms.RadioButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.loadLogsCmd = New System.Windows.Forms.Button()
        Me.loadTodayLog = New System.Windows.Forms.Button()
        Me.Pam2Click = New System.Windows.Forms.Button()
        Me.Pam3Click = New System.Windows.Forms.Button()
        Me.Pam4Click = New System.Windows.Forms.Button()
        Me.Pam5Click = New System.Windows.Forms.Button()
        Me.LisPanel = New System.Windows.Forms.Panel()
        Me.BadRegLabel = New System.Windows.Forms.Label()
        Me.missedCallLabel = New System.Windows.Forms.Label()
        Me.lisCallTxT = New System.Windows.Forms.Label()
        Me.cidLine2 = New System.Windows.Forms.TextBox()
        Me.SettingsPanel = New System.Windows.Forms.Panel()
        Me.portLabel = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cidMulti = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.byteTxT = New System.Windows.Forms.TextBox()
        Me.websiteCmd = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.macAddressTxT = New System.Windows.Forms.TextBox()
        Me.CallStateTxT = New System.Windows.Forms.TextBox()
        Me.cidLine1 = New System.Windows.Forms.TextBox()
        Me.cidLogNum1 = New System.Windows.Forms.TextBox()
        Me.cidLogNum2 = New System.Windows.Forms.TextBox()
        Me.callt1 = New System.Windows.Forms.TextBox()
        Me.clearLineTimer = New System.Windows.Forms.Timer(Me.components)
        Me.calllenLab1 = New System.Windows.Forms.Label()
        Me.CIDNameLab = New System.Windows.Forms.Label()
        Me.clearNumber = New System.Windows.Forms.Button()
        Me.clearNumber1 = New System.Windows.Forms.Button()
        Me.recordNameTxT = New System.Windows.Forms.TextBox()
        Me.EditSaveFileName1 = New System.Windows.Forms.TextBox()
        Me.wavTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LMtimer = New System.Windows.Forms.Timer(Me.components)
        Me.progCheck = New System.Windows.Forms.CheckBox()
        Me.whitehangup = New System.Windows.Forms.Button()
        Me.VaxSIPUserAgentOCX = New AxVAXSIPUSERAGENTOCXLib.AxVaxSIPUserAgentOCX()
        Me.MoreSettings.SuspendLayout()
        CType(Me.SliderMicVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SliderSpkVol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDB.SuspendLayout()
        Me.LMPanel.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame15.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.Frame16.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MorePanel.SuspendLayout()
        Me.TransferPanel.SuspendLayout()
        Me.LogPanel.SuspendLayout()
        Me.ReportPanel.SuspendLayout()
        Me.LisPanel.SuspendLayout()
        Me.SettingsPanel.SuspendLayout()
        CType(Me.VaxSIPUserAgentOCX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnHangUp
        '
        Me.BtnHangUp.BackColor = System.Drawing.SystemColors.Control
        Me.BtnHangUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnHangUp.FlatAppearance.BorderSize = 0
        Me.BtnHangUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnHangUp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHangUp.ForeColor = System.Drawing.Color.Transparent
        Me.BtnHangUp.Image = CType(resources.GetObject("BtnHangUp.Image"), System.Drawing.Image)
        Me.BtnHangUp.Location = New System.Drawing.Point(77, 71)
        Me.BtnHangUp.Name = "BtnHangUp"
        Me.BtnHangUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnHangUp.Size = New System.Drawing.Size(101, 49)
        Me.BtnHangUp.TabIndex = 17
        Me.BtnHangUp.UseVisualStyleBackColor = False
        Me.BtnHangUp.Visible = False
        '
        'BtnDial
        '
        Me.BtnDial.BackColor = System.Drawing.Color.Transparent
        Me.BtnDial.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnDial.FlatAppearance.BorderSize = 0
        Me.BtnDial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnDial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnDial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDial.ForeColor = System.Drawing.Color.Transparent
        Me.BtnDial.Location = New System.Drawing.Point(87, 75)
        Me.BtnDial.Name = "BtnDial"
        Me.BtnDial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDial.Size = New System.Drawing.Size(88, 45)
        Me.BtnDial.TabIndex = 16
        Me.BtnDial.Text = "   "
        Me.BtnDial.UseVisualStyleBackColor = False
        '
        'BtnDialPadNo
        '
        Me.BtnDialPadNo.BackColor = System.Drawing.Color.Transparent
        Me.BtnDialPadNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDialPadNo.FlatAppearance.BorderSize = 0
        Me.BtnDialPadNo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPadNo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPadNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDialPadNo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDialPadNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnDialPadNo.Location = New System.Drawing.Point(175, 271)
        Me.BtnDialPadNo.Name = "BtnDialPadNo"
        Me.BtnDialPadNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDialPadNo.Size = New System.Drawing.Size(27, 30)
        Me.BtnDialPadNo.TabIndex = 14
        Me.BtnDialPadNo.Text = "   "
        Me.BtnDialPadNo.UseVisualStyleBackColor = False
        '
        'ListIncomingCallIds
        '
        Me.ListIncomingCallIds.BackColor = System.Drawing.SystemColors.Window
        Me.ListIncomingCallIds.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListIncomingCallIds.Enabled = False
        Me.ListIncomingCallIds.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListIncomingCallIds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListIncomingCallIds.Location = New System.Drawing.Point(893, 600)
        Me.ListIncomingCallIds.Name = "ListIncomingCallIds"
        Me.ListIncomingCallIds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListIncomingCallIds.Size = New System.Drawing.Size(86, 30)
        Me.ListIncomingCallIds.TabIndex = 71
        '
        'ListIncomingCall
        '
        Me.ListIncomingCall.BackColor = System.Drawing.SystemColors.Window
        Me.ListIncomingCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListIncomingCall.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListIncomingCall.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListIncomingCall.Location = New System.Drawing.Point(814, 400)
        Me.ListIncomingCall.Name = "ListIncomingCall"
        Me.ListIncomingCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListIncomingCall.Size = New System.Drawing.Size(155, 30)
        Me.ListIncomingCall.TabIndex = 0
        Me.ListIncomingCall.Visible = False
        '
        'CheckPlayRingTone
        '
        Me.CheckPlayRingTone.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPlayRingTone.Checked = True
        Me.CheckPlayRingTone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckPlayRingTone.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPlayRingTone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPlayRingTone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPlayRingTone.Location = New System.Drawing.Point(1108, 651)
        Me.CheckPlayRingTone.Name = "CheckPlayRingTone"
        Me.CheckPlayRingTone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPlayRingTone.Size = New System.Drawing.Size(102, 17)
        Me.CheckPlayRingTone.TabIndex = 1
        Me.CheckPlayRingTone.Text = "Play ringtone"
        Me.CheckPlayRingTone.UseVisualStyleBackColor = False
        '
        'BtnDialPad0
        '
        Me.BtnDialPad0.BackColor = System.Drawing.Color.Transparent
        Me.BtnDialPad0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDialPad0.FlatAppearance.BorderSize = 0
        Me.BtnDialPad0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPad0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPad0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDialPad0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDialPad0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnDialPad0.Location = New System.Drawing.Point(95, 272)
        Me.BtnDialPad0.Name = "BtnDialPad0"
        Me.BtnDialPad0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDialPad0.Size = New System.Drawing.Size(54, 30)
        Me.BtnDialPad0.TabIndex = 13
        Me.BtnDialPad0.Text = "   "
        Me.BtnDialPad0.UseVisualStyleBackColor = False
        '
        'BtnDialPadStar
        '
        Me.BtnDialPadStar.BackColor = System.Drawing.Color.Transparent
        Me.BtnDialPadStar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDialPadStar.FlatAppearance.BorderSize = 0
        Me.BtnDialPadStar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPadStar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPadStar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDialPadStar.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDialPadStar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnDialPadStar.Location = New System.Drawing.Point(12, 271)
        Me.BtnDialPadStar.Name = "BtnDialPadStar"
        Me.BtnDialPadStar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDialPadStar.Size = New System.Drawing.Size(26, 30)
        Me.BtnDialPadStar.TabIndex = 12
        Me.BtnDialPadStar.Text = "   "
        Me.BtnDialPadStar.UseVisualStyleBackColor = False
        '
        'BtnDialPad9
        '
        Me.BtnDialPad9.BackColor = System.Drawing.Color.Transparent
        Me.BtnDialPad9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDialPad9.FlatAppearance.BorderSize = 0
        Me.BtnDialPad9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPad9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnDialPad9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDialPad9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDialPad9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnDialPad9.Location = New System.Drawing.Point(175, 234)
        Me.BtnDialPad9.Name = "BtnDialPad9"
        Me.BtnDialPad9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnDialPad9.Size = New System.Drawing.Size(54, 30)
        Me.BtnDialPad9.TabIndex = 11
        Me.BtnDialPad9.Text = "   "
        Me.BtnDialPad9.UseVisualStyleBackColor = False
        '
        'BtnReject
        '
        Me.BtnReject.BackColor = System.Drawing.SystemColors.Control
        Me.BtnReject.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnReject.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnReject.Location = New System.Drawing.Point(998, 427)
        Me.BtnReject.Name = "BtnReject"
        Me.BtnReject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnReject.Size = New System.Drawing.Size(59, 32)
        Me.BtnReject.TabIndex = 3
        Me.BtnReject.Text = "Reject"
        Me.BtnReject.UseVisualStyleBackColor = False
        '
        'BtnAccept
        '
        Me.BtnAccept.BackColor = System.Drawing.SystemColors.Control
        Me.BtnAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnAccept.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnAccept.Location = New System.Drawing.Point(998, 392)
        Me.BtnAccept.Name = "BtnAccept"
        Me.BtnAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnAccept.Size = New System.Drawing.Size(58, 32)
        Me.BtnAccept.TabIndex = 2
        Me.BtnAccept.Text = "Accept"
        Me.BtnAccept.UseVisualStyleBackColor = False
        '
        'CheckSpkMute
        '
        Me.CheckSpkMute.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSpkMute.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSpkMute.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSpkMute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSpkMute.Location = New System.Drawing.Point(152, 165)
        Me.CheckSpkMute.Name = "CheckSpkMute"
        Me.CheckSpkMute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSpkMute.Size = New System.Drawing.Size(92, 19)
        Me.CheckSpkMute.TabIndex = 0
        Me.CheckSpkMute.Text = "Mute Speaker"
        Me.CheckSpkMute.UseVisualStyleBackColor = False
        '
        'BtnClearLog
        '
        Me.BtnClearLog.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClearLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnClearLog.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClearLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnClearLog.Location = New System.Drawing.Point(67, 109)
        Me.BtnClearLog.Name = "BtnClearLog"
        Me.BtnClearLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnClearLog.Size = New System.Drawing.Size(114, 22)
        Me.BtnClearLog.TabIndex = 1
        Me.BtnClearLog.Text = "Clear Status Log"
        Me.BtnClearLog.UseVisualStyleBackColor = False
        '
        'ListStatusLog
        '
        Me.ListStatusLog.BackColor = System.Drawing.SystemColors.Window
        Me.ListStatusLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListStatusLog.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListStatusLog.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListStatusLog.ItemHeight = 14
        Me.ListStatusLog.Location = New System.Drawing.Point(10, 15)
        Me.ListStatusLog.Name = "ListStatusLog"
        Me.ListStatusLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListStatusLog.Size = New System.Drawing.Size(234, 88)
        Me.ListStatusLog.TabIndex = 0
        '
        'CheckMuteMic
        '
        Me.CheckMuteMic.BackColor = System.Drawing.SystemColors.Control
        Me.CheckMuteMic.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMuteMic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMuteMic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMuteMic.Location = New System.Drawing.Point(152, 214)
        Me.CheckMuteMic.Name = "CheckMuteMic"
        Me.CheckMuteMic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckMuteMic.Size = New System.Drawing.Size(75, 21)
        Me.CheckMuteMic.TabIndex = 3
        Me.CheckMuteMic.Text = "Mute Mic"
        Me.CheckMuteMic.UseVisualStyleBackColor = False
        '
        'BtnSaveToWaveFile
        '
        Me.BtnSaveToWaveFile.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSaveToWaveFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.BtnSaveToWaveFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSaveToWaveFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BtnSaveToWaveFile.Location = New System.Drawing.Point(771, 559)
        Me.BtnSaveToWaveFile.Name = "BtnSaveToWaveFile"
        Me.BtnSaveToWaveFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BtnSaveToWaveFile.Size = New System.Drawing.Size(49, 26)
        Me.BtnSaveToWaveFile.TabIndex = 3
        Me.BtnSaveToWaveFile.Text = "Save"
        Me.BtnSaveToWaveFile.UseVisualStyleBackColor = False
        '
        'MoreSettings
        '
        Me.MoreSettings.BackColor = System.Drawing.SystemColors.Control
        Me.MoreSettings.Controls.Add(Me.Ring2CheckBox)
        Me.MoreSettings.Controls.Add(Me.soundCard)
        Me.MoreSettings.Controls.Add(Me.HyperCmd)
        Me.MoreSettings.Controls.Add(Me.BtnClearLog)
        Me.MoreSettings.Controls.Add(Me.RecordAllCalls)
        Me.MoreSettings.Controls.Add(Me.ListStatusLog)
        Me.MoreSettings.Controls.Add(Me.Label17)
        Me.MoreSettings.Controls.Add(Me.SaveSettings2)
        Me.MoreSettings.Controls.Add(Me.loadFolder)
        Me.MoreSettings.Controls.Add(Me.filePathTxt)
        Me.MoreSettings.Controls.Add(Me.SliderMicVol)
        Me.MoreSettings.Controls.Add(Me.CheckStartRecording)
        Me.MoreSettings.Controls.Add(Me.MicProgBar)
        Me.MoreSettings.Controls.Add(Me.SpkProgBar)
        Me.MoreSettings.Controls.Add(Me.SliderSpkVol)
        Me.MoreSettings.Controls.Add(Me.CheckSpkMute)
        Me.MoreSettings.Controls.Add(Me.CheckMuteMic)
        Me.MoreSettings.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MoreSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MoreSettings.Location = New System.Drawing.Point(528, 1)
        Me.MoreSettings.Name = "MoreSettings"
        Me.MoreSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MoreSettings.Size = New System.Drawing.Size(251, 381)
        Me.MoreSettings.TabIndex = 26
        Me.MoreSettings.TabStop = False
        Me.MoreSettings.Text = "More:"
        '
        'Ring2CheckBox
        '
        Me.Ring2CheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.Ring2CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ring2CheckBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ring2CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ring2CheckBox.Location = New System.Drawing.Point(11, 261)
        Me.Ring2CheckBox.Name = "Ring2CheckBox"
        Me.Ring2CheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ring2CheckBox.Size = New System.Drawing.Size(169, 23)
        Me.Ring2CheckBox.TabIndex = 187
        Me.Ring2CheckBox.Text = "Use Ring2 for incoming calls."
        Me.Ring2CheckBox.UseVisualStyleBackColor = False
        '
        'soundCard
        '
        Me.soundCard.BackColor = System.Drawing.Color.Transparent
        Me.soundCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.soundCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.soundCard.FlatAppearance.BorderSize = 0
        Me.soundCard.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.soundCard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.soundCard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.soundCard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.soundCard.ForeColor = System.Drawing.Color.White
        Me.soundCard.Location = New System.Drawing.Point(67, 137)
        Me.soundCard.Name = "soundCard"
        Me.soundCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.soundCard.Size = New System.Drawing.Size(114, 22)
        Me.soundCard.TabIndex = 186
        Me.soundCard.Text = "Audio Devices"
        Me.soundCard.UseVisualStyleBackColor = False
        '
        'HyperCmd
        '
        Me.HyperCmd.BackColor = System.Drawing.Color.RoyalBlue
        Me.HyperCmd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.HyperCmd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HyperCmd.FlatAppearance.BorderSize = 0
        Me.HyperCmd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.HyperCmd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.HyperCmd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HyperCmd.ForeColor = System.Drawing.Color.White
        Me.HyperCmd.Location = New System.Drawing.Point(215, 109)
        Me.HyperCmd.Name = "HyperCmd"
        Me.HyperCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HyperCmd.Size = New System.Drawing.Size(29, 22)
        Me.HyperCmd.TabIndex = 185
        Me.HyperCmd.Text = "H"
        Me.HyperCmd.UseVisualStyleBackColor = False
        '
        'RecordAllCalls
        '
        Me.RecordAllCalls.BackColor = System.Drawing.SystemColors.Control
        Me.RecordAllCalls.Cursor = System.Windows.Forms.Cursors.Default
        Me.RecordAllCalls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordAllCalls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RecordAllCalls.Location = New System.Drawing.Point(141, 282)
        Me.RecordAllCalls.Name = "RecordAllCalls"
        Me.RecordAllCalls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RecordAllCalls.Size = New System.Drawing.Size(102, 23)
        Me.RecordAllCalls.TabIndex = 169
        Me.RecordAllCalls.Text = "Record All Calls"
        Me.RecordAllCalls.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 304)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(141, 15)
        Me.Label17.TabIndex = 168
        Me.Label17.Text = "Recording File Path:"
        '
        'SaveSettings2
        '
        Me.SaveSettings2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SaveSettings2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveSettings2.Location = New System.Drawing.Point(186, 346)
        Me.SaveSettings2.Name = "SaveSettings2"
        Me.SaveSettings2.Size = New System.Drawing.Size(57, 25)
        Me.SaveSettings2.TabIndex = 162
        Me.SaveSettings2.Text = "Save "
        Me.SaveSettings2.UseVisualStyleBackColor = True
        '
        'loadFolder
        '
        Me.loadFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.loadFolder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadFolder.Location = New System.Drawing.Point(10, 347)
        Me.loadFolder.Name = "loadFolder"
        Me.loadFolder.Size = New System.Drawing.Size(170, 26)
        Me.loadFolder.TabIndex = 160
        Me.loadFolder.Text = "Select Path To Save Recordings"
        Me.loadFolder.UseVisualStyleBackColor = True
        '
        'filePathTxt
        '
        Me.filePathTxt.AcceptsReturn = True
        Me.filePathTxt.BackColor = System.Drawing.SystemColors.Window
        Me.filePathTxt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.filePathTxt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.filePathTxt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.filePathTxt.Location = New System.Drawing.Point(11, 322)
        Me.filePathTxt.MaxLength = 0
        Me.filePathTxt.Name = "filePathTxt"
        Me.filePathTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.filePathTxt.Size = New System.Drawing.Size(234, 21)
        Me.filePathTxt.TabIndex = 161
        '
        'SliderMicVol
        '
        Me.SliderMicVol.AutoSize = False
        Me.SliderMicVol.Location = New System.Drawing.Point(10, 214)
        Me.SliderMicVol.Name = "SliderMicVol"
        Me.SliderMicVol.Size = New System.Drawing.Size(141, 21)
        Me.SliderMicVol.TabIndex = 4
        Me.SliderMicVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'CheckStartRecording
        '
        Me.CheckStartRecording.BackColor = System.Drawing.SystemColors.Control
        Me.CheckStartRecording.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckStartRecording.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckStartRecording.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckStartRecording.Location = New System.Drawing.Point(11, 282)
        Me.CheckStartRecording.Name = "CheckStartRecording"
        Me.CheckStartRecording.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckStartRecording.Size = New System.Drawing.Size(101, 23)
        Me.CheckStartRecording.TabIndex = 0
        Me.CheckStartRecording.Text = "Start Recording"
        Me.CheckStartRecording.UseVisualStyleBackColor = False
        '
        'MicProgBar
        '
        Me.MicProgBar.Location = New System.Drawing.Point(32, 237)
        Me.MicProgBar.Name = "MicProgBar"
        Me.MicProgBar.Size = New System.Drawing.Size(190, 19)
        Me.MicProgBar.TabIndex = 5
        '
        'SpkProgBar
        '
        Me.SpkProgBar.Location = New System.Drawing.Point(32, 185)
        Me.SpkProgBar.Name = "SpkProgBar"
        Me.SpkProgBar.Size = New System.Drawing.Size(190, 19)
        Me.SpkProgBar.TabIndex = 2
        '
        'SliderSpkVol
        '
        Me.SliderSpkVol.AutoSize = False
        Me.SliderSpkVol.Location = New System.Drawing.Point(10, 168)
        Me.SliderSpkVol.Name = "SliderSpkVol"
        Me.SliderSpkVol.Size = New System.Drawing.Size(141, 21)
        Me.SliderSpkVol.TabIndex = 1
        Me.SliderSpkVol.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'CheckForceInbandDTMF
        '
        Me.CheckForceInbandDTMF.BackColor = System.Drawing.SystemColors.Control
        Me.CheckForceInbandDTMF.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckForceInbandDTMF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckForceInbandDTMF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckForceInbandDTMF.Location = New System.Drawing.Point(14, 150)
        Me.CheckForceInbandDTMF.Name = "CheckForceInbandDTMF"
        Me.CheckForceInbandDTMF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckForceInbandDTMF.Size = New System.Drawing.Size(151, 17)
        Me.CheckForceInbandDTMF.TabIndex = 4
        Me.CheckForceInbandDTMF.Text = "Force Inband DTMF."
        Me.CheckForceInbandDTMF.UseVisualStyleBackColor = False
        '
        'CheckDisturb
        '
        Me.CheckDisturb.BackColor = System.Drawing.SystemColors.Control
        Me.CheckDisturb.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckDisturb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckDisturb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckDisturb.Location = New System.Drawing.Point(605, 490)
        Me.CheckDisturb.Name = "CheckDisturb"
        Me.CheckDisturb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckDisturb.Size = New System.Drawing.Size(115, 17)
        Me.CheckDisturb.TabIndex = 3
        Me.CheckDisturb.Text = "Do not disturb."
        Me.CheckDisturb.UseVisualStyleBackColor = False
        '
        'PanelDB
        '
        Me.PanelDB.Controls.Add(Me.homecallCmd)
        Me.PanelDB.Controls.Add(Me.mobileCallCmd)
        Me.PanelDB.Controls.Add(Me.workCallCmd)
        Me.PanelDB.Controls.Add(Me.editBookCmd)
        Me.PanelDB.Controls.Add(Me.EmailL)
        Me.PanelDB.Controls.Add(Me.otherL)
        Me.PanelDB.Controls.Add(Me.HomeL)
        Me.PanelDB.Controls.Add(Me.mobileL)
        Me.PanelDB.Controls.Add(Me.workPhoneL)
        Me.PanelDB.Controls.Add(Me.LNameL)
        Me.PanelDB.Controls.Add(Me.FnameL)
        Me.PanelDB.Controls.Add(Me.TextBox1)
        Me.PanelDB.Controls.Add(Me.TextBox5)
        Me.PanelDB.Controls.Add(Me.TextBox2)
        Me.PanelDB.Controls.Add(Me.TextBox7)
        Me.PanelDB.Controls.Add(Me.TextBox3)
        Me.PanelDB.Controls.Add(Me.TextBox6)
        Me.PanelDB.Controls.Add(Me.TextBox4)
        Me.PanelDB.Controls.Add(Me.lsv)
        Me.PanelDB.Location = New System.Drawing.Point(269, 3)
        Me.PanelDB.Name = "PanelDB"
        Me.PanelDB.Size = New System.Drawing.Size(255, 376)
        Me.PanelDB.TabIndex = 169
        '
        'homecallCmd
        '
        Me.homecallCmd.BackColor = System.Drawing.Color.Transparent
        Me.homecallCmd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.homecallCmd.FlatAppearance.BorderSize = 0
        Me.homecallCmd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.homecallCmd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.homecallCmd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.homecallCmd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.homecallCmd.ForeColor = System.Drawing.Color.Transparent
        Me.homecallCmd.Image = CType(resources.GetObject("homecallCmd.Image"), System.Drawing.Image)
        Me.homecallCmd.Location = New System.Drawing.Point(205, 264)
        Me.homecallCmd.Name = "homecallCmd"
        Me.homecallCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.homecallCmd.Size = New System.Drawing.Size(41, 24)
        Me.homecallCmd.TabIndex = 164
        Me.homecallCmd.Text = "   "
        Me.homecallCmd.UseVisualStyleBackColor = False
        '
        'mobileCallCmd
        '
        Me.mobileCallCmd.BackColor = System.Drawing.Color.Transparent
        Me.mobileCallCmd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.mobileCallCmd.FlatAppearance.BorderSize = 0
        Me.mobileCallCmd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.mobileCallCmd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.mobileCallCmd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mobileCallCmd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mobileCallCmd.ForeColor = System.Drawing.Color.Transparent
        Me.mobileCallCmd.Image = CType(resources.GetObject("mobileCallCmd.Image"), System.Drawing.Image)
        Me.mobileCallCmd.Location = New System.Drawing.Point(205, 239)
        Me.mobileCallCmd.Name = "mobileCallCmd"
        Me.mobileCallCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mobileCallCmd.Size = New System.Drawing.Size(41, 24)
        Me.mobileCallCmd.TabIndex = 163
        Me.mobileCallCmd.Text = "   "
        Me.mobileCallCmd.UseVisualStyleBackColor = False
        '
        'workCallCmd
        '
        Me.workCallCmd.BackColor = System.Drawing.Color.Transparent
        Me.workCallCmd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.workCallCmd.FlatAppearance.BorderSize = 0
        Me.workCallCmd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.workCallCmd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.workCallCmd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.workCallCmd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.workCallCmd.ForeColor = System.Drawing.Color.Transparent
        Me.workCallCmd.Image = CType(resources.GetObject("workCallCmd.Image"), System.Drawing.Image)
        Me.workCallCmd.Location = New System.Drawing.Point(205, 213)
        Me.workCallCmd.Name = "workCallCmd"
        Me.workCallCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.workCallCmd.Size = New System.Drawing.Size(41, 24)
        Me.workCallCmd.TabIndex = 162
        Me.workCallCmd.Text = "   "
        Me.workCallCmd.UseVisualStyleBackColor = False
        '
        'editBookCmd
        '
        Me.editBookCmd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.editBookCmd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editBookCmd.Location = New System.Drawing.Point(105, 348)
        Me.editBookCmd.Name = "editBookCmd"
        Me.editBookCmd.Size = New System.Drawing.Size(141, 25)
        Me.editBookCmd.TabIndex = 87
        Me.editBookCmd.Text = "Add New or Edit"
        Me.editBookCmd.UseVisualStyleBackColor = True
        '
        'EmailL
        '
        Me.EmailL.AutoSize = True
        Me.EmailL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailL.Location = New System.Drawing.Point(66, 320)
        Me.EmailL.Name = "EmailL"
        Me.EmailL.Size = New System.Drawing.Size(34, 14)
        Me.EmailL.TabIndex = 86
        Me.EmailL.Text = "Email:"
        '
        'otherL
        '
        Me.otherL.AutoSize = True
        Me.otherL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.otherL.Location = New System.Drawing.Point(64, 292)
        Me.otherL.Name = "otherL"
        Me.otherL.Size = New System.Drawing.Size(37, 14)
        Me.otherL.TabIndex = 85
        Me.otherL.Text = "Other:"
        '
        'HomeL
        '
        Me.HomeL.AutoSize = True
        Me.HomeL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HomeL.Location = New System.Drawing.Point(30, 268)
        Me.HomeL.Name = "HomeL"
        Me.HomeL.Size = New System.Drawing.Size(70, 14)
        Me.HomeL.TabIndex = 84
        Me.HomeL.Text = "Home Phone:"
        '
        'mobileL
        '
        Me.mobileL.AutoSize = True
        Me.mobileL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mobileL.Location = New System.Drawing.Point(27, 241)
        Me.mobileL.Name = "mobileL"
        Me.mobileL.Size = New System.Drawing.Size(73, 14)
        Me.mobileL.TabIndex = 83
        Me.mobileL.Text = "Mobile Phone:"
        '
        'workPhoneL
        '
        Me.workPhoneL.AutoSize = True
        Me.workPhoneL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.workPhoneL.Location = New System.Drawing.Point(32, 218)
        Me.workPhoneL.Name = "workPhoneL"
        Me.workPhoneL.Size = New System.Drawing.Size(68, 14)
        Me.workPhoneL.TabIndex = 82
        Me.workPhoneL.Text = "Work Phone:"
        '
        'LNameL
        '
        Me.LNameL.AutoSize = True
        Me.LNameL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNameL.Location = New System.Drawing.Point(38, 170)
        Me.LNameL.Name = "LNameL"
        Me.LNameL.Size = New System.Drawing.Size(61, 14)
        Me.LNameL.TabIndex = 81
        Me.LNameL.Text = "Last Name:"
        '
        'FnameL
        '
        Me.FnameL.AutoSize = True
        Me.FnameL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FnameL.Location = New System.Drawing.Point(38, 194)
        Me.FnameL.Name = "FnameL"
        Me.FnameL.Size = New System.Drawing.Size(61, 14)
        Me.FnameL.TabIndex = 80
        Me.FnameL.Text = "First Name:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(105, 167)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(141, 20)
        Me.TextBox1.TabIndex = 73
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Enabled = False
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(105, 266)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(87, 20)
        Me.TextBox5.TabIndex = 77
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(105, 191)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(141, 20)
        Me.TextBox2.TabIndex = 74
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Enabled = False
        Me.TextBox7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(105, 318)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(141, 20)
        Me.TextBox7.TabIndex = 79
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(105, 217)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(87, 20)
        Me.TextBox3.TabIndex = 75
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox6.Enabled = False
        Me.TextBox6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(105, 292)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(141, 20)
        Me.TextBox6.TabIndex = 78
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(105, 242)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(87, 20)
        Me.TextBox4.TabIndex = 76
        '
        'Rest of the Design
        '
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
