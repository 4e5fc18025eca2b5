''' <summary>
''' Fills the form from two INI-style files when it loads, keeps TextBox1 as a digits-only copy of
''' the phone in TextBox2, and opens a records URL built from the group and phone values. Loading
''' runs only when apilead.txt exists. The phone is read there, and the group is read from
''' zoomacc.ini. Double-clicking the group box saves its text back to zoomacc.ini. The button opens
''' the URL with the system's default handler and then disposes the form.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim url As String
        ' Only the group text is escaped; the phone comes from TextBox1, which the TextBox2
        ' handler fills with digits.
        url = "https://app3.records.example/lm_sp.asp?&w=" & Uri.EscapeDataString(TextBox3.Text) & "&phone=" & TextBox1.Text
        Process.Start(url)
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CheckIni("c:\powerdialer\bin\apilead.txt") Then
            LoadIniData()
        End If
    End Sub

    Sub LoadIniData()

        Dim fileName As String

        ' If one read fails, execution moves on, so the group can still load when the phone read
        ' fails.
        On Error Resume Next
        fileName = "c:\powerdialer\bin\apilead.txt"
        TextBox2.Text = (ReadINI("Data", "phone1", fileName))

        fileName = "c:\powerdialer\bin\zoomacc.ini"
        TextBox3.Text = (ReadINI("Data", "LMWGroup", fileName))


    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Dim phone As String
        Dim character As String
        Dim length As Integer

        phone = TextBox2.Text

        length = Len(phone)

        character = ""
        Dim digits As String = ""
        For i = 1 To length
            character = Mid(phone, i, 1)
            Dim charCode As Integer = Asc(character)
            ' Codes 48 to 57 are the characters 0 to 9, so "(555) 123-4567" becomes "5551234567".
            If charCode < 48 Or charCode > 57 Then
                character = ""
            End If

            digits = digits & character

        Next

        TextBox1.Text = digits
    End Sub

    Private Sub TextBox3_DoubleClick(sender As Object, e As EventArgs) Handles TextBox3.DoubleClick
        Dim fileName As String
        fileName = "c:\powerdialer\bin\zoomacc.ini"
        ' The saved text is what the next load reads back into TextBox3.
        WriteINI("Data", "LMWGroup", TextBox3.Text, fileName)
    End Sub
End Class
