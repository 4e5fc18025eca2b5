' Moves the contents of list boxes, a combo box, text boxes and a rich text box to and from text
' files, with one item per line for lists. Paths are built either from a fixed folder or the
' application's startup folder plus a name and extension, or they come from a file or folder
' dialog shown to the user. Most routines catch exceptions and show the message instead of raising
' them. LoadComboBox drops them silently, FileExist turns them into False, and RemoveDupes treats
' an error as the end of its scan.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System
Imports System.Windows.Forms
Imports System.IO

Module modLoadSave
    ''' <summary>
    ''' Appends each trimmed line of the file to the list without clearing items already there. Name
    ''' and extension are joined directly, so FileType must include the dot, e.g. "numbers" and
    ''' ".txt" give c:\powerdialer\bin\numbers.txt.
    ''' </summary>
    Public Sub LoadListBox(ByVal Listbox As ListBox, ByVal FileName As String, ByVal FileType As String)

        Try

            Dim filecontents As StreamReader
            Dim curdir As String
            Dim localfile As String
            curdir = "c:\powerdialer\bin"
            localfile = curdir & "\" & FileName & FileType

            filecontents = My.Computer.FileSystem.OpenTextFileReader(localfile)

            ' Peek returns -1 at end of stream, so an empty file adds nothing.
            Do While filecontents.Peek > -1
                Listbox.Items.Add(Trim$(filecontents.ReadLine))
            Loop

            filecontents.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Load Error")
        End Try

    End Sub
    ''' <summary>
    ''' Same as LoadListBox, but the file is read from the logs folder.
    ''' </summary>
    Public Sub LoadListBoxLog(ByVal Listbox As ListBox, ByVal FileName As String, ByVal FileType As String)

        Try

            Dim filecontents As StreamReader
            Dim curdir As String
            Dim localfile As String
            curdir = "c:\powerdialer\logs"
            localfile = curdir & "\" & FileName & FileType

            filecontents = My.Computer.FileSystem.OpenTextFileReader(localfile)

            Do While filecontents.Peek > -1
                Listbox.Items.Add(Trim$(filecontents.ReadLine))
            Loop

            filecontents.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Load Error")
        End Try

    End Sub

    ''' <summary>
    ''' Writes every item on its own line to a file in the startup folder. AppendTo True adds after
    ''' the existing contents, and False replaces the file.
    ''' </summary>
    Public Sub SaveListBox(ByVal Listbox As ListBox, ByVal FileName As String, ByVal FileType As String, ByVal AppendTo As Boolean)

        Try
            Dim filecontents As StreamWriter
            Dim curdir As String
            Dim localfile As String
            Dim outline As String
            Dim i As Integer
            curdir = Application.StartupPath
            localfile = curdir & "\" & FileName & FileType

            filecontents = My.Computer.FileSystem.OpenTextFileWriter(localfile, AppendTo)

            For i = 0 To Listbox.Items.Count - 1

                ' Assigning to a String converts each item implicitly.
                outline = Listbox.Items(i)

                filecontents.WriteLine(outline)

            Next i

            filecontents.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Error")
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the text box contents with the whole file. If the file is missing, a message is
    ''' shown and the text is left unchanged.
    ''' </summary>
    Public Sub LoadTextBox(ByVal TextBox As TextBox, ByVal FileName As String, ByVal FileType As String)

        Try

            Dim curdir As String
            Dim localfile As String
            curdir = Application.StartupPath
            localfile = curdir & "\" & FileName & FileType
            If Not System.IO.File.Exists(localfile) Then
                MsgBox("No File Found", MsgBoxStyle.Exclamation, "Load Error")
            Else
                TextBox.Text = System.IO.File.ReadAllText(localfile)
                ' FileClose with no arguments closes files opened through the Visual Basic
                ' FileOpen functions, while ReadAllText opens and closes its own file.
                FileClose()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Load Error")
        End Try

    End Sub
    ''' <summary>
    ''' Works like LoadListBox but fills a combo box, and any error is ignored, so a missing file
    ''' leaves the box as it was with no message.
    ''' </summary>
    Public Sub LoadComboBox(ByVal Combobox As ComboBox, ByVal FileName As String, ByVal FileType As String)

        Try

            Dim filecontents As StreamReader
            Dim curdir As String
            Dim localfile As String
            curdir = "c:\powerdialer\bin"
            localfile = curdir & "\" & FileName & FileType

            filecontents = My.Computer.FileSystem.OpenTextFileReader(localfile)

            Do While filecontents.Peek > -1
                Combobox.Items.Add(Trim$(filecontents.ReadLine))
            Loop

            filecontents.Close()

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Writes the text exactly as it is, with no newline added. Append chooses between adding to
    ''' the file and overwriting it.
    ''' </summary>
    Public Sub SaveTextBox(ByVal TextBox As TextBox, ByVal FileName As String, ByVal FileType As String, ByVal Append As Boolean)

        Dim filecontents As String
        Dim curdir As String
        Dim localfile As String
        filecontents = TextBox.Text

        Try
            curdir = Application.StartupPath
            localfile = curdir & "\" & FileName & FileType
            My.Computer.FileSystem.WriteAllText(localfile, filecontents, Append)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Error")
        End Try

    End Sub

    ''' <summary>
    ''' Saves as plain text, so formatting is dropped. Cancelling the dialog does nothing.
    ''' </summary>
    Public Sub SaveRTB(ByVal RTB As RichTextBox)

        Dim temptext As String
        Dim SaveDialog1 As New SaveFileDialog
        Try
            SaveDialog1.Title = "Save RichText."
            SaveDialog1.Filter = "Text File | *.txt"

            If SaveDialog1.ShowDialog() = DialogResult.OK Then
                temptext = SaveDialog1.FileName
                RTB.SaveFile(temptext, RichTextBoxStreamType.PlainText)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Error")
        End Try

    End Sub
    ''' <summary>
    ''' Writes the text followed by a CRLF, so repeated appends start each save on a new line.
    ''' </summary>
    Public Sub SFDSaveTextBox(ByVal Textbox As TextBox, ByVal AppendTo As Boolean)

        Dim SaveFileDialog1 As New SaveFileDialog
        Dim Template As String
        Template = Textbox.Text
        Try
            SaveFileDialog1.Title = "Save Text File"
            SaveFileDialog1.Filter = "Text File | *.txt"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim ior As IO.StreamWriter
                ' The second argument selects append (True) or overwrite (False).
                ior = New IO.StreamWriter(SaveFileDialog1.FileName, AppendTo)
                ior.Write(Template)
                ior.Write(vbCrLf)
                ior.Flush()
                ior.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Error")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the chosen file's contents to the end of the existing text rather than replacing it.
    ''' </summary>
    Public Sub OFDLoadTextBox(ByVal Textbox As TextBox)

        Dim OpenFileDialog1 As New OpenFileDialog

        Try
            OpenFileDialog1.Title = "Load Text File"
            OpenFileDialog1.Filter = "Text Files | *.txt"


            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim ior As System.IO.StreamReader
                ior = My.Computer.FileSystem.OpenTextFileReader(OpenFileDialog1.FileName)

                ' ReadToEnd consumes the rest of the stream, so the body runs once for a non-empty
                ' file and not at all for an empty one.
                While Not ior.EndOfStream

                    Textbox.Text = Textbox.Text & ior.ReadToEnd()

                End While

                ior.Close()

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Load Error")
        End Try


    End Sub

    ''' <summary>
    ''' WriteLine writes each item object in its text form, one per line.
    ''' </summary>
    Public Sub SFDSaveListBox(ByVal Listbox As ListBox, ByVal AppendTo As Boolean)


        Dim SaveFileDialog1 As New SaveFileDialog
        Try
            SaveFileDialog1.Title = "Save List"
            SaveFileDialog1.Filter = "Text File | *.txt"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim ior As IO.StreamWriter
                ior = New IO.StreamWriter(SaveFileDialog1.FileName, AppendTo)
                Dim i As Integer
                For i = 0 To Listbox.Items.Count - 1
                    ior.WriteLine(Listbox.Items(i))
                Next i
                ior.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Error")
        End Try

    End Sub

    ''' <summary>
    ''' Appends trimmed lines, like LoadListBox, but from a file the user picks.
    ''' </summary>
    Public Sub OFDLoadListBox(ByVal Listbox As ListBox)

        Dim OpenFileDialog1 As New OpenFileDialog

        Try
            OpenFileDialog1.Title = "Load List"
            OpenFileDialog1.Filter = "Text Files | *.txt"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim ior As System.IO.StreamReader
                ior = My.Computer.FileSystem.OpenTextFileReader(OpenFileDialog1.FileName)
                While ior.Peek > -1
                    Listbox.Items.Add(Trim$(ior.ReadLine))
                End While
                ior.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Load Error")
        End Try


    End Sub

    ''' <summary>
    ''' Looks only in the startup folder. An exception gives False, the same as a missing file.
    ''' </summary>
    Public Function FileExist(ByVal FileName As String, ByVal FileType As String) As Boolean

        Dim localfile As String

        Try
            localfile = Application.StartupPath & "\" & FileName & FileType
            If System.IO.File.Exists(localfile) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sorting brings equal items next to each other, so the scan only compares neighbours. On a
    ''' match it removes the second item and compares again. Otherwise it moves on. Example: sorted
    ''' [a, a, b] removes index 1 to give [a, b], then a and b differ and counter becomes 1 with
    ''' nextitem 2. Reading index 2 then raises, which jumps to finish and reports 1 removed.
    ''' </summary>
    Public Sub RemoveDupes(ByVal listbox As ListBox, ByVal IsCaseSensitive As Boolean)

        Dim counter As Integer
        Dim nextitem As Integer
        Dim item1 As String
        Dim item2 As String
        Dim originalcount As String
        ' An empty list only beeps and returns, with no summary message.
        If listbox.Items.Count = 0 Then
            Beep()
            Exit Sub
        End If

        'list has to be sorted
        If listbox.Sorted = False Then
            listbox.Sorted = True
        End If

        ' From here on, any error jumps to finish. This is how the scan usually ends, when
        ' nextitem passes the last index. A single-item list goes there on the first read.
        On Error GoTo finish
        counter = 0
        nextitem = 1
        ' Stored as text and converted back to a number by the subtraction at finish.
        originalcount = listbox.Items.Count

        Do
            item1 = listbox.Items.Item(counter)
            item2 = listbox.Items.Item(nextitem)

            If IsCaseSensitive = True Then
                If item1 = item2 Then
                    listbox.Items.RemoveAt(nextitem)
                Else
                    counter = counter + 1
                    nextitem = counter + 1
                End If
            ElseIf IsCaseSensitive = False Then
                ' LCase on both sides makes, for example, "Smith" and "SMITH" count as duplicates.
                If LCase(item1) = LCase(item2) Then
                    listbox.Items.RemoveAt(nextitem)
                Else
                    counter = counter + 1
                    nextitem = counter + 1
                End If
            End If
            listbox.Refresh()
        Loop Until counter = listbox.Items.Count

