Imports System.IO
Imports System.Net

''' <summary>
''' Form1 holds one lead at a time. Form1_Load fills the boxes from two files under
''' c:\powerdialer\bin. Button6, which Timer1 also fires once, builds the Leads XML into TextBox1.
''' Button4 posts that text and replaces it with a status message, so Button6 must run before
''' Button4.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Sends POST to URL as a form-urlencoded body and returns the whole response body as text,
    ''' without following redirects.
    ''' </summary>
    Public Function postData(ByRef URL As String, ByRef POST As String)


        Dim request As Net.HttpWebRequest = HttpWebRequest.Create(URL)

        request.ContentType = "application/x-www-form-urlencoded"
        MsgBox(POST)
        ' ContentLength counts characters, and it matches the bytes written below because ASCII
        ' encoding gives one byte per character, with any non-ASCII character becoming '?'.
        request.ContentLength = POST.Length
        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim requestStream As Stream = request.GetRequestStream()
        Dim postBuffer As Byte() = System.Text.Encoding.ASCII.GetBytes(POST)
        requestStream.Write(postBuffer, 0, postBuffer.Length)
        requestStream.Close()
        Dim response As Net.HttpWebResponse = request.GetResponse()

        Dim responseStream As Stream = response.GetResponseStream()
        Dim reader As StreamReader = New StreamReader(responseStream)
        postData = reader.ReadToEnd()
        response.Close()
    End Function
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With Resume Next, a failing read skips only its own assignment, so a missing file or a
        ' bad autoclose value leaves those boxes with their designer values while loading carries
        ' on.
        On Error Resume Next
        Dim settingsFile = "c:\powerdialer\bin\zohoapi.ini"
        TextBox2.Text = ReadINI("System", "token", settingsFile)
        TextBox3.Text = ReadINI("System", "user", settingsFile)
        TextBox4.Text = ReadINI("System", "password", settingsFile)
        ' The autoclose value is the CheckState saved by CheckBox1_Click, converted back
        ' implicitly: 0 is unchecked and 1 is checked.
        CheckBox1.CheckState = ReadINI("System", "autoclose", settingsFile)

        Dim leadFile = "c:\powerdialer\bin\apilead.txt"
        ' Each [Data] key fills one box, and Button6 reads the same boxes, so a key added here
        ' must also be placed into the XML there.
        acc.Text = ReadINI("Data", "ACCOUNT", leadFile)
        com.Text = ReadINI("Data", "COMPANY", leadFile)
        fn.Text = ReadINI("Data", "FIRSTNAME", leadFile)
        ln.Text = ReadINI("Data", "LASTNAME", leadFile)
        con.Text = ReadINI("Data", "CONTACT", leadFile)
        ad1.Text = ReadINI("Data", "ADDRESS1", leadFile)
        city.Text = ReadINI("Data", "CITY", leadFile)
        st.Text = ReadINI("Data", "STATE", leadFile)
        zip.Text = ReadINI("Data", "ZIP", leadFile)
        last.Text = ReadINI("Data", "LASTRESULT", leadFile)
        p1.Text = ReadINI("Data", "PHONE1", leadFile)
        p2.Text = ReadINI("Data", "PHONE2", leadFile)
        p3.Text = ReadINI("Data", "PHONE3", leadFile)
        web.Text = ReadINI("Data", "WEBSITE", leadFile)
        email.Text = ReadINI("Data", "EMAIL", leadFile)
        title.Text = ReadINI("Data", "TITLE", leadFile)
        fax.Text = ReadINI("Data", "FAX", leadFile)
        note.Text = ReadINI("Data", "NOTE", leadFile)
        u1.Text = ReadINI("Data", "USERFIELD1", leadFile)
        u2.Text = ReadINI("Data", "USERFIELD2", leadFile)
        u3.Text = ReadINI("Data", "USERFIELD3", leadFile)
        u4.Text = ReadINI("Data", "USERFIELD4", leadFile)
        u5.Text = ReadINI("Data", "USERFIELD5", leadFile)
        u6.Text = ReadINI("Data", "USERFIELD6", leadFile)
        u7.Text = ReadINI("Data", "USERFIELD7", leadFile)
        u8.Text = ReadINI("Data", "USERFIELD8", leadFile)
        u9.Text = ReadINI("Data", "USERFIELD9", leadFile)
        u10.Text = ReadINI("Data", "USERFIELD10", leadFile)
        l1.Text = ReadINI("Data", "USER1", leadFile)
        l2.Text = ReadINI("Data", "USER2", leadFile)
        l3.Text = ReadINI("Data", "USER3", leadFile)
        l4.Text = ReadINI("Data", "USER4", leadFile)
        l5.Text = ReadINI("Data", "USER5", leadFile)
        l6.Text = ReadINI("Data", "USER6", leadFile)
        l7.Text = ReadINI("Data", "USER7", leadFile)
        l8.Text = ReadINI("Data", "USER8", leadFile)
        l9.Text = ReadINI("Data", "USER9", leadFile)
        l10.Text = ReadINI("Data", "USER10", leadFile)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' quote holds one double-quote character, because a doubled quote inside a VB string
        ' literal stands for a single one.
        Dim quote = """"
        ' Every field is written as <FL val="Name">value</FL>, and SecurityElement.Escape turns &,
        ' <, >, " and ' into entities, so typed text such as A & B becomes A &amp; B and cannot
        ' break the XML.
        Dim leadStart = "<Leads><row no=" & quote & "1" & quote & "><FL val=" & quote & "Lead Source" & quote & ">Dolphin Api</FL><FL val=" & quote & "Company" & quote & ">" & SecurityElement.Escape(com.Text) & "</FL>"
        Dim nameFields = "<FL val=" & quote & "First Name" & quote & ">" & SecurityElement.Escape(fn.Text) & "</FL><FL val=" & quote & "Last Name" & quote & ">" & SecurityElement.Escape(ln.Text) & "</FL><FL val=" & quote & "Email" & quote & ">" & SecurityElement.Escape(email.Text) & "</FL>"
        Dim titleAndPhoneFields = "<FL val=" & quote & "Title" & quote & ">" & SecurityElement.Escape(title.Text) & "</FL><FL val=" & quote & "Phone" & quote & ">" & SecurityElement.Escape(p1.Text) & "</FL><FL val=" & quote & "Home Phone" & quote & ">" & SecurityElement.Escape(p2.Text) & "</FL>"
        Dim otherPhoneFields = "<FL val=" & quote & "Other Phone" & quote & ">" & SecurityElement.Escape(p3.Text) & "</FL><FL val=" & quote & "Fax" & quote & ">" & SecurityElement.Escape(fax.Text) & "</FL><FL val=" & quote & "Mobile" & quote & ">" & SecurityElement.Escape(p2.Text) & "</FL><FL val=" & quote & "Lead Status" & quote & ">" & SecurityElement.Escape(last.Text) & "</FL>"
        Dim addressFields = "<FL val=" & quote & "City" & quote & ">" & SecurityElement.Escape(city.Text) & "</FL><FL val=" & quote & "Street" & quote & ">" & SecurityElement.Escape(ad1.Text) & "</FL><FL val=" & quote & "State" & quote & ">" & SecurityElement.Escape(st.Text) & "</FL><FL val=" & quote & "Zip Code" & quote & ">" & SecurityElement.Escape(zip.Text) & "</FL>"
        ' Country is always sent as a single space and Industry as empty, so both elements are
        ' present with no real value.
        Dim detailFields = "<FL val=" & quote & "Country" & quote & "> </FL><FL val=" & quote & "Website" & quote & ">" & SecurityElement.Escape(web.Text) & "</FL><FL val=" & quote & "Industry" & quote & "></FL><FL val=" & quote & "Description" & quote & ">" & SecurityElement.Escape(note.Text) & "</FL>"
        ' Both name and content come from the form here: the values loaded from USER1 to USER10
        ' become the val attributes, and those from USERFIELD1 to USERFIELD10 become the matching
        ' contents, pair by pair.
        Dim customFields = "<FL val=" & quote & SecurityElement.Escape(l1.Text) & quote & ">" & SecurityElement.Escape(u1.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l2.Text) & quote & ">" & SecurityElement.Escape(u2.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l3.Text) & quote & ">" & SecurityElement.Escape(u3.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l4.Text) & quote & ">" & SecurityElement.Escape(u4.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l5.Text) & quote & ">" & SecurityElement.Escape(u5.Text) & "</FL>"
        Dim moreCustomFields = "<FL val=" & quote & SecurityElement.Escape(l6.Text) & quote & ">" & SecurityElement.Escape(u6.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l7.Text) & quote & ">" & SecurityElement.Escape(u7.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l8.Text) & quote & ">" & SecurityElement.Escape(u8.Text) & "</FL>"
        Dim lastCustomFields = "<FL val=" & quote & SecurityElement.Escape(l9.Text) & quote & ">" & SecurityElement.Escape(u9.Text) & "</FL><FL val=" & quote & SecurityElement.Escape(l10.Text) & quote & ">" & SecurityElement.Escape(u10.Text) & "</FL>"
        Dim leadEnd = "</row></Leads>"

        ' TextBox1 is the hand-off to Button4_Click, which posts exactly this text, so any edit
        ' made in the box before sending is what the server receives.
        TextBox1.Text = leadStart & nameFields & titleAndPhoneFields & otherPhoneFields & addressFields & detailFields & customFields & moreCustomFields & lastCustomFields & leadEnd
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim settingsFile = "c:\powerdialer\bin\zohoapi.ini"
        ' The keys match those Form1_Load reads, so the saved values reappear on the next start.
        WriteINI("System", "token", TextBox2.Text, settingsFile)
        WriteINI("System", "user", TextBox3.Text, settingsFile)
        WriteINI("System", "password", TextBox4.Text, settingsFile)
        MsgBox("Zoho token saved.")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        ' Any runtime error from here on jumps to failed and shows the generic error text,
        ' including a network failure or a reply the parsing below cannot handle.
        On Error GoTo failed

        Dim url = "https://crm.zoho.com/crm/private/xml/Leads/insertRecords?newFormat=1&authtoken=" & TextBox2.Text
        ' apiurl in [System] of the INI, when set, takes the place of the CRM's scheme and host
        ' (for example http://127.0.0.1:8080 for the stubs/crmapi stand-in).
        Dim apiurl As String = ReadINI("System", "apiurl", "c:\powerdialer\bin\zohoapi.ini")
        ' Replace with start 1 and count 1 swaps only the first occurrence of the host and keeps
        ' the rest of the URL, token included.
        If apiurl <> "" Then url = Replace(url, "https://crm.zoho.com", apiurl, 1, 1)
        ' The XML is URL-encoded so its <, > and & survive as one xmlData form value, and the
        ' encoded text is plain ASCII, so post.Length equals the byte count written below.
        Dim post = "&scope=" & "crmapi" & "&xmlData=" & WebUtility.UrlEncode(TextBox1.Text)


        Dim request As Net.HttpWebRequest = HttpWebRequest.Create(url)
        request.ContentType = "application/x-www-form-urlencoded"
        request.ContentLength = post.Length
        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim requestStream As Stream = request.GetRequestStream()
        Dim postBuffer As Byte() = System.Text.Encoding.ASCII.GetBytes(post)
        requestStream.Write(postBuffer, 0, postBuffer.Length)
        requestStream.Close()
        Dim response As Net.HttpWebResponse = request.GetResponse()

        Dim responseStream As Stream = response.GetResponseStream()
        Dim reader As StreamReader = New StreamReader(responseStream)


        TextBox1.Text = reader.ReadToEnd()
        response.Close()

        Dim hdr_pos As Integer
        Dim msgResult As String
        Dim msg_len As Integer

        msgResult = TextBox1.Text

        'Amend variable character as appropriate
        hdr_pos = msgResult.IndexOf("</message></") + "</message></".Length


        ' For a body ending "</message></result></response>", the text from hdr_pos up to the ">"
        ' before "</response>" is "result", and an error reply gives "error". If "></response>" is
        ' absent, msg_len is negative and Substring throws into failed.
        msg_len = msgResult.IndexOf("></response>") - hdr_pos


        TextBox1.Text = msgResult.Substring(hdr_pos, msg_len)

        ' Only the word "error", ignoring surrounding spaces, counts as failure; any other element
        ' name is reported as success.
        If Trim(TextBox1.Text) = "error" Then
            TextBox1.Text = "Error check token or data format."
        End If
        If Trim(TextBox1.Text) = "Error check token or data format." Then Exit Sub
        TextBox1.Text = "Record added."
        If TextBox1.Text = "Record added." Then
            ' Disabling Button4 after success stops the same lead from being inserted twice from
            ' this form.
            Button4.Enabled = False

        End If
        ' Autoclose acts only after a successful insert, because the failure paths leave the
        ' method earlier.
        If CheckBox1.CheckState = CheckState.Checked Then
            Me.Dispose()
        End If
        Exit Sub
failed:
        TextBox1.Text = "Error check token or data format."
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim url As String
        Dim tokenAddress As String = "https://accounts.zoho.com/apiauthtoken/nb/create?SCOPE=ZohoCRM/crmapi&EMAIL_ID="
        Dim passwordField As String = "&PASSWORD="
        Dim displayNameField As String = "&DISPLAY_NAME=dolphin"

        ' The e-mail and password are URL-encoded, so characters such as & or + in them cannot
        ' split the query string.
        url = tokenAddress & WebUtility.UrlEncode(TextBox3.Text) & passwordField & WebUtility.UrlEncode(TextBox4.Text) & displayNameField

        ' Process.Start passes the URL to the shell, which opens it with the default handler for
        ' web addresses.
        Process.Start(url)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this handler run once, so the XML is built a single
        ' time.
        Timer1.Enabled = False
        Button6.PerformClick()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        Dim settingsFile = "c:\powerdialer\bin\zohoapi.ini"
        ' The state is saved as soon as the box is clicked, so autoclose needs no separate save.
        WriteINI("System", "autoclose", CheckBox1.CheckState, settingsFile)
    End Sub

    Private Sub Label3_DoubleClick(sender As Object, e As EventArgs) Handles Label3.DoubleClick
        ' A PasswordChar of ChrW(0) turns masking off and shows the password until
        ' TabPage2_MouseMove masks it again.
        TextBox4.PasswordChar = ChrW(0)
    End Sub

    Private Sub Form1_Move(sender As Object, e As EventArgs) Handles MyBase.Move

    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub TabPage2_MouseMove(sender As Object, e As MouseEventArgs) Handles TabPage2.MouseMove
        ' Any mouse movement over this tab page restores the mask, undoing the reveal from
        ' Label3's double-click.
        TextBox4.PasswordChar = "*"
    End Sub
End Class
