' Wraps the kernel32 private-profile functions so callers can read and write single keys in an INI
' file by section and key name. ReadINI and WriteINI show exceptions in a message box instead of
' passing them on, and CheckIni only tests that the file exists.
Imports System.Runtime.InteropServices
Imports System.Text

Module IniFile
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" _
    (ByVal lpApplicationname As String, ByVal lpKeyname As String, ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

    Declare Auto Function GetPrivateProfileString Lib "kernel32" _
    (ByVal lpAppName As String, _
    ByVal lpKeyName As String, ByVal lpDefault As String, _
    ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' No return type is declared, so the result is an Object holding the key's text, or an empty
    ''' string when the key or file is absent.
    ''' </summary>
    Function ReadINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iFileName As String)

        Try
            Dim buffer As StringBuilder
            ' The capacity counts the terminating null, so values longer than 1023 characters come
            ' back truncated.
            buffer = New StringBuilder(1024)
            GetPrivateProfileString(iSection, iKeyName, "", buffer, buffer.Capacity, iFileName)

            ReadINI = buffer.ToString

        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try


    End Function

    Sub WriteINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iNewString As String, ByVal iFileName As String)

        Try
            WritePrivateProfileString(iSection, iKeyName, iNewString, iFileName)

        Catch ex As Exception
            MsgBox(ex.Message)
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
