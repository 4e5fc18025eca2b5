' Pulls a caller ID from an INI file at load, reshapes it into a dashed phone number, and opens a
' web search for that number. Form1_Load fills TextBox2, and its TextChanged handler rewrites
' TextBox1, so TextBox1 is filled before Button1 or Timer1 starts the search. The form disposes
' itself once the browser launch is requested.
Imports System.Windows.Forms.Application
Imports System.Diagnostics

Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim url As String
        url = "https://www.lessannoyingcrm.com/app/Browse?Search=" & Uri.EscapeDataString(TextBox1.Text)
        Process.Start(url)

        Me.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If CheckIni("c:\powerdialer\bin\callerid.ini") Then
            LoadIniData()
        End If

    End Sub

    Public Sub LoadIniData()

        On Error Resume Next
        Dim strFileName As String
        strFileName = "c:\powerdialer\bin\callerid.ini"

        TextBox2.Text = ReadINI("System", "CallerId", strFileName)
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim areaCode As String
        Dim exchange As String
        Dim lineNumber As String
        ' Splits by fixed position, so "5551234567" gives "555-123-4567"; shorter text leaves
        ' pieces empty, so "555" gives "555--".
        areaCode = Mid(TextBox2.Text, 1, 3)
        exchange = Mid(TextBox2.Text, 4, 3)
        lineNumber = Mid(TextBox2.Text, 7, 4)
        TextBox1.Text = areaCode & "-" & exchange & "-" & lineNumber

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Button1.PerformClick()
    End Sub
End Class
