' Stores and reads string settings in INI-format files through the Windows profile-string
' functions in kernel32, and checks whether such a file exists. ReadINI and WriteINI each take a
' section, a key and a file path, and they show any exception in a message box instead of raising
' it.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Text
Imports System
Imports System.Windows.Forms

Module IniFile
    ''' <summary>
    ''' Holds MainForm's seven text boxes in a fixed order, taken from the form's default instance
    ''' when the module is first used.
    ''' </summary>
    Public bookTextBoxes() As TextBox = {MainForm.TextBox1, MainForm.TextBox2, MainForm.TextBox3, MainForm.TextBox4, MainForm.TextBox5, MainForm.TextBox6, MainForm.TextBox7}
    ''' <summary>
    ''' Writing binds to the ANSI entry point by name, while reading below uses Auto so the platform
    ''' picks the character set.
    ''' </summary>
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationname As String, ByVal lpKeyname As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" _
    (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns the value text for the key, or Nothing after showing the error if the call throws.
    ''' </summary>
    Function ReadINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iFileName As String)
        Try
            ' The buffer holds 1024 characters, and its capacity is passed as nSize, so a longer
            ' value comes back cut short.
            Dim objResult As New StringBuilder(1024)
            ' The API's return count is ignored, so a missing key gives the same result as a key
            ' with no value.
            GetPrivateProfileString( _
                              iSection, _
                              iKeyName, _
                              "", _
                              objResult, _
                              objResult.Capacity, _
                              iFileName)

            Return objResult.ToString


        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        Finally

        End Try

    End Function
    Sub WriteINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iNewString As String, ByVal iFileName As String)
        Try
            WritePrivateProfileString(iSection, iKeyName, iNewString, iFileName)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when a file exists at exactly the given path.
    ''' </summary>
    Function CheckIni(ByVal iFileName As String) As Boolean
        If My.Computer.FileSystem.FileExists(iFileName) Then
            Return (True)
        Else
            Return (False)
        End If
    End Function
End Module
