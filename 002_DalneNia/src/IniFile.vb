' Reads and writes single keys in INI-style files through the Windows kernel32 profile functions,
' and reports whether a file exists. Form1 uses these calls to load its phone and group values and
' to save the group.
Imports System.Runtime.InteropServices

Module IniFile
    Public Declare Function WritePrivateProfileString Lib "kernel32" _
    Alias "WritePrivateProfileStringA" (ByVal lpApplicationname As String, _
    ByVal lpKeyname As String, ByVal lpString As String, _
    ByVal lpFileName As String) As Int32


    Public Declare Auto Function GetPrivateProfileString Lib "kernel32" ( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As System.Text.StringBuilder, _
        ByVal nSize As Int32, _
        ByVal lpFileName As String) As Int32


    ''' <summary>
    ''' A missing file or key returns the "" default, not an error, so callers get an empty string.
    ''' </summary>
    Function ReadINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iFileName As String)
        ' GetPrivateProfileString fills this 1024-character buffer, so longer values come back cut
        ' short.
        Dim SB As New System.Text.StringBuilder(1024)
        Try


            ' The count of copied characters is ignored; only the buffer text is returned.
            GetPrivateProfileString(iSection, iKeyName, "", SB, SB.Capacity, iFileName)
            Return SB.ToString()
        Catch e As Exception
            MsgBox(e.Message)
            ' After the message, the caller receives Nothing instead of a string.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' The write creates the file, section or key if it is missing.
    ''' </summary>
    Public Sub WriteINI(iSection As String, iKeyName As String, iNewString As String, ByVal iFileName As String)
        Try


            ' Failure returns zero rather than raising, so it is shown here.
            If WritePrivateProfileString(iSection, iKeyName, iNewString, iFileName) = 0 Then MsgBox("Could not save " & iKeyName & " to " & iFileName)
        Catch e As Exception
            MsgBox(e.Message)
        End Try
    End Sub

    Function CheckIni(ByVal iFileName As String) As Boolean

        If My.Computer.FileSystem.FileExists(iFileName) Then
            Return True
        Else
            Return False
        End If
    End Function
End Module
