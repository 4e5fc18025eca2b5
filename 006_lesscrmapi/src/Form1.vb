' Loads API settings (token, user, auto-close) and one lead's fields from two INI-style files into
' the form's boxes when the form opens. Button5, or the first timer tick, concatenates those boxes
' into a contact JSON string in TextBox1. Button4 then posts that text to the CRM's CreateContact
' function, both percent-escaped in the query string and as the UTF-8 body, and shows the reply.
' TextBox1 must hold the built JSON before Button4 is pressed, since Button4 sends whatever that
' box contains.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class Form1
 ''' <summary>
 ''' Posts POST as a form-urlencoded body and returns the response text. ASCII encoding gives one
 ''' byte per character, so ContentLength taken from the string length matches the bytes written.
 ''' Redirects are not followed, and MsgBox shows the body in a blocking dialog before sending.
 ''' </summary>
 Public Function postData(ByRef URL As String, ByRef POST As String) As Object
        Dim request As HttpWebRequest = WebRequest.Create(URL)
        request.ContentType = "application/x-www-form-urlencoded"
        MsgBox(POST)
        request.ContentLength = POST.Length()
        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim sendStream As Stream
        sendStream = request.GetRequestStream()
        Dim byteArray As [Byte]() = Encoding.ASCII.GetBytes(POST)
        sendStream.Write(byteArray, 0, byteArray.Length)
        sendStream.Close()
        Dim webresponse As HttpWebResponse = request.GetResponse()
        Dim sr As StreamReader = New StreamReader(webresponse.GetResponseStream())
        Dim responseText As String = sr.ReadToEnd()
        webresponse.Close()
        Return responseText
    End Function
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failing read is skipped and loading moves on to the next field; for example, CInt
        ' raises on an empty or non-numeric autoclose value, and the checkbox is then left as it
        ' was.
        On Error Resume Next
        Dim settingsFile As String
        Dim leadFile As String
        settingsFile = "c:\powerdialer\bin\lessapi.ini"
        TextBox2.Text = ReadINI("System", "token", settingsFile)
        TextBox3.Text = ReadINI("System", "user", settingsFile)
        ' CInt maps the stored number onto CheckState: 0 is unchecked, 1 checked and 2
        ' indeterminate, matching what CheckBox1_Click saves.
        CheckBox1.CheckState = CInt(ReadINI("System", "autoclose", settingsFile))
        'API Data layout
        Me.Height = 465
        ' Keys come from the Data section. The l1 to l10 boxes take the USER1 to USER10 values and
        ' the u1 to u10 boxes take USERFIELD1 to USERFIELD10; Button5 pairs them as custom-field
        ' name and value.
        leadFile = "c:\powerdialer\bin\apilead.txt"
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

    ''' <summary>
    ''' Field text is inserted verbatim between the quote pieces below, without escaping.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim today As String
        today = Format(Now, "MM-dd-yyyy")
        Dim address As String
        Dim notes As String
        Dim birthday As String
        Dim company As String
        Dim custstart As String
        Dim custend As String
        Dim custopen As String
        Dim allemail As String
        Dim custclose As String
        Dim faxlabel As String
        Dim contactlabel As String
        Dim fullname As String
        Dim listopen As String
        Dim lastlabel As String
        Dim phones As String
        ' Each piece below closes the open string and opens the next one. For example, sep is ","
        ' and colon is ":", so "CompanyName" & colon & "Acme" & sep gives CompanyName":"Acme","
        ' and leaves the next key's opening quote in place.
        Dim Qt As String = """"
        custopen = """:{"""
        Dim sep As String = ""","""
        Dim colon As String = """:"""
        listopen = """:[{"""
        lastlabel = "Last Result"
        faxlabel = "Fax"
        contactlabel = "Contact"
        Dim jobTitle As String
        Dim website As String
        Dim street As String = "0"
        ' Opens the object, e.g. {"FullName":"Jane Doe"," for first name Jane and last name Doe.
        ' Later parts start with a bare key name because the previous part supplied its opening
        ' quote.
        fullname = "{" & Qt & "FullName" & colon & fn.Text & " " & ln.Text & sep
        company = "CompanyName" & colon & com.Text & sep
        ' One-element array ending in }]," so the following key's quote is already open.
        allemail = "Email" & listopen & "Text" & colon & email.Text & sep & "Type" & colon & "Work" & Qt & "}]," & Qt
        ' Always three phone entries, even when p2 or p3 is empty.
        phones = "Phone" & listopen & "Text" & colon & p1.Text & sep & "Type" & colon & "Work" & Qt & "},{" & Qt _
        & "Text" & colon & p2.Text & sep & "Type" & colon & "Work" & Qt & "},{" & Qt _
        & "Text" & colon & p3.Text & sep & "Type" & colon & "Work" & Qt & "}]," & Qt
        ' Country is fixed to USA and Type to Work.
        address = "Address" & listopen & ",Street" & colon & street & sep & "Street" & colon & ad1.Text & sep _
        & "City" & colon & city.Text & sep & "State" & colon & st.Text & sep & "Zip" & colon & zip.Text & sep _
        & "Country" & colon & "USA" & sep & "Type" & colon & "Work" & Qt & "}]," & Qt
        website = "Website" & listopen & "Text" & colon & web.Text & Qt & "}]," & Qt
        jobTitle = "Title" & colon & title.Text & sep
        ' Birthday is filled with the current date as two-digit month, two-digit day and
        ' four-digit year.
        birthday = "Birthday" & colon & today & sep
        ' RTrim drops trailing spaces from the note.
        notes = "BackgroundInfo" & colon & RTrim(note.Text) & sep
        ' Each label box supplies a key and its value box the value, e.g. "Source":"Web". An empty
        ' or repeated label gives an empty or repeated key.
        custstart = "CustomFields" & custopen & l1.Text & colon & u1.Text & sep & l2.Text & colon & u2.Text & sep _
        & l3.Text & colon & u3.Text & sep & l4.Text & colon & u4.Text & sep & l5.Text & colon & u5.Text & sep _
        & l6.Text & colon & u6.Text
        ' Starts with sep because custstart ends inside u6's value, then appends three fixed keys.
        custend = sep & l7.Text & colon & u7.Text & sep & l8.Text & colon & u8.Text & sep & l9.Text & colon & u9.Text & sep _
        & l10.Text & colon & u10.Text & sep & lastlabel & colon & last.Text & sep & faxlabel & colon & fax.Text & sep _
        & contactlabel & colon & con.Text
        ' Closes the last value, the CustomFields object and the outer object.
        custclose = Qt & "}}"
        ' The assembled text stays editable in TextBox1 until Button4 sends it.
        TextBox1.Text = fullname & company & allemail & phones & address & jobTitle & website & birthday & notes & custstart & custend & custclose
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim settingsFile As String
        settingsFile = "c:\powerdialer\bin\lessapi.ini"
        ' Trimmed before saving; Form1_Load reads the same keys back.
        WriteINI("System", "token", Trim(TextBox2.Text), settingsFile)
        WriteINI("System", "user", Trim(TextBox3.Text), settingsFile)
        MsgBox("Api Settings Have Been Saved.")
        Me.Height = 465

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub
    'annoying currently only loads what is needed for my phone calls.
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Any failure jumps to errout, including HTTP error statuses, which GetResponse raises as
        ' exceptions. The button is disabled for one post, and nothing in this form enables it
        ' again.
        On Error GoTo errout
        Button4.Enabled = False
        Dim ApiDataJson As String
        Dim URLString As String
        ApiDataJson = TextBox1.Text
        ' Credentials and the escaped JSON travel as query values; the same JSON is also written
        ' as the request body.
        URLString = "https://api.lessannoyingcrm.com?UserCode=" & TextBox3.Text & "&APIToken=" & TextBox2.Text & "&Function=CreateContact&Parameters=" & Uri.EscapeDataString(TextBox1.Text)
        ' apiurl in [System] of the INI, when set, takes the place of the CRM's scheme and host
        ' (for example http://127.0.0.1:8080 for the stubs/crmapi stand-in).
        Dim apiurl As String = ReadINI("System", "apiurl", "c:\powerdialer\bin\lessapi.ini")
        ' Start 1 and Count 1 replace only the first occurrence, which is the URL's prefix, so the
        ' query string is kept unchanged.
        If apiurl <> "" Then URLString = Replace(URLString, "https://api.lessannoyingcrm.com", apiurl, 1, 1)
        Dim request As HttpWebRequest = WebRequest.Create(URLString)
        request.ContentType = "application/json; charset=utf-8"
        ' Byte count rather than character count, so text such as é, two bytes in UTF-8, still
        ' matches the bytes written.
        request.ContentLength = Encoding.UTF8.GetByteCount(ApiDataJson)
        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim sendStream As Stream
        sendStream = request.GetRequestStream()
        Dim byteArray As [Byte]() = Encoding.UTF8.GetBytes(ApiDataJson)
        sendStream.Write(byteArray, 0, byteArray.Length)
        sendStream.Close()
        Dim webresponse As HttpWebResponse = request.GetResponse()
        Dim sr As StreamReader = New StreamReader(webresponse.GetResponseStream(), Encoding.Default)
        ' The reply is shown only briefly, because status is overwritten a few lines later.
        status.Text = sr.ReadToEnd()
        webresponse.Close()
        TextBox1.Text = "Record added."
        status.Text = "Post Accepted"
        ' With auto-close checked, the form closes only after a successful post.
        If CheckBox1.CheckState = CheckState.Checked Then Me.Dispose()
        Exit Sub
errout:
        ' The same message appears for every error, whether from the network, the server or the
        ' response.
        MsgBox("You have a problem posting to the server. Check password and the token.")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Expands the form; Form1_Load and Button2 shrink it back to 465.
        Me.Height = 570
    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        Dim settingsFile As String
        settingsFile = "c:\powerdialer\bin\lessapi.ini"
        ' Saved on each click, so the next load restores the box through CInt.
        WriteINI("System", "autoclose", CheckBox1.CheckState, settingsFile)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' run update for phone list
        Timer1.Enabled = False
        Button5.PerformClick()
    End Sub

    Private Sub note_TextChanged(sender As Object, e As EventArgs) Handles note.TextChanged

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub
End Class
