Imports System.IO

Public Class phonebook

    Private Sub phonebook_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        MainForm.loadBook.PerformClick()

    End Sub


    Private Sub phonebook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' EXCEPTIONAL HANDLING OF ERRORS
        On Error GoTo ErrorTrap

        '===============READING CSV FILE=====================================
        Dim reader As New StreamReader("C:\powerdialer\phonebooks\phonebook1.csv")
        Dim contents As String = ""
        While reader.Peek() >= 0
            contents &= reader.ReadLine & vbNewLine
        End While

        '===============SETTING UP LISTVIEW===================================
        With lsv
            ' Clear also removes the columns, so they are added again here. Without it each load
            ' would duplicate them.
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            ' This replaces the designer's single-select setting. Remove deletes every selected
            ' row, while edit replaces the last, whose values the boxes hold.
            .MultiSelect = True
            .Columns.Add("Last Name", 100, HorizontalAlignment.Left)
            .Columns.Add("First Name", 100, HorizontalAlignment.Left)
            .Columns.Add("Work", 100, HorizontalAlignment.Right)
            .Columns.Add("Mobile", 100, HorizontalAlignment.Right)
            .Columns.Add("Home", 100, HorizontalAlignment.Right)
            .Columns.Add("Other", 100, HorizontalAlignment.Right)
            .Columns.Add("Email", 100, HorizontalAlignment.Left)
            .Columns.Add("Rec", 10, HorizontalAlignment.Left)

        End With

        '===============PLACE VALUES IN LISTVIEW=============================
        On Error Resume Next

        Dim records() As String
        records = Split(contents, vbNewLine)

        Dim i As Integer
        ' The text always ends with a line break, so Split leaves an empty last element. Stopping
        ' at UBound - 1 skips it: two lines give three elements, indexes 0 to 1.
        For i = 0 To UBound(records) - 1
            Dim info() As String
            info = Split(records(i), ",")

            ' Each comma-separated field becomes one column, in file order. A comma inside a value
            ' shifts every later column to the right.
            Dim lvItem As New ListViewItem(info, 2)

            ' Stripes follow file order. The grid sorts by the first column, so on screen they may
            ' not alternate.
            If i / 2 <> Int(i / 2) Then
                lvItem.BackColor = Color.Lavender
            Else
                lvItem.BackColor = Color.White
            End If


            lsv.Items.Add(lvItem)
        Next i
        lsv.Sort()

        reader.Close()


' This is reached on success and when opening the file fails, so the window is made topmost either
' way. A file that is there but cannot be read is reported, since a save would overwrite it.
ErrorTrap:
        If Err.Number <> 0 And File.Exists("C:\powerdialer\phonebooks\phonebook1.csv") Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Load Error")
        Me.TopMost = True
    End Sub

    ' SAVE THE FILE TO DISK ' TEST SAVING IT OUT AS A COMMA DELIMITED:
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        editRecCmd.Enabled = False
        removeItem.Enabled = False
        ' Clears the add/edit mode so a later panel save is treated as a new entry.
        doWhatTxT.Text = ""
        On Error GoTo ErrorTrap

        '// DUMP THE CONTENTS OF THE LISTVIEW TO A
        '// COMMA-DELIMITED TEXT FILE

        '// NEED IMPORTS SYSTEM.IO AT THE TOP OF THE FILE!
        '// THIS ROUTINE IS TO SAVE DATA ONLY

        Using writer As New StreamWriter("C:\powerdialer\phonebooks\phonebook1.csv")

            ' // LOOP THROUGH EACH ITEM IN THE LIST, BUILDING A
            ' // LINE OF COMMA-DELIMITED DATA BASED ON EACH SUBITEM
            Dim i As ListViewItem
            For Each i In lsv.Items

                Dim line As String = ""

                ' // LOOP THROUGH EACH OF THE SUBITEMS
                Dim s As ListViewItem.ListViewSubItem
                For Each s In i.SubItems
                    ' Every subitem is written, including Rec. Both readers split on every comma,
                    ' so a comma inside a value is written as a semicolon.
                    line &= Replace(s.Text, ",", ";") & ","
                Next

                ' // STRIP THE LAST COMMA (",") FROM THE LINE
                line = line.Remove(line.Length - 1, 1)

                ' // WRITE THE LINE
                writer.WriteLine(line)
            Next

        End Using


        ' Reloading re-reads what was just written and resets the stripes. An error while writing
        ' jumps past this and is shown.
        LoadUpdate.PerformClick()
        Exit Sub

