''' <summary>
''' Every launcher button disposes the form after starting its target, so each opening of this
''' window serves one action.
''' </summary>
Public Class helpfrm
    Private Sub helpfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps help above the main window while open.
        Me.TopMost = True

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim siteUrl As String = "www.ipchicken.com" 'This opens an IP checker
        System.Diagnostics.Process.Start(siteUrl)
        Me.Dispose()
    End Sub

    Private Sub TutorialsCmd_Click(sender As Object, e As EventArgs) Handles TutorialsCmd.Click
        Dim tutorialUrl As String = ""
        ' The first character of the customer number picks the brand's page; only L, K and C set a
        ' tutorial address, and for any other nothing is opened.
        If Mid(MainForm.cusNumber.Text, 1, 1) = "L" Then
            tutorialUrl = "http://www.ralnefen.com/ralvonex-voice-tutorials" 'This opens the tutorials page

        End If
        If Mid(MainForm.cusNumber.Text, 1, 1) = "K" Then
            tutorialUrl = "http://www.ralnefen.com/koala-tutorials" 'This opens the tutorials page

        End If
        If Mid(MainForm.cusNumber.Text, 1, 1) = "C" Then
            tutorialUrl = "http://www.ralnefen.com/cricket-tutorials" 'This opens the tutorials page

        End If
        If tutorialUrl <> "" Then System.Diagnostics.Process.Start(tutorialUrl)
        Me.Dispose()
    End Sub

    Private Sub soundCard_Click(sender As Object, e As EventArgs) Handles soundCard.Click
        On Error Resume Next
        ' The trailing 0 selects the first tab of the Sound dialog; launch errors are ignored so
        ' the form still closes.
        Shell("rundll32.exe shell32.dll,Control_RunDLL mmsys.cpl,,0")
        Me.Dispose()
    End Sub

    Private Sub controlCmd_Click(sender As Object, e As EventArgs) Handles controlCmd.Click
        On Error Resume Next
        Shell("rundll32.exe shell32.dll,Control_RunDLL")
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim siteUrl As String = "https://www.calraro.com/docs/dialer-buyer-agreement.php" 'This opens buyer agreement
        System.Diagnostics.Process.Start(siteUrl)
        Me.Dispose()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label4_DoubleClick(sender As Object, e As EventArgs) Handles Label4.DoubleClick
        On Error Resume Next
        ' Errors are ignored, so double-clicking when the counter file is missing or locked does
        ' nothing visible.
        Kill("C:\powerdialer\bin\counter.dat")

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim siteUrl As String = "https://addons.mozilla.org/en-US/firefox/addon/calraro-click-to-call/" 'This opens the Firefox add-on
        System.Diagnostics.Process.Start(siteUrl)
        Me.Dispose()
    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click

        Dim siteUrl As String = "https://chrome.google.com/webstore/detail/calraro-click-to-call/bpljeibfknnhppeohpknaeknjdgbllfl?hl=en-US" 'This opens chrome
        System.Diagnostics.Process.Start(siteUrl)
        Me.Dispose()
    End Sub
End Class
