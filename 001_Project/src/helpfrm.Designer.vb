<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class helpfrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(helpfrm))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TutorialsCmd = New System.Windows.Forms.Button()
        Me.soundCard = New System.Windows.Forms.Button()
        Me.controlCmd = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(15, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(326, 89)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(105, 177)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Get your IP Address"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TutorialsCmd
        '
        Me.TutorialsCmd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TutorialsCmd.Location = New System.Drawing.Point(105, 215)
        Me.TutorialsCmd.Name = "TutorialsCmd"
        Me.TutorialsCmd.Size = New System.Drawing.Size(146, 23)
        Me.TutorialsCmd.TabIndex = 5
        Me.TutorialsCmd.Text = "Video Tutorials"
        Me.TutorialsCmd.UseVisualStyleBackColor = True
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
        Me.soundCard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.soundCard.ForeColor = System.Drawing.Color.White
        Me.soundCard.Location = New System.Drawing.Point(105, 101)
        Me.soundCard.Name = "soundCard"
        Me.soundCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.soundCard.Size = New System.Drawing.Size(146, 22)
        Me.soundCard.TabIndex = 2
        Me.soundCard.Text = "Audio Devices"
        Me.soundCard.UseVisualStyleBackColor = False
        '
        'controlCmd
        '
        Me.controlCmd.BackColor = System.Drawing.Color.Transparent
        Me.controlCmd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.controlCmd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.controlCmd.FlatAppearance.BorderSize = 0
        Me.controlCmd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.controlCmd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.controlCmd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.controlCmd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.controlCmd.ForeColor = System.Drawing.Color.White
        Me.controlCmd.Location = New System.Drawing.Point(105, 140)
        Me.controlCmd.Name = "controlCmd"
        Me.controlCmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.controlCmd.Size = New System.Drawing.Size(146, 22)
        Me.controlCmd.TabIndex = 3
        Me.controlCmd.Text = "Control Panel"
        Me.controlCmd.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(105, 331)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(146, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Buyer/User Agreement"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(105, 253)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(146, 23)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Chrome Click to Call"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Blue
        Me.Button4.Location = New System.Drawing.Point(105, 291)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(146, 23)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Firefox Click to Call"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'helpfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 376)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.controlCmd)
        Me.Controls.Add(Me.soundCard)
        Me.Controls.Add(Me.TutorialsCmd)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "helpfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TutorialsCmd As System.Windows.Forms.Button
    Public WithEvents soundCard As System.Windows.Forms.Button
    Public WithEvents controlCmd As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