ErrorTrap:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Save Error")
    End Sub

    ''' <summary>
    ''' A file that cannot be opened is reported and the list is left as it was.
    ''' </summary>
    Private Sub LoadUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadUpdate.Click
        '===============READING CSV FILE=====================================
        On Error GoTo ErrorTrap

        Dim reader As New StreamReader("C:\powerdialer\phonebooks\phonebook1.csv")
        Dim contents As String = ""
        While reader.Peek() >= 0
            contents &= reader.ReadLine & vbNewLine
        End While

        '===============SETTING UP LISTVIEW===================================
        With lsv
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            .LabelEdit = True
            .MultiSelect = True
            .Columns.Add("Last Name", 100, HorizontalAlignment.Left)
            .Columns.Add("First Name", 100, HorizontalAlignment.Left)
            .Columns.Add("Work", 100, HorizontalAlignment.Right)
            .Columns.Add("Mobile", 100, HorizontalAlignment.Right)
            .Columns.Add("Home", 100, HorizontalAlignment.Right)
            .Columns.Add("Other", 100, HorizontalAlignment.Right)
            .Columns.Add("Email", 100, HorizontalAlignment.Left)
            .Columns.Add("Rec", 10, HorizontalAlignment.Left)

        End With

        '===============PLACE VALUES IN LISTVIEW=============================
        On Error Resume Next
        Dim records() As String
        records = Split(contents, vbNewLine)

        Dim i As Integer
        For i = 0 To UBound(records) - 1
            Dim info() As String
            info = Split(records(i), ",")

            Dim lvItem As New ListViewItem(info, 2)

            If i / 2 <> Int(i / 2) Then
                lvItem.BackColor = Color.Lavender
            Else
                lvItem.BackColor = Color.White
            End If


            lsv.Items.Add(lvItem)
        Next i
        lsv.Sort()

        reader.Close()
        Exit Sub

ErrorTrap:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Load Error")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tempItem As ListViewItem
        Dim i As Integer
        Dim newItem As ListViewItem
        ' An empty last name only closes the panel and nothing is saved.
        If TextBox1.Text = "" Then
            Panel1.Visible = False

        ElseIf doWhatTxT.Text = "E" And lsv.SelectedItems.Count > 0 Then

            ' Mode E is set only by the edit button, which is enabled while a row is selected; a row
            ' deselected since then leaves nothing to replace, and the boxes are saved as a new
            ' entry below. The boxes hold the last selected row, so that row is the one replaced.
            tempItem = lsv.SelectedItems(lsv.SelectedItems.Count - 1)
            i = tempItem.Index
            ' The replacement has seven fields, so the Rec value is not carried over.
            newItem = New ListViewItem(TextBox1.Text, 0)
            newItem.SubItems.Add(TextBox2.Text)
            newItem.SubItems.Add(TextBox3.Text)
            newItem.SubItems.Add(TextBox4.Text)
            newItem.SubItems.Add(TextBox5.Text)
            newItem.SubItems.Add(TextBox6.Text)
            newItem.SubItems.Add(TextBox7.Text)
            ' Removing a selected row refills the boxes from the rows still selected, so the boxes
            ' are read first.
            tempItem.Remove()
            lsv.Items.AddRange(New ListViewItem() {newItem})
            Panel1.Visible = False
            ' Saving writes the file and then reloads the grid.
            Button7.PerformClick()

        Else
            tempItem = New ListViewItem(TextBox1.Text, 0)
            tempItem.SubItems.Add(TextBox2.Text)
            tempItem.SubItems.Add(TextBox3.Text)
            tempItem.SubItems.Add(TextBox4.Text)
            tempItem.SubItems.Add(TextBox5.Text)
            tempItem.SubItems.Add(TextBox6.Text)
            tempItem.SubItems.Add(TextBox7.Text)
            lsv.Items.AddRange(New ListViewItem() {tempItem})
            Panel1.Visible = False
            Button7.PerformClick()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        doWhatTxT.Text = "N"
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        Panel1.Visible = True

        editRecCmd.Enabled = False
        removeItem.Enabled = False

    End Sub

    Private Sub editRecCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editRecCmd.Click
        Panel1.Visible = True
        doWhatTxT.Text = "E"

    End Sub

    Private Sub lsv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsv.SelectedIndexChanged

        Dim cols As Integer = 0
        Dim lItem As ListViewItem
        Dim colItemText As String = ""
        Dim i As Integer = 0

        editRecCmd.Enabled = lsv.SelectedItems.Count > 0
        removeItem.Enabled = True

        ' With the eight columns this is 7. Subitems 1 to 6 fill TextBox2 to TextBox7, and subitem
        ' 7 (Rec) is read but not shown.
        cols = (lsv.Columns.Count) - 1
        If cols < 1 Then
            cols = 1
        End If

        Try
            With lsv

                ' With several rows selected, the boxes end up holding the last one.
                For Each lItem In .SelectedItems
                    colItemText = lItem.Text
                    TextBox1.Text = colItemText

                    ' A row with fewer fields leaves the remaining boxes empty.
                    For i = 1 To cols
                        If i < cols Then
                            colItemText = If(i < lItem.SubItems.Count, lItem.SubItems(i).Text, "")
                            If i = 1 Then
                                TextBox2.Text = colItemText
                            End If
                            If i = 2 Then
                                TextBox3.Text = colItemText
                            End If
                            If i = 3 Then
                                TextBox4.Text = colItemText
                            End If
                            If i = 4 Then
                                TextBox5.Text = colItemText
                            End If
                            If i = 5 Then
                                TextBox6.Text = colItemText
                            End If
                            If i = 6 Then
                                TextBox7.Text = colItemText
                            End If

                        Else
                            colItemText = If(i < lItem.SubItems.Count, lItem.SubItems(i).Text, "")
                        End If

                    Next

                    colItemText = ""

                Next

            End With
            Exit Sub


        Catch ex As Exception
        End Try

    End Sub

    Private Sub removeItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeItem.Click

        For Each nextItem As ListViewItem In lsv.SelectedItems
            'select an item and press this button to remove it
            lsv.Items.Remove(nextItem)

        Next

        ' Removal is written to the file at once.
        Button7.PerformClick()

    End Sub

    Private Sub CloseForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseForm.Click
        ' Dispose raises Disposed, which clicks loadBook a second time.
        MainForm.loadBook.PerformClick()
        Me.Dispose()
    End Sub

End Class
