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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(6, 6)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(413, 295)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(80, 274)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(290, 20)
        Me.TextBox2.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(132, 312)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(193, 21)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Save Token "
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(51, 421)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(309, 30)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Exit Program"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(49, 312)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(309, 31)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Post Now"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(-2, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(432, 385)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(424, 358)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Main"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.TextBox4)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(424, 358)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Setting"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(132, 155)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(193, 21)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Get Zoho Token"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(81, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Zoho Password:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(77, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Zoho User Name:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(80, 115)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox4.Size = New System.Drawing.Size(290, 20)
        Me.TextBox4.TabIndex = 6
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(80, 66)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(290, 20)
        Me.TextBox3.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 257)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Paste Token Below:"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(490, 524)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 21)
        Me.Button6.TabIndex = 89
        Me.Button6.Text = "update now"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'l10
        '
        Me.l10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l10.Location = New System.Drawing.Point(490, 499)
        Me.l10.Name = "l10"
        Me.l10.Size = New System.Drawing.Size(179, 13)
        Me.l10.TabIndex = 88
        '
        'l9
        '
        Me.l9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l9.Location = New System.Drawing.Point(490, 473)
        Me.l9.Name = "l9"
        Me.l9.Size = New System.Drawing.Size(179, 13)
        Me.l9.TabIndex = 87
        '
        'l8
        '
        Me.l8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l8.Location = New System.Drawing.Point(490, 447)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(179, 13)
        Me.l8.TabIndex = 86
        '
        'l7
        '
        Me.l7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l7.Location = New System.Drawing.Point(488, 421)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(181, 13)
        Me.l7.TabIndex = 85
        '
        'l6
        '
        Me.l6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l6.Location = New System.Drawing.Point(488, 395)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(181, 13)
        Me.l6.TabIndex = 84
        '
        'l5
        '
        Me.l5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l5.Location = New System.Drawing.Point(488, 369)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(181, 13)
        Me.l5.TabIndex = 83
        '
        'l4
        '
        Me.l4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l4.Location = New System.Drawing.Point(488, 343)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(181, 13)
        Me.l4.TabIndex = 82
        '
        'l3
        '
        Me.l3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l3.Location = New System.Drawing.Point(488, 317)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(181, 13)
        Me.l3.TabIndex = 81
        '
        'l2
        '
        Me.l2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l2.Location = New System.Drawing.Point(488, 291)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(181, 13)
        Me.l2.TabIndex = 80
        '
        'l1
        '
        Me.l1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.l1.Location = New System.Drawing.Point(488, 265)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(181, 13)
        Me.l1.TabIndex = 79
        '
        'note
        '
        Me.note.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.note.Location = New System.Drawing.Point(592, 525)
        Me.note.Name = "note"
        Me.note.Size = New System.Drawing.Size(181, 13)
        Me.note.TabIndex = 78
        '
        'u10
        '
        Me.u10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u10.Location = New System.Drawing.Point(675, 499)
        Me.u10.Name = "u10"
        Me.u10.Size = New System.Drawing.Size(181, 13)
        Me.u10.TabIndex = 77
        '
        'u9
        '
        Me.u9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u9.Location = New System.Drawing.Point(675, 473)
        Me.u9.Name = "u9"
        Me.u9.Size = New System.Drawing.Size(181, 13)
        Me.u9.TabIndex = 76
        '
        'u8
        '
        Me.u8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u8.Location = New System.Drawing.Point(675, 447)
        Me.u8.Name = "u8"
        Me.u8.Size = New System.Drawing.Size(181, 13)
        Me.u8.TabIndex = 75
        '
        'u7
        '
        Me.u7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u7.Location = New System.Drawing.Point(675, 421)
        Me.u7.Name = "u7"
        Me.u7.Size = New System.Drawing.Size(181, 13)
        Me.u7.TabIndex = 74
        '
        'u6
        '
        Me.u6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u6.Location = New System.Drawing.Point(675, 395)
        Me.u6.Name = "u6"
        Me.u6.Size = New System.Drawing.Size(181, 13)
        Me.u6.TabIndex = 73
        '
        'u5
        '
        Me.u5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u5.Location = New System.Drawing.Point(675, 369)
        Me.u5.Name = "u5"
        Me.u5.Size = New System.Drawing.Size(181, 13)
        Me.u5.TabIndex = 72
        '
        'u4
        '
        Me.u4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u4.Location = New System.Drawing.Point(675, 343)
        Me.u4.Name = "u4"
        Me.u4.Size = New System.Drawing.Size(181, 13)
        Me.u4.TabIndex = 71
        '
        'u3
        '
        Me.u3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u3.Location = New System.Drawing.Point(675, 317)
        Me.u3.Name = "u3"
        Me.u3.Size = New System.Drawing.Size(181, 13)
        Me.u3.TabIndex = 70
        '
        'u2
        '
        Me.u2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u2.Location = New System.Drawing.Point(675, 291)
        Me.u2.Name = "u2"
        Me.u2.Size = New System.Drawing.Size(181, 13)
        Me.u2.TabIndex = 69
        '
        'u1
        '
        Me.u1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.u1.Location = New System.Drawing.Point(675, 265)
        Me.u1.Name = "u1"
        Me.u1.Size = New System.Drawing.Size(181, 13)
        Me.u1.TabIndex = 68
        '
        'agent
        '
        Me.agent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.agent.Location = New System.Drawing.Point(675, 239)
        Me.agent.Name = "agent"
        Me.agent.Size = New System.Drawing.Size(181, 13)
        Me.agent.TabIndex = 67
        '
        'title
        '
        Me.title.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.title.Location = New System.Drawing.Point(675, 213)
        Me.title.Name = "title"
        Me.title.Size = New System.Drawing.Size(181, 13)
        Me.title.TabIndex = 66
        '
        'email
        '
        Me.email.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.email.Location = New System.Drawing.Point(675, 187)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(181, 13)
        Me.email.TabIndex = 65
        '
        'fax
        '
        Me.fax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fax.Location = New System.Drawing.Point(675, 135)
        Me.fax.Name = "fax"
        Me.fax.Size = New System.Drawing.Size(181, 13)
        Me.fax.TabIndex = 64
        '
        'web
        '
        Me.web.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.web.Location = New System.Drawing.Point(675, 161)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(181, 13)
        Me.web.TabIndex = 63
        '
        'p3
        '
        Me.p3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p3.Location = New System.Drawing.Point(675, 109)
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(181, 13)
        Me.p3.TabIndex = 62
        '
        'p2
        '
        Me.p2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p2.Location = New System.Drawing.Point(675, 83)
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(181, 13)
        Me.p2.TabIndex = 61
        '
        'p1
        '
        Me.p1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.p1.Location = New System.Drawing.Point(675, 57)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(181, 13)
        Me.p1.TabIndex = 60
        '
        'last
        '
        Me.last.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.last.Location = New System.Drawing.Point(675, 31)
        Me.last.Name = "last"
        Me.last.Size = New System.Drawing.Size(181, 13)
        Me.last.TabIndex = 59
        '
        'zip
        '
        Me.zip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.zip.Location = New System.Drawing.Point(488, 239)
        Me.zip.Name = "zip"
        Me.zip.Size = New System.Drawing.Size(181, 13)
        Me.zip.TabIndex = 58
        '
        'st
        '
        Me.st.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.st.Location = New System.Drawing.Point(488, 213)
        Me.st.Name = "st"
        Me.st.Size = New System.Drawing.Size(181, 13)
        Me.st.TabIndex = 57
        '
        'city
        '
        Me.city.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.city.Location = New System.Drawing.Point(488, 187)
        Me.city.Name = "city"
        Me.city.Size = New System.Drawing.Size(181, 13)
        Me.city.TabIndex = 56
        '
        'ad1
        '
        Me.ad1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ad1.Location = New System.Drawing.Point(488, 161)
        Me.ad1.Name = "ad1"
        Me.ad1.Size = New System.Drawing.Size(181, 13)
        Me.ad1.TabIndex = 55
        '
        'con
        '
        Me.con.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.con.Location = New System.Drawing.Point(488, 135)
        Me.con.Name = "con"
        Me.con.Size = New System.Drawing.Size(181, 13)
        Me.con.TabIndex = 54
        '
        'ln
        '
        Me.ln.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ln.Location = New System.Drawing.Point(488, 109)
        Me.ln.Name = "ln"
        Me.ln.Size = New System.Drawing.Size(181, 13)
        Me.ln.TabIndex = 53
        '
        'fn
        '
        Me.fn.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fn.Location = New System.Drawing.Point(488, 83)
        Me.fn.Name = "fn"
        Me.fn.Size = New System.Drawing.Size(181, 13)
        Me.fn.TabIndex = 52
        '
        'com
        '
        Me.com.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.com.Location = New System.Drawing.Point(488, 57)
        Me.com.Name = "com"
        Me.com.Size = New System.Drawing.Size(181, 13)
        Me.com.TabIndex = 51
        '
        'acc
        '
        Me.acc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.acc.Location = New System.Drawing.Point(488, 31)
        Me.acc.Name = "acc"
        Me.acc.Size = New System.Drawing.Size(181, 13)
        Me.acc.TabIndex = 50
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(141, 395)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(136, 18)
        Me.CheckBox1.TabIndex = 90
        Me.CheckBox1.Text = "Auto Close On Post."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 461)
        Me.Controls.Add(Me.CheckBox1)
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
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zoho Api Post                         Ver.1.0.12"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
