''' <summary>
''' The caller-ID form that cidMulti_Click shows: it edits the caller ID kept in zoomaccCID.ini
''' (which LoadIniData reads when zoomacc.ini gives no display name) and puts it in the display
''' name box beside the button.
''' </summary>
Public Class cidForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cidTxT As System.Windows.Forms.TextBox
    Friend WithEvents saveCmd As System.Windows.Forms.Button

    Private Const CidFile As String = "c:\powerdialer\bin\zoomaccCID.ini"

    Public Sub New()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cidTxT = New System.Windows.Forms.TextBox()
        Me.saveCmd = New System.Windows.Forms.Button()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Caller ID:"
        Me.cidTxT.Location = New System.Drawing.Point(85, 12)
        Me.cidTxT.Size = New System.Drawing.Size(130, 21)
        Me.saveCmd.Location = New System.Drawing.Point(140, 45)
        Me.saveCmd.Size = New System.Drawing.Size(75, 23)
        Me.saveCmd.Text = "Save"
        Me.AcceptButton = Me.saveCmd
        Me.ClientSize = New System.Drawing.Size(230, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cidTxT, Me.saveCmd})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caller ID"
    End Sub

    Private Sub cidForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Keeps the form above the main window, which stays on top while online.
        Me.TopMost = True
        cidTxT.Text = ReadINI("Data", "Displayname", CidFile)
    End Sub

    Private Sub saveCmd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles saveCmd.Click
        WriteINI("Data", "Displayname", cidTxT.Text, CidFile)
        MainForm.EditAccountDisplayName.Text = cidTxT.Text
        Me.Close()
    End Sub
End Class