finish:
        ' For example, 10 items before and 7 after report 3 removed.
        originalcount = originalcount - listbox.Items.Count
        ' Turning Sorted off does not bring back the earlier order, so the items stay sorted.
        listbox.Sorted = False
        MsgBox("Dupes Removed: " & originalcount & vbCrLf & vbCrLf & "Total List Count: " & listbox.Items.Count, MsgBoxStyle.Information, "Removed Duplicates.")


    End Sub

    ''' <summary>
    ''' Puts the full path of the chosen file into the text box, with the dialog starting in the
    ''' messages folder. Cancelling leaves the text unchanged.
    ''' </summary>
    Public Sub GetFilePath(ByVal TextBox As TextBox)

        Dim OpenFileDialog1 As New OpenFileDialog
        Dim FilePath As String

        Try
            OpenFileDialog1.Title = "Get File Path"
            OpenFileDialog1.Filter = "File | *.*"
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = "c:\powerdialer\messages\"
            OpenFileDialog1.Multiselect = False

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FilePath = System.IO.Path.GetFullPath(OpenFileDialog1.FileName)
                TextBox.Text = FilePath


            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Load Error")
        End Try


    End Sub

    ''' <summary>
    ''' FileType is a search pattern such as "*.wav". Only files directly in the chosen folder are
    ''' matched, not those in subfolders, and their full paths are appended to the list.
    ''' </summary>
    Public Sub LoadFolder(ByVal Listbox As ListBox, ByVal FileType As String)

        Dim SelectedFolder As New FolderBrowserDialog
        Try
            SelectedFolder.Description = "Select Folder to Load Contents"
            SelectedFolder.SelectedPath = "c:\"
            ' With the root at My Computer, every drive can be browsed, and c:\ is preselected.
            SelectedFolder.RootFolder = Environment.SpecialFolder.MyComputer


            If SelectedFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim Dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(SelectedFolder.SelectedPath)
                Dim f() As System.IO.FileInfo
                Dim k As System.IO.FileInfo
                f = Dir.GetFiles(FileType)
                For Each k In f
                    Listbox.Items.Add(k.FullName)
                Next

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Error")
        End Try

    End Sub

End Module
