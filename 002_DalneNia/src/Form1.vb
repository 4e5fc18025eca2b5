Public Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim url As String
        url = "https://app3.records.example/lm_sp.asp?&w=" & Uri.EscapeDataString(TextBox3.Text) & "&phone=" & TextBox1.Text
        Process.Start(url)
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The group is loaded only when the lead file exists.
        If CheckIni("c:\powerdialer\bin\apilead.txt") Then
            LoadIniData()
        End If
    End Sub

    Sub LoadIniData()

        Dim ItmFile As String

        On Error Resume Next
        ItmFile = "c:\powerdialer\bin\apilead.txt"
        ' Setting this text fires TextBox2_TextChanged, which fills TextBox1 with the digits, so
        ' no separate step is needed.
        TextBox2.Text = (ReadINI("Data", "phone1", ItmFile))

        ItmFile = "c:\powerdialer\bin\zoomacc.ini"
        TextBox3.Text = (ReadINI("Data", "LMWGroup", ItmFile))


    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Dim P As String
        Dim a As String
        Dim xy As Integer

        P = TextBox2.Text

        xy = Len(P)

        a = ""
        Dim cc As String = ""
        For i = 1 To xy
            a = Mid(P, i, 1)
            Dim charCode As Integer = CInt(Val(Asc(a)))
            ' Codes 48 to 57 are the characters 0 to 9. Everything else is dropped, so "(555)
            ' 123-4567" becomes "5551234567", and empty text gives an empty TextBox1.
            If charCode < 48 Or charCode > 57 Then
                a = ""
            End If

            cc = cc & a

        Next

        TextBox1.Text = cc
    End Sub

    Private Sub TextBox3_DoubleClick(sender As Object, e As EventArgs) Handles TextBox3.DoubleClick
        Dim ItmFile As String
        ItmFile = "c:\powerdialer\bin\zoomacc.ini"
        WriteINI("Data", "LMWGroup", TextBox3.Text, ItmFile)
    End Sub
End Class
