Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
	
	#Region " Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
		'
		'recordNameTxT
		'
		Me.recordNameTxT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.recordNameTxT.ForeColor = System.Drawing.SystemColors.WindowText
		Me.recordNameTxT.Location = New System.Drawing.Point(7, 513)
		Me.recordNameTxT.MaxLength = 0
		Me.recordNameTxT.Name = "recordNameTxT"
		Me.recordNameTxT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.recordNameTxT.Size = New System.Drawing.Size(181, 21)
		Me.recordNameTxT.TabIndex = 196
		'
		'EditSaveFileName1
		'
		Me.EditSaveFileName1.AcceptsReturn = True
		Me.EditSaveFileName1.BackColor = System.Drawing.SystemColors.Window
		Me.EditSaveFileName1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EditSaveFileName1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EditSaveFileName1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EditSaveFileName1.Location = New System.Drawing.Point(7, 559)
		Me.EditSaveFileName1.MaxLength = 0
		Me.EditSaveFileName1.Name = "EditSaveFileName1"
		Me.EditSaveFileName1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EditSaveFileName1.Size = New System.Drawing.Size(181, 21)
		Me.EditSaveFileName1.TabIndex = 197
		'
		'wavTimer
		'
		Me.wavTimer.Interval = 500
		'
		'LMtimer
		'
		Me.LMtimer.Interval = 1000
		'
		'progCheck
		'
		Me.progCheck.AutoSize = True
		Me.progCheck.BackColor = System.Drawing.Color.Transparent
		Me.progCheck.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.progCheck.ForeColor = System.Drawing.Color.Gray
		Me.progCheck.Location = New System.Drawing.Point(91, 135)
		Me.progCheck.Name = "progCheck"
		Me.progCheck.Size = New System.Drawing.Size(82, 17)
		Me.progCheck.TabIndex = 198
		Me.progCheck.Text = "Progressive"
		Me.progCheck.UseVisualStyleBackColor = False
		Me.progCheck.Visible = False
		'
		'whitehangup
		'
		Me.whitehangup.BackColor = System.Drawing.SystemColors.Control
		Me.whitehangup.Cursor = System.Windows.Forms.Cursors.Default
		Me.whitehangup.FlatAppearance.BorderSize = 0
		Me.whitehangup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.whitehangup.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.whitehangup.ForeColor = System.Drawing.Color.Transparent
		Me.whitehangup.Image = CType(resources.GetObject("whitehangup.Image"), System.Drawing.Image)
		Me.whitehangup.Location = New System.Drawing.Point(77, 70)
		Me.whitehangup.Name = "whitehangup"
		Me.whitehangup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.whitehangup.Size = New System.Drawing.Size(101, 49)
		Me.whitehangup.TabIndex = 199
		Me.whitehangup.UseVisualStyleBackColor = False
		Me.whitehangup.Visible = False
		'
		'VaxSIPUserAgentOCX
		'
		Me.VaxSIPUserAgentOCX.Enabled = True
		Me.VaxSIPUserAgentOCX.Location = New System.Drawing.Point(1185, 444)
		Me.VaxSIPUserAgentOCX.Name = "VaxSIPUserAgentOCX"
		Me.VaxSIPUserAgentOCX.OcxState = CType(resources.GetObject("VaxSIPUserAgentOCX.OcxState"), System.Windows.Forms.AxHost.State)
		Me.VaxSIPUserAgentOCX.Size = New System.Drawing.Size(64, 15)
		Me.VaxSIPUserAgentOCX.TabIndex = 121
		Me.VaxSIPUserAgentOCX.Visible = False
		'
		'MainForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(266, 436)
		Me.Controls.Add(Me.whitehangup)
		Me.Controls.Add(Me.progCheck)
		Me.Controls.Add(Me.BtnPlayForward)
		Me.Controls.Add(Me.BtnPlayRewind)
		Me.Controls.Add(Me.EditSaveFileName1)
		Me.Controls.Add(Me.recordNameTxT)
		Me.Controls.Add(Me.CheckDisturb)
		Me.Controls.Add(Me.BtnPlayPause)
		Me.Controls.Add(Me.clearNumber1)
		Me.Controls.Add(Me.PanelDB)
		Me.Controls.Add(Me.clearNumber)
		Me.Controls.Add(Me.macAddressTxT)
		Me.Controls.Add(Me.CIDNameLab)
		Me.Controls.Add(Me.calllenLab1)
		Me.Controls.Add(Me.callt1)
		Me.Controls.Add(Me.cidLogNum2)
		Me.Controls.Add(Me.cidLogNum1)
		Me.Controls.Add(Me.cidLine1)
		Me.Controls.Add(Me.CallStateTxT)
		Me.Controls.Add(Me.SettingsPanel)
		Me.Controls.Add(Me.cidLine2)
		Me.Controls.Add(Me.ListIncomingCall)
		Me.Controls.Add(Me.lisCallTxT)
		Me.Controls.Add(Me.missedCallLabel)
		Me.Controls.Add(Me.TransferPanel)
		Me.Controls.Add(Me.BadRegLabel)
		Me.Controls.Add(Me.LisPanel)
		Me.Controls.Add(Me.PopUrlClick)
		Me.Controls.Add(Me.Pam5Click)
		Me.Controls.Add(Me.Pam4Click)
		Me.Controls.Add(Me.Pam3Click)
		Me.Controls.Add(Me.Pam2Click)
		Me.Controls.Add(Me.loadTodayLog)
		Me.Controls.Add(Me.loadLogsCmd)
		Me.Controls.Add(Me.ReportPanel)
		Me.Controls.Add(Me.log2txt)
		Me.Controls.Add(Me.recordClick)
		Me.Controls.Add(Me.log1txt)
		Me.Controls.Add(Me.callt)
		Me.Controls.Add(Me.milTxT)
		Me.Controls.Add(Me.dayTxT)
		Me.Controls.Add(Me.dateTxT)
		Me.Controls.Add(Me.messagePush)
		Me.Controls.Add(Me.ListIncomingCallIds)
		Me.Controls.Add(Me.LogPanel)
		Me.Controls.Add(Me.CheckPlayDialTone)
		Me.Controls.Add(Me.BtnAccept)
		Me.Controls.Add(Me.BtnReject)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.CheckPlayRingTone)
		Me.Controls.Add(Me.ComboConsultLineB)
		Me.Controls.Add(Me.CIDPhone)
		Me.Controls.Add(Me.ComboConsultLineA)
		Me.Controls.Add(Me.loadBook)
		Me.Controls.Add(Me.phoneListShow)
		Me.Controls.Add(Me.ComboAudioOut)
		Me.Controls.Add(Me.ComboAudioIn)
		Me.Controls.Add(Me.showLis)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.BtnResetRecordingBuffer)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.BtnSaveToWaveFile)
		Me.Controls.Add(Me.EditAccountSIPProxy)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Pam1Click)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.EditSaveFileName)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.PamRecStart)
		Me.Controls.Add(Me.EditAccountUserName)
		Me.Controls.Add(Me.Answer2)
		Me.Controls.Add(Me.EditAccountDomain)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.PhoneNumTxT)
		Me.Controls.Add(Me.EditAccountAuthLogin)
		Me.Controls.Add(Me.RejectClick)
		Me.Controls.Add(Me.Button5)
		Me.Controls.Add(Me.MorePanel)
		Me.Controls.Add(Me.calllenLab)
		Me.Controls.Add(Me.dateLab)
		Me.Controls.Add(Me.RedialClick)
		Me.Controls.Add(Me.GetVoiceMail)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.CheckCaptureSoundDevice)
		Me.Controls.Add(Me.CheckRegisterToProxy)
		Me.Controls.Add(Me.Statustxt)
		Me.Controls.Add(Me.EditTotalLine)
		Me.Controls.Add(Me.ClickCheck)
		Me.Controls.Add(Me.TransferPush)
		Me.Controls.Add(Me.SettingsClick)
		Me.Controls.Add(Me.Frame15)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Frame16)
		Me.Controls.Add(Me.Button6)
		Me.Controls.Add(Me.BtnHold)
		Me.Controls.Add(Me.BtnUnHold)
		Me.Controls.Add(Me.btnClear)
		Me.Controls.Add(Me.btnRead)
		Me.Controls.Add(Me.btnCopy)
		Me.Controls.Add(Me.Frame14)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.VaxSIPUserAgentOCX)
		Me.Controls.Add(Me.BtnHangUp)
		Me.Controls.Add(Me.BtnDial)
		Me.Controls.Add(Me.BtnDialPadNo)
		Me.Controls.Add(Me.BtnDialPad0)
		Me.Controls.Add(Me.BtnDialPadStar)
		Me.Controls.Add(Me.BtnDialPad9)
		Me.Controls.Add(Me.MoreSettings)
		Me.Controls.Add(Me.BtnDialPad8)
		Me.Controls.Add(Me.BtnDialPad7)
		Me.Controls.Add(Me.BtnDialPad6)
		Me.Controls.Add(Me.BtnDialPad5)
		Me.Controls.Add(Me.BtnDialPad4)
		Me.Controls.Add(Me.BtnDialPad3)
		Me.Controls.Add(Me.BtnDialPad2)
		Me.Controls.Add(Me.BtnDialPad1)
		Me.Controls.Add(Me.EditPhoneNo)
		Me.Controls.Add(Me.Frame9)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame6)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.HelpButton = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "MainForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Softphone   Ver.5.0.4"
		Me.MoreSettings.ResumeLayout(False)
		Me.MoreSettings.PerformLayout()
		CType(Me.SliderMicVol, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SliderSpkVol, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelDB.ResumeLayout(False)
		Me.PanelDB.PerformLayout()
		Me.LMPanel.ResumeLayout(False)
		Me.LMPanel.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame6.ResumeLayout(False)
		Me.Frame15.ResumeLayout(False)
		Me.Frame15.PerformLayout()
		Me.Frame14.ResumeLayout(False)
		Me.Frame14.PerformLayout()
		Me.Frame16.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.MorePanel.ResumeLayout(False)
		Me.TransferPanel.ResumeLayout(False)
		Me.TransferPanel.PerformLayout()
		Me.LogPanel.ResumeLayout(False)
		Me.ReportPanel.ResumeLayout(False)
		Me.ReportPanel.PerformLayout()
		Me.LisPanel.ResumeLayout(False)
		Me.SettingsPanel.ResumeLayout(False)
		Me.SettingsPanel.PerformLayout()
		CType(Me.VaxSIPUserAgentOCX, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	#End Region
	
End Class
