<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.status = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.acc = New System.Windows.Forms.TextBox()
        Me.com = New System.Windows.Forms.TextBox()
        Me.fn = New System.Windows.Forms.TextBox()
        Me.ln = New System.Windows.Forms.TextBox()
        Me.con = New System.Windows.Forms.TextBox()
        Me.ad1 = New System.Windows.Forms.TextBox()
        Me.city = New System.Windows.Forms.TextBox()
        Me.st = New System.Windows.Forms.TextBox()
        Me.zip = New System.Windows.Forms.TextBox()
        Me.last = New System.Windows.Forms.TextBox()
        Me.p1 = New System.Windows.Forms.TextBox()
        Me.p2 = New System.Windows.Forms.TextBox()
        Me.p3 = New System.Windows.Forms.TextBox()
        Me.web = New System.Windows.Forms.TextBox()
        Me.fax = New System.Windows.Forms.TextBox()
        Me.email = New System.Windows.Forms.TextBox()
        Me.title = New System.Windows.Forms.TextBox()
        Me.agent = New System.Windows.Forms.TextBox()
        Me.u1 = New System.Windows.Forms.TextBox()
        Me.u2 = New System.Windows.Forms.TextBox()
        Me.u3 = New System.Windows.Forms.TextBox()
        Me.u4 = New System.Windows.Forms.TextBox()
        Me.u5 = New System.Windows.Forms.TextBox()
        Me.u6 = New System.Windows.Forms.TextBox()
        Me.u7 = New System.Windows.Forms.TextBox()
        Me.u8 = New System.Windows.Forms.TextBox()
        Me.u9 = New System.Windows.Forms.TextBox()
        Me.u10 = New System.Windows.Forms.TextBox()
        Me.note = New System.Windows.Forms.TextBox()
        Me.l1 = New System.Windows.Forms.TextBox()
        Me.l2 = New System.Windows.Forms.TextBox()
        Me.l3 = New System.Windows.Forms.TextBox()
        Me.l4 = New System.Windows.Forms.TextBox()
        Me.l5 = New System.Windows.Forms.TextBox()
        Me.l6 = New System.Windows.Forms.TextBox()
        Me.l7 = New System.Windows.Forms.TextBox()
        Me.l8 = New System.Windows.Forms.TextBox()
        Me.l9 = New System.Windows.Forms.TextBox()
        Me.l10 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(8, 11)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(392, 298)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(8, 499)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(397, 20)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(195, 472)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(205, 21)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Save Settings"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(277, 387)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(123, 21)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Exit Program"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 315)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(392, 31)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Post Now"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 442)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "User Code:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 482)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "API Token:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(12, 459)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(75, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.TabStop = False
        '
        'status
        '
        Me.status.Location = New System.Drawing.Point(-1, 351)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(401, 36)
        Me.status.TabIndex = 1
        Me.status.Text = "Click Post Now to upload data."
        Me.status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 388)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 21)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Settings"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(137, 390)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(136, 18)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "Auto Close On Post."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'acc
        '
        Me.acc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.acc.Location = New System.Drawing.Point(460, 3)
        Me.acc.Name = "acc"
        Me.acc.Size = New System.Drawing.Size(181, 13)
        Me.acc.TabIndex = 10
        '
        'com
        '
        Me.com.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.com.Location = New System.Drawing.Point(460, 29)
        Me.com.Name = "com"
        Me.com.Size = New System.Drawing.Size(181, 13)
        Me.com.TabIndex = 11
        '
        'fn
        '
        Me.fn.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fn.Location = New System.Drawing.Point(460, 55)
        Me.fn.Name = "fn"
        Me.fn.Size = New System.Drawing.Size(181, 13)
        Me.fn.TabIndex = 12
        '
        'ln
        '
        Me.ln.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ln.Location = New System.Drawing.Point(460, 81)
        Me.ln.Name = "ln"
        Me.ln.Size = New System.Drawing.Size(181, 13)
        Me.ln.TabIndex = 13
        '
        'con
        '
        Me.con.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.con.Location = New System.Drawing.Point(460, 107)
        Me.con.Name = "con"
        Me.con.Size = New System.Drawing.Size(181, 13)
        Me.con.TabIndex = 14
        '
        'ad1
        '
        Me.ad1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ad1.Location = New System.Drawing.Point(460, 133)
        Me.ad1.Name = "ad1"
        Me.ad1.Size = New System.Drawing.Size(181, 13)
        Me.ad1.TabIndex = 15
        '
        'city
        '
        Me.city.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.city.Location = New System.Drawing.Point(460, 159)
        Me.city.Name = "city"
        Me.city.Size = New System.Drawing.Size(181, 13)
        Me.city.TabIndex = 16
        '
        'st
        '
        Me.st.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.st.Location = New System.Drawing.Point(460, 185)
        Me.st.Name = "st"
        Me.st.Size = New System.Drawing.Size(181, 13)
        Me.st.TabIndex = 17
        '
        'zip
        '
        Me.zip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.zip.Location = New System.Drawing.Point(460, 211)
        Me.zip.Name = "zip"
        Me.zip.Size = New System.Drawing.Size(181, 13)
        Me.zip.TabIndex = 18
        '
        'last
        '
        Me.last.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.last.Location = New System.Drawing.Point(647, 3)
        Me.last.Name = "last"
        Me.last.Size = New System.Drawing.Size(181, 13)
        Me.last.TabIndex = 19
        '
        'p1
        '
        Me.p1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p1.Location = New System.Drawing.Point(647, 29)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(181, 13)
        Me.p1.TabIndex = 20
        '
        'p2
        '
        Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p2.Location = New System.Drawing.Point(647, 55)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(181, 13)
        Me.p2.TabIndex = 21
        '
        'p3
        '
        Me.p3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p3.Location = New System.Drawing.Point(647, 81)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(181, 13)
        Me.p3.TabIndex = 22
        '
        'web
        '
        Me.web.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.web.Location = New System.Drawing.Point(647, 133)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(181, 13)
        Me.web.TabIndex = 23
        '
        'fax
        '
        Me.fax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fax.Location = New System.Drawing.Point(647, 107)
        Me.fax.Name = "fax"
        Me.fax.Size = New System.Drawing.Size(181, 13)
        Me.fax.TabIndex = 24
        '
        'email
        '
        Me.email.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.email.Location = New System.Drawing.Point(647, 159)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(181, 13)
        Me.email.TabIndex = 25
        '
        'title
        '
        Me.title.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.title.Location = New System.Drawing.Point(647, 185)
        Me.title.Name = "title"
        Me.title.Size = New System.Drawing.Size(181, 13)
        Me.title.TabIndex = 26
        '
        'agent
        '
        Me.agent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.agent.Location = New System.Drawing.Point(647, 211)
        Me.agent.Name = "agent"
        Me.agent.Size = New System.Drawing.Size(181, 13)
        Me.agent.TabIndex = 27
        '
        'u1
        '
        Me.u1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u1.Location = New System.Drawing.Point(647, 237)
        Me.u1.Name = "u1"
        Me.u1.Size = New System.Drawing.Size(181, 13)
        Me.u1.TabIndex = 28
        '
        'u2
        '
        Me.u2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u2.Location = New System.Drawing.Point(647, 263)
        Me.u2.Name = "u2"
        Me.u2.Size = New System.Drawing.Size(181, 13)
        Me.u2.TabIndex = 29
        '
        'u3
        '
        Me.u3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u3.Location = New System.Drawing.Point(647, 289)
        Me.u3.Name = "u3"
        Me.u3.Size = New System.Drawing.Size(181, 13)
        Me.u3.TabIndex = 30
        '
        'u4
        '
        Me.u4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u4.Location = New System.Drawing.Point(647, 315)
        Me.u4.Name = "u4"
        Me.u4.Size = New System.Drawing.Size(181, 13)
        Me.u4.TabIndex = 31
        '
        'u5
        '
        Me.u5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u5.Location = New System.Drawing.Point(647, 341)
        Me.u5.Name = "u5"
        Me.u5.Size = New System.Drawing.Size(181, 13)
        Me.u5.TabIndex = 32
        '
        'u6
        '
        Me.u6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u6.Location = New System.Drawing.Point(647, 367)
        Me.u6.Name = "u6"
        Me.u6.Size = New System.Drawing.Size(181, 13)
        Me.u6.TabIndex = 33
        '
        'u7
        '
        Me.u7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u7.Location = New System.Drawing.Point(647, 393)
        Me.u7.Name = "u7"
        Me.u7.Size = New System.Drawing.Size(181, 13)
        Me.u7.TabIndex = 34
        '
        'u8
        '
        Me.u8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u8.Location = New System.Drawing.Point(647, 419)
        Me.u8.Name = "u8"
        Me.u8.Size = New System.Drawing.Size(181, 13)
        Me.u8.TabIndex = 35
        '
        'u9
        '
        Me.u9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u9.Location = New System.Drawing.Point(647, 445)
        Me.u9.Name = "u9"
        Me.u9.Size = New System.Drawing.Size(181, 13)
        Me.u9.TabIndex = 36
        '
        'u10
        '
        Me.u10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u10.Location = New System.Drawing.Point(647, 471)
        Me.u10.Name = "u10"
        Me.u10.Size = New System.Drawing.Size(181, 13)
        Me.u10.TabIndex = 37
        '
        'note
        '
        Me.note.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.note.Location = New System.Drawing.Point(564, 497)
        Me.note.Name = "note"
        Me.note.Size = New System.Drawing.Size(181, 13)
        Me.note.TabIndex = 38
        '
        'l1
        '
        Me.l1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l1.Location = New System.Drawing.Point(460, 237)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(181, 13)
        Me.l1.TabIndex = 39
        '
        'l2
        '
        Me.l2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l2.Location = New System.Drawing.Point(460, 263)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(181, 13)
        Me.l2.TabIndex = 40
        '
        'l3
        '
        Me.l3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l3.Location = New System.Drawing.Point(460, 289)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(181, 13)
        Me.l3.TabIndex = 41
        '
        'l4
        '
        Me.l4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l4.Location = New System.Drawing.Point(460, 315)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(181, 13)
        Me.l4.TabIndex = 42
        '
        'l5
        '
        Me.l5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l5.Location = New System.Drawing.Point(460, 341)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(181, 13)
        Me.l5.TabIndex = 43
        '
        'l6
        '
        Me.l6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l6.Location = New System.Drawing.Point(460, 367)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(181, 13)
        Me.l6.TabIndex = 44
        '
        'l7
        '
        Me.l7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l7.Location = New System.Drawing.Point(460, 393)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(181, 13)
        Me.l7.TabIndex = 45
        '
        'l8
        '
        Me.l8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l8.Location = New System.Drawing.Point(462, 419)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(179, 13)
        Me.l8.TabIndex = 46
        '
        'l9
        '
        Me.l9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l9.Location = New System.Drawing.Point(462, 445)
        Me.l9.Name = "l9"
        Me.l9.Size = New System.Drawing.Size(179, 13)
        Me.l9.TabIndex = 47
        '
        'l10
        '
        Me.l10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l10.Location = New System.Drawing.Point(462, 471)
        Me.l10.Name = "l10"
        Me.l10.Size = New System.Drawing.Size(179, 13)
        Me.l10.TabIndex = 48
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(462, 496)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 21)
        Me.Button5.TabIndex = 49
        Me.Button5.Text = "update now"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 558)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.l10)
        Me.Controls.Add(Me.l9)
        Me.Controls.Add(Me.l8)
        Me.Controls.Add(Me.l7)
        Me.Controls.Add(Me.l6)
        Me.Controls.Add(Me.l5)
        Me.Controls.Add(Me.l4)
        Me.Controls.Add(Me.l3)
        Me.Controls.Add(Me.l2)
        Me.Controls.Add(Me.l1)
        Me.Controls.Add(Me.note)
        Me.Controls.Add(Me.u10)
        Me.Controls.Add(Me.u9)
        Me.Controls.Add(Me.u8)
        Me.Controls.Add(Me.u7)
        Me.Controls.Add(Me.u6)
        Me.Controls.Add(Me.u5)
        Me.Controls.Add(Me.u4)
        Me.Controls.Add(Me.u3)
        Me.Controls.Add(Me.u2)
        Me.Controls.Add(Me.u1)
        Me.Controls.Add(Me.agent)
        Me.Controls.Add(Me.title)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.fax)
        Me.Controls.Add(Me.web)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.last)
        Me.Controls.Add(Me.zip)
        Me.Controls.Add(Me.st)
        Me.Controls.Add(Me.city)
        Me.Controls.Add(Me.ad1)
        Me.Controls.Add(Me.con)
        Me.Controls.Add(Me.ln)
        Me.Controls.Add(Me.fn)
        Me.Controls.Add(Me.com)
        Me.Controls.Add(Me.acc)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.status)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lessannoying crm Api Post                         Ver.1.0.12"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents status As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents acc As System.Windows.Forms.TextBox
    Friend WithEvents com As System.Windows.Forms.TextBox
    Friend WithEvents fn As System.Windows.Forms.TextBox
    Friend WithEvents ln As System.Windows.Forms.TextBox
    Friend WithEvents con As System.Windows.Forms.TextBox
    Friend WithEvents ad1 As System.Windows.Forms.TextBox
    Friend WithEvents city As System.Windows.Forms.TextBox
    Friend WithEvents st As System.Windows.Forms.TextBox
    Friend WithEvents zip As System.Windows.Forms.TextBox
    Friend WithEvents last As System.Windows.Forms.TextBox
    Friend WithEvents p1 As System.Windows.Forms.TextBox
    Friend WithEvents p2 As System.Windows.Forms.TextBox
    Friend WithEvents p3 As System.Windows.Forms.TextBox
    Friend WithEvents web As System.Windows.Forms.TextBox
    Friend WithEvents fax As System.Windows.Forms.TextBox
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents title As System.Windows.Forms.TextBox
    Friend WithEvents agent As System.Windows.Forms.TextBox
    Friend WithEvents u1 As System.Windows.Forms.TextBox
    Friend WithEvents u2 As System.Windows.Forms.TextBox
    Friend WithEvents u3 As System.Windows.Forms.TextBox
    Friend WithEvents u4 As System.Windows.Forms.TextBox
    Friend WithEvents u5 As System.Windows.Forms.TextBox
    Friend WithEvents u6 As System.Windows.Forms.TextBox
    Friend WithEvents u7 As System.Windows.Forms.TextBox
    Friend WithEvents u8 As System.Windows.Forms.TextBox
    Friend WithEvents u9 As System.Windows.Forms.TextBox
    Friend WithEvents u10 As System.Windows.Forms.TextBox
    Friend WithEvents note As System.Windows.Forms.TextBox
    Friend WithEvents l1 As System.Windows.Forms.TextBox
    Friend WithEvents l2 As System.Windows.Forms.TextBox
    Friend WithEvents l3 As System.Windows.Forms.TextBox
    Friend WithEvents l4 As System.Windows.Forms.TextBox
    Friend WithEvents l5 As System.Windows.Forms.TextBox
    Friend WithEvents l6 As System.Windows.Forms.TextBox
    Friend WithEvents l7 As System.Windows.Forms.TextBox
    Friend WithEvents l8 As System.Windows.Forms.TextBox
    Friend WithEvents l9 As System.Windows.Forms.TextBox
    Friend WithEvents l10 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button

End Class
