<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class phonebook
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
        Me.lsv = New System.Windows.Forms.ListView()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.LoadUpdate = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.EmailL = New System.Windows.Forms.Label()
        Me.otherL = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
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
        Me.editRecCmd = New System.Windows.Forms.Button()
        Me.removeItem = New System.Windows.Forms.Button()
        Me.CloseForm = New System.Windows.Forms.Button()
        Me.doWhatTxT = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lsv
        '
        Me.lsv.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lsv.AllowDrop = True
        Me.lsv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsv.HideSelection = False
        Me.lsv.Location = New System.Drawing.Point(5, 12)
        Me.lsv.MultiSelect = False
        Me.lsv.Name = "lsv"
        Me.lsv.Size = New System.Drawing.Size(718, 323)
        Me.lsv.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lsv.TabIndex = 38
        Me.lsv.UseCompatibleStateImageBehavior = False
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button7.Location = New System.Drawing.Point(444, 343)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 30)
        Me.Button7.TabIndex = 41
        Me.Button7.Text = "Save"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'LoadUpdate
        '
        Me.LoadUpdate.Location = New System.Drawing.Point(547, 449)
        Me.LoadUpdate.Name = "LoadUpdate"
        Me.LoadUpdate.Size = New System.Drawing.Size(97, 35)
        Me.LoadUpdate.TabIndex = 43
        Me.LoadUpdate.Text = "Reload"
        Me.LoadUpdate.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(103, 227)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(141, 30)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Save Update Record"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(70, 342)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 30)
        Me.Button2.TabIndex = 52
        Me.Button2.Text = "Add New"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.EmailL)
        Me.Panel1.Controls.Add(Me.otherL)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.HomeL)
        Me.Panel1.Controls.Add(Me.mobileL)
        Me.Panel1.Controls.Add(Me.workPhoneL)
        Me.Panel1.Controls.Add(Me.LNameL)
        Me.Panel1.Controls.Add(Me.FnameL)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(240, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(271, 269)
        Me.Panel1.TabIndex = 53
        Me.Panel1.Visible = False
        '
        'EmailL
        '
        Me.EmailL.AutoSize = True
        Me.EmailL.Location = New System.Drawing.Point(63, 198)
        Me.EmailL.Name = "EmailL"
        Me.EmailL.Size = New System.Drawing.Size(35, 13)
        Me.EmailL.TabIndex = 72
        Me.EmailL.Text = "Email:"
        '
        'otherL
        '
        Me.otherL.AutoSize = True
        Me.otherL.Location = New System.Drawing.Point(62, 167)
        Me.otherL.Name = "otherL"
        Me.otherL.Size = New System.Drawing.Size(36, 13)
        Me.otherL.TabIndex = 71
        Me.otherL.Text = "Other:"
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(444, 454)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(97, 20)
        Me.TextBox8.TabIndex = 66
        '
        'HomeL
        '
        Me.HomeL.AutoSize = True
        Me.HomeL.Location = New System.Drawing.Point(25, 141)
        Me.HomeL.Name = "HomeL"
        Me.HomeL.Size = New System.Drawing.Size(72, 13)
        Me.HomeL.TabIndex = 70
        Me.HomeL.Text = "Home Phone:"
        '
        'mobileL
        '
        Me.mobileL.AutoSize = True
        Me.mobileL.Location = New System.Drawing.Point(25, 115)
        Me.mobileL.Name = "mobileL"
        Me.mobileL.Size = New System.Drawing.Size(75, 13)
        Me.mobileL.TabIndex = 69
        Me.mobileL.Text = "Mobile Phone:"
        '
        'workPhoneL
        '
        Me.workPhoneL.AutoSize = True
        Me.workPhoneL.Location = New System.Drawing.Point(27, 89)
        Me.workPhoneL.Name = "workPhoneL"
        Me.workPhoneL.Size = New System.Drawing.Size(70, 13)
        Me.workPhoneL.TabIndex = 68
        Me.workPhoneL.Text = "Work Phone:"
        '
        'LNameL
        '
        Me.LNameL.AutoSize = True
        Me.LNameL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNameL.ForeColor = System.Drawing.Color.Navy
        Me.LNameL.Location = New System.Drawing.Point(29, 37)
        Me.LNameL.Name = "LNameL"
        Me.LNameL.Size = New System.Drawing.Size(71, 13)
        Me.LNameL.TabIndex = 67
        Me.LNameL.Text = "Last Name:"
        '
        'FnameL
        '
        Me.FnameL.AutoSize = True
        Me.FnameL.Location = New System.Drawing.Point(37, 63)
        Me.FnameL.Name = "FnameL"
        Me.FnameL.Size = New System.Drawing.Size(60, 13)
        Me.FnameL.TabIndex = 65
        Me.FnameL.Text = "First Name:"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(103, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(141, 20)
        Me.TextBox1.TabIndex = 58
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(103, 141)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(87, 20)
        Me.TextBox5.TabIndex = 62
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(103, 63)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(141, 20)
        Me.TextBox2.TabIndex = 59
        '
        'TextBox7
        '
        Me.TextBox7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(103, 198)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(141, 20)
        Me.TextBox7.TabIndex = 64
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(103, 89)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(87, 20)
        Me.TextBox3.TabIndex = 60
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(103, 167)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(141, 20)
        Me.TextBox6.TabIndex = 63
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(103, 115)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(87, 20)
        Me.TextBox4.TabIndex = 61
        '
        'editRecCmd
        '
        Me.editRecCmd.Enabled = False
        Me.editRecCmd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.editRecCmd.Location = New System.Drawing.Point(202, 343)
        Me.editRecCmd.Name = "editRecCmd"
        Me.editRecCmd.Size = New System.Drawing.Size(96, 29)
        Me.editRecCmd.TabIndex = 54
        Me.editRecCmd.Text = "Edit A Record"
        Me.editRecCmd.UseVisualStyleBackColor = True
        '
        'removeItem
        '
        Me.removeItem.Enabled = False
        Me.removeItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.removeItem.Location = New System.Drawing.Point(322, 344)
        Me.removeItem.Name = "removeItem"
        Me.removeItem.Size = New System.Drawing.Size(96, 29)
        Me.removeItem.TabIndex = 55
        Me.removeItem.Text = "Remove"
        Me.removeItem.UseVisualStyleBackColor = True
        '
        'CloseForm
        '
        Me.CloseForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseForm.Location = New System.Drawing.Point(566, 344)
        Me.CloseForm.Name = "CloseForm"
        Me.CloseForm.Size = New System.Drawing.Size(96, 30)
        Me.CloseForm.TabIndex = 56
        Me.CloseForm.Text = "Close"
        Me.CloseForm.UseVisualStyleBackColor = True
        '
        'doWhatTxT
        '
        Me.doWhatTxT.Location = New System.Drawing.Point(699, 351)
        Me.doWhatTxT.Name = "doWhatTxT"
        Me.doWhatTxT.Size = New System.Drawing.Size(23, 20)
        Me.doWhatTxT.TabIndex = 57
        Me.doWhatTxT.Visible = False
        '
        'phonebook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 377)
        Me.Controls.Add(Me.doWhatTxT)
        Me.Controls.Add(Me.CloseForm)
        Me.Controls.Add(Me.removeItem)
        Me.Controls.Add(Me.editRecCmd)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LoadUpdate)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.lsv)
        Me.MaximizeBox = False
        Me.Name = "phonebook"
        Me.Text = "Phone Book"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lsv As System.Windows.Forms.ListView
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents LoadUpdate As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents editRecCmd As System.Windows.Forms.Button
    Friend WithEvents EmailL As System.Windows.Forms.Label
    Friend WithEvents otherL As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents HomeL As System.Windows.Forms.Label
    Friend WithEvents mobileL As System.Windows.Forms.Label
    Friend WithEvents workPhoneL As System.Windows.Forms.Label
    Friend WithEvents LNameL As System.Windows.Forms.Label
    Friend WithEvents FnameL As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents removeItem As System.Windows.Forms.Button
    Friend WithEvents CloseForm As System.Windows.Forms.Button
    Friend WithEvents doWhatTxT As System.Windows.Forms.TextBox
End Class
