''' <summary>
''' The recording-name form that CustomCmd_Click shows: it gives the call's recording a name of the
''' agent's own. It opens with the name that CheckStartRecording_CheckedChanged built
''' (MainForm.recordNameTxT). Save puts the new name, in the recording folder, into
''' EditSaveFileName1; a recording already saved under EditSaveFileName is renamed to it, and
''' EditSaveFileName takes it, so that a recording still going is saved under it when the call ends.
''' </summary>
Public Class recordnamefrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NameTxT As New TextBox With {.Location = New Point(12, 12), .Width = 260}
    Friend WithEvents SaveCmd As New Button With {.Text = "Save", .Location = New Point(197, 42)}

    Public Sub New()
        Text = "Recording name"
        ClientSize = New Size(284, 76)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        AcceptButton = SaveCmd
        Controls.Add(NameTxT)
        Controls.Add(SaveCmd)
    End Sub

    Private Sub recordnamefrm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        NameTxT.Text = MainForm.recordNameTxT.Text
    End Sub

    Private Sub SaveCmd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveCmd.Click
        Dim newName As String = Trim(NameTxT.Text)
        If newName = "" Then Exit Sub
        If Not newName.EndsWith(".wav", StringComparison.OrdinalIgnoreCase) Then newName = newName & ".wav"
        MainForm.EditSaveFileName1.Text = Trim(MainForm.filePathTxt.Text) + "\" + newName
        Try
            If IO.File.Exists(MainForm.EditSaveFileName.Text) Then IO.File.Move(MainForm.EditSaveFileName.Text, MainForm.EditSaveFileName1.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        MainForm.recordNameTxT.Text = newName
        MainForm.EditSaveFileName.Text = MainForm.EditSaveFileName1.Text
        Close()
    End Sub
End Class
