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
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.l10 = New System.Windows.Forms.TextBox()
        Me.l9 = New System.Windows.Forms.TextBox()
        Me.l8 = New System.Windows.Forms.TextBox()
        Me.l7 = New System.Windows.Forms.TextBox()
        Me.l6 = New System.Windows.Forms.TextBox()
        Me.l5 = New System.Windows.Forms.TextBox()
        Me.l4 = New System.Windows.Forms.TextBox()
        Me.l3 = New System.Windows.Forms.TextBox()
        Me.l2 = New System.Windows.Forms.TextBox()
        Me.l1 = New System.Windows.Forms.TextBox()
        Me.note = New System.Windows.Forms.TextBox()
        Me.u10 = New System.Windows.Forms.TextBox()
        Me.u9 = New System.Windows.Forms.TextBox()
        Me.u8 = New System.Windows.Forms.TextBox()
        Me.u7 = New System.Windows.Forms.TextBox()
        Me.u6 = New System.Windows.Forms.TextBox()
        Me.u5 = New System.Windows.Forms.TextBox()
        Me.u4 = New System.Windows.Forms.TextBox()
        Me.u3 = New System.Windows.Forms.TextBox()
        Me.u2 = New System.Windows.Forms.TextBox()
        Me.u1 = New System.Windows.Forms.TextBox()
        Me.agent = New System.Windows.Forms.TextBox()
        Me.title = New System.Windows.Forms.TextBox()
        Me.email = New System.Windows.Forms.TextBox()
        Me.fax = New System.Windows.Forms.TextBox()
        Me.web = New System.Windows.Forms.TextBox()
        Me.p3 = New System.Windows.Forms.TextBox()
        Me.p2 = New System.Windows.Forms.TextBox()
        Me.p1 = New System.Windows.Forms.TextBox()
        Me.last = New System.Windows.Forms.TextBox()
        Me.zip = New System.Windows.Forms.TextBox()
        Me.st = New System.Windows.Forms.TextBox()
        Me.city = New System.Windows.Forms.TextBox()
        Me.ad1 = New System.Windows.Forms.TextBox()
        Me.con = New System.Windows.Forms.TextBox()
        Me.ln = New System.Windows.Forms.TextBox()
        Me.fn = New System.Windows.Forms.TextBox()
        Me.com = New System.Windows.Forms.TextBox()
        Me.acc = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(3, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(413, 230)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 472)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(397, 20)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(274, 439)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(135, 30)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Save Settings"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(320, 316)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 21)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Exit Program"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 239)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(403, 31)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Post Now"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 396)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "User email:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 455)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "API Token:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(12, 413)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(169, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.TabStop = False
        '
        'status
        '
        Me.status.Location = New System.Drawing.Point(15, 277)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(401, 36)
        Me.status.TabIndex = 1
        Me.status.Text = "Click Post Now to upload data."
        Me.status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 316)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 21)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Settings"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(164, 319)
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
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(84, 439)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(135, 30)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "Make Base64 Token"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(187, 413)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(221, 20)
        Me.TextBox4.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(198, 396)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "AgileCrm REST API:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(63, 365)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(156, 20)
        Me.TextBox5.TabIndex = 13
        Me.TextBox5.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 371)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 14)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "https://"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 371)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(177, 14)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = ".agilecrm.com/dev/api/contacts"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(67, 348)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 14)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Web Name:"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(487, 495)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 21)
        Me.Button6.TabIndex = 89
        Me.Button6.Text = "update now"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'l10
        '
        Me.l10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l10.Location = New System.Drawing.Point(487, 470)
        Me.l10.Name = "l10"
        Me.l10.Size = New System.Drawing.Size(179, 13)
        Me.l10.TabIndex = 88
        '
        'l9
        '
        Me.l9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l9.Location = New System.Drawing.Point(487, 444)
        Me.l9.Name = "l9"
        Me.l9.Size = New System.Drawing.Size(179, 13)
        Me.l9.TabIndex = 87
        '
        'l8
        '
        Me.l8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l8.Location = New System.Drawing.Point(487, 418)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(179, 13)
        Me.l8.TabIndex = 86
        '
        'l7
        '
        Me.l7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l7.Location = New System.Drawing.Point(485, 392)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(181, 13)
        Me.l7.TabIndex = 85
        '
        'l6
        '
        Me.l6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l6.Location = New System.Drawing.Point(485, 366)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(181, 13)
        Me.l6.TabIndex = 84
        '
        'l5
        '
        Me.l5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l5.Location = New System.Drawing.Point(485, 340)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(181, 13)
        Me.l5.TabIndex = 83
        '
        'l4
        '
        Me.l4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l4.Location = New System.Drawing.Point(485, 314)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(181, 13)
        Me.l4.TabIndex = 82
        '
        'l3
        '
        Me.l3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l3.Location = New System.Drawing.Point(485, 288)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(181, 13)
        Me.l3.TabIndex = 81
        '
        'l2
        '
        Me.l2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l2.Location = New System.Drawing.Point(485, 262)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(181, 13)
        Me.l2.TabIndex = 80
        '
        'l1
        '
        Me.l1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l1.Location = New System.Drawing.Point(485, 236)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(181, 13)
        Me.l1.TabIndex = 79
        '
        'note
        '
        Me.note.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.note.Location = New System.Drawing.Point(589, 496)
        Me.note.Name = "note"
        Me.note.Size = New System.Drawing.Size(181, 13)
        Me.note.TabIndex = 78
        '
        'u10
        '
        Me.u10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u10.Location = New System.Drawing.Point(672, 470)
        Me.u10.Name = "u10"
        Me.u10.Size = New System.Drawing.Size(181, 13)
        Me.u10.TabIndex = 77
        '
        'u9
        '
        Me.u9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u9.Location = New System.Drawing.Point(672, 444)
        Me.u9.Name = "u9"
        Me.u9.Size = New System.Drawing.Size(181, 13)
        Me.u9.TabIndex = 76
        '
        'u8
        '
        Me.u8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u8.Location = New System.Drawing.Point(672, 418)
        Me.u8.Name = "u8"
        Me.u8.Size = New System.Drawing.Size(181, 13)
        Me.u8.TabIndex = 75
        '
        'u7
        '
        Me.u7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u7.Location = New System.Drawing.Point(672, 392)
        Me.u7.Name = "u7"
        Me.u7.Size = New System.Drawing.Size(181, 13)
        Me.u7.TabIndex = 74
        '
        'u6
        '
        Me.u6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u6.Location = New System.Drawing.Point(672, 366)
        Me.u6.Name = "u6"
        Me.u6.Size = New System.Drawing.Size(181, 13)
        Me.u6.TabIndex = 73
        '
        'u5
        '
        Me.u5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u5.Location = New System.Drawing.Point(672, 340)
        Me.u5.Name = "u5"
        Me.u5.Size = New System.Drawing.Size(181, 13)
        Me.u5.TabIndex = 72
        '
        'u4
        '
        Me.u4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u4.Location = New System.Drawing.Point(672, 314)
        Me.u4.Name = "u4"
        Me.u4.Size = New System.Drawing.Size(181, 13)
        Me.u4.TabIndex = 71
        '
        'u3
        '
        Me.u3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u3.Location = New System.Drawing.Point(672, 288)
        Me.u3.Name = "u3"
        Me.u3.Size = New System.Drawing.Size(181, 13)
        Me.u3.TabIndex = 70
        '
        'u2
        '
        Me.u2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u2.Location = New System.Drawing.Point(672, 262)
        Me.u2.Name = "u2"
        Me.u2.Size = New System.Drawing.Size(181, 13)
        Me.u2.TabIndex = 69
        '
        'u1
        '
        Me.u1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u1.Location = New System.Drawing.Point(672, 236)
        Me.u1.Name = "u1"
        Me.u1.Size = New System.Drawing.Size(181, 13)
        Me.u1.TabIndex = 68
        '
        'agent
        '
        Me.agent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.agent.Location = New System.Drawing.Point(672, 210)
        Me.agent.Name = "agent"
        Me.agent.Size = New System.Drawing.Size(181, 13)
        Me.agent.TabIndex = 67
        '
        'title
        '
        Me.title.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.title.Location = New System.Drawing.Point(672, 184)
        Me.title.Name = "title"
        Me.title.Size = New System.Drawing.Size(181, 13)
        Me.title.TabIndex = 66
        '
        'email
        '
        Me.email.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.email.Location = New System.Drawing.Point(672, 158)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(181, 13)
        Me.email.TabIndex = 65
        '
        'fax
        '
        Me.fax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fax.Location = New System.Drawing.Point(672, 106)
        Me.fax.Name = "fax"
        Me.fax.Size = New System.Drawing.Size(181, 13)
        Me.fax.TabIndex = 64
        '
        'web
        '
        Me.web.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.web.Location = New System.Drawing.Point(672, 132)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(181, 13)
        Me.web.TabIndex = 63
        '
        'p3
        '
        Me.p3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p3.Location = New System.Drawing.Point(672, 80)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(181, 13)
        Me.p3.TabIndex = 62
        '
        'p2
        '
        Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p2.Location = New System.Drawing.Point(672, 54)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(181, 13)
        Me.p2.TabIndex = 61
        '
        'p1
        '
        Me.p1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p1.Location = New System.Drawing.Point(672, 28)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(181, 13)
        Me.p1.TabIndex = 60
        '
        'last
        '
        Me.last.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.last.Location = New System.Drawing.Point(672, 2)
        Me.last.Name = "last"
        Me.last.Size = New System.Drawing.Size(181, 13)
        Me.last.TabIndex = 59
        '
        'zip
        '
        Me.zip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.zip.Location = New System.Drawing.Point(485, 210)
        Me.zip.Name = "zip"
        Me.zip.Size = New System.Drawing.Size(181, 13)
        Me.zip.TabIndex = 58
        '
        'st
        '
        Me.st.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.st.Location = New System.Drawing.Point(485, 184)
        Me.st.Name = "st"
        Me.st.Size = New System.Drawing.Size(181, 13)
        Me.st.TabIndex = 57
        '
        'city
        '
        Me.city.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.city.Location = New System.Drawing.Point(485, 158)
        Me.city.Name = "city"
        Me.city.Size = New System.Drawing.Size(181, 13)
        Me.city.TabIndex = 56
        '
        'ad1
        '
        Me.ad1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ad1.Location = New System.Drawing.Point(485, 132)
        Me.ad1.Name = "ad1"
        Me.ad1.Size = New System.Drawing.Size(181, 13)
        Me.ad1.TabIndex = 55
        '
        'con
        '
        Me.con.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.con.Location = New System.Drawing.Point(485, 106)
        Me.con.Name = "con"
        Me.con.Size = New System.Drawing.Size(181, 13)
        Me.con.TabIndex = 54
        '
        'ln
        '
        Me.ln.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ln.Location = New System.Drawing.Point(485, 80)
        Me.ln.Name = "ln"
        Me.ln.Size = New System.Drawing.Size(181, 13)
        Me.ln.TabIndex = 53
        '
        'fn
        '
        Me.fn.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fn.Location = New System.Drawing.Point(485, 54)
        Me.fn.Name = "fn"
        Me.fn.Size = New System.Drawing.Size(181, 13)
        Me.fn.TabIndex = 52
        '
        'com
        '
        Me.com.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.com.Location = New System.Drawing.Point(485, 28)
        Me.com.Name = "com"
        Me.com.Size = New System.Drawing.Size(181, 13)
        Me.com.TabIndex = 51
        '
        'acc
        '
        Me.acc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.acc.Location = New System.Drawing.Point(485, 2)
        Me.acc.Name = "acc"
        Me.acc.Size = New System.Drawing.Size(181, 13)
        Me.acc.TabIndex = 50
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 504)
        Me.Controls.Add(Me.Button6)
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
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Button5)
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
        Me.Text = "Agile CRM Api Post                         Ver.1.0.10"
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
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents l10 As System.Windows.Forms.TextBox
    Friend WithEvents l9 As System.Windows.Forms.TextBox
    Friend WithEvents l8 As System.Windows.Forms.TextBox
    Friend WithEvents l7 As System.Windows.Forms.TextBox
    Friend WithEvents l6 As System.Windows.Forms.TextBox
    Friend WithEvents l5 As System.Windows.Forms.TextBox
    Friend WithEvents l4 As System.Windows.Forms.TextBox
    Friend WithEvents l3 As System.Windows.Forms.TextBox
    Friend WithEvents l2 As System.Windows.Forms.TextBox
    Friend WithEvents l1 As System.Windows.Forms.TextBox
    Friend WithEvents note As System.Windows.Forms.TextBox
    Friend WithEvents u10 As System.Windows.Forms.TextBox
    Friend WithEvents u9 As System.Windows.Forms.TextBox
    Friend WithEvents u8 As System.Windows.Forms.TextBox
    Friend WithEvents u7 As System.Windows.Forms.TextBox
    Friend WithEvents u6 As System.Windows.Forms.TextBox
    Friend WithEvents u5 As System.Windows.Forms.TextBox
    Friend WithEvents u4 As System.Windows.Forms.TextBox
    Friend WithEvents u3 As System.Windows.Forms.TextBox
    Friend WithEvents u2 As System.Windows.Forms.TextBox
    Friend WithEvents u1 As System.Windows.Forms.TextBox
    Friend WithEvents agent As System.Windows.Forms.TextBox
    Friend WithEvents title As System.Windows.Forms.TextBox
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents fax As System.Windows.Forms.TextBox
    Friend WithEvents web As System.Windows.Forms.TextBox
    Friend WithEvents p3 As System.Windows.Forms.TextBox
    Friend WithEvents p2 As System.Windows.Forms.TextBox
    Friend WithEvents p1 As System.Windows.Forms.TextBox
    Friend WithEvents last As System.Windows.Forms.TextBox
    Friend WithEvents zip As System.Windows.Forms.TextBox
    Friend WithEvents st As System.Windows.Forms.TextBox
    Friend WithEvents city As System.Windows.Forms.TextBox
    Friend WithEvents ad1 As System.Windows.Forms.TextBox
    Friend WithEvents con As System.Windows.Forms.TextBox
    Friend WithEvents ln As System.Windows.Forms.TextBox
    Friend WithEvents fn As System.Windows.Forms.TextBox
    Friend WithEvents com As System.Windows.Forms.TextBox
    Friend WithEvents acc As System.Windows.Forms.TextBox

End Class
