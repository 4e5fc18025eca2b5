' Builds a lead record for a CRM contacts API and posts it from a single WinForms window. On load,
' the form fills its API settings from one INI file and its lead fields from a lead file. Button6,
' or one Timer1 tick, turns those fields into a JSON contact in TextBox1. Button4 posts that text
' with the Basic token from TextBox2, which Button5 can derive from the user and key boxes. The
' API settings and the autoclose choice are written back to the same INI file.
Imports System.Net
Imports System.IO
Imports System.Text

Public Class Form1


    ''' <summary>
    ''' Sends POST as a form-encoded body and returns the whole response text as an untyped Object.
    ''' ContentLength uses the character count, which matches the ASCII byte count because ASCII
    ''' encoding writes exactly one byte per character, turning non-ASCII characters into '?'.
    ''' </summary>
    Public Function postData(ByRef URL As String, ByRef POST As String)
        Dim request As HttpWebRequest = WebRequest.Create(URL)
        request.ContentType = "application/x-www-form-urlencoded"

        ' Shows the body in a modal box, so the request is not sent until the user dismisses it.
        MsgBox(POST)
        request.ContentLength = POST.Length


        request.Method = "POST"
        ' With redirects off, a 3xx reply comes back as the response instead of being followed.
        request.AllowAutoRedirect = False
        Dim requestStream As Stream = request.GetRequestStream()

        '=== Get byte stream of the post data
        Dim byteArray As Byte() = Encoding.ASCII.GetBytes(POST)

        '=== Write the post data to the request stream
        requestStream.Write(byteArray, 0, byteArray.Length)
        requestStream.Close()

        ' An error status throws WebException here, and no handler in this function catches it.
        Dim response As System.Net.HttpWebResponse = request.GetResponse
        Dim respStream As Stream = response.GetResponseStream


        Dim respStreamReader As StreamReader = New StreamReader(respStream)

        postData = respStreamReader.ReadToEnd
        response.Close()


    End Function

    ''' <summary>
    ''' Each ReadINI result goes straight into a control, and On Error Resume Next skips any line
    ''' that fails. For example, an autoclose value that cannot convert to CheckState leaves the
    ''' checkbox unchanged, and the remaining fields still load.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next
        ' 386 is the collapsed height that Button2 also restores; Button1 makes the form taller.
        Me.Height = 386
        Dim settingsFile As String = "c:\powerdialer\bin\agileapi.ini"

        TextBox2.Text = ReadINI("System", "token", settingsFile)
        TextBox3.Text = ReadINI("System", "user", settingsFile)
        TextBox4.Text = ReadINI("System", "rest", settingsFile)
        TextBox5.Text = ReadINI("System", "web", settingsFile)

        CheckBox1.CheckState = ReadINI("System", "autoclose", settingsFile)

        Dim leadFile As String = "c:\powerdialer\bin\apilead.txt"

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

        ' USERn supplies the label for custom field n and USERFIELDn supplies its value; Button6
        ' pairs l1 with u1 and so on.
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
    ''' Builds the JSON by plain string concatenation, with no escaping of field text. For fn.Text =
    ''' Ann the first-name fragment is {"type":"SYSTEM","name":"first_name","value":"Ann"},
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim propertiesStart As String
        Dim firstName As String
        Dim lastName As String
        Dim quote As String = """"
        Dim objectEnd As String = "},"
        Dim propertiesEnd As String
        Dim custom1, custom2, custom3, custom4, custom5, custom6, custom7, custom8, custom9, custom10 As String
        ' Backslash-escaped separator for the address value, which holds its own JSON text inside
        ' a JSON string.
        Dim escapedSep As String = "\"",\"""
        Dim sep As String = ""","""
        Dim colon As String = """:"""
        Dim jobTitle As String
        Dim image, company, workEmail, workPhone, address, lastResult As String
        propertiesStart = "{" + quote + "properties" + quote + ":["
        firstName = "{" + quote + "type" + colon + "SYSTEM" + sep + "name" + colon + "first_name" + sep + "value" + colon + fn.Text + quote + objectEnd
        lastName = "{" + quote + "type" + colon + "SYSTEM" + sep + "name" + colon + "last_name" + sep + "value" + colon + ln.Text + quote + objectEnd
        image = "{" + quote + "type" + colon + "SYSTEM" + sep + "name" + colon + "image" + sep + "value" + colon + "null" + quote + objectEnd
        company = "{" + quote + "type" + colon + "SYSTEM" + sep + "name" + colon + "company" + sep + "value" + colon + com.Text + quote + objectEnd
        jobTitle = "{" + quote + "type" + colon + "SYSTEM" + sep + "name" + colon + "title" + sep + "value" + colon + title.Text + quote + objectEnd
        workEmail = "{" + quote + "name" + colon + "email" + sep + "value" + colon + email.Text + sep + "subtype" + colon + "work" + quote + objectEnd
        workPhone = "{" + quote + "name" + colon + "phone" + sep + "value" + colon + p1.Text + sep + "subtype" + colon + "work" + quote + objectEnd
        ' Unlike the other fragments, address has no closing quote or objectEnd. Its value becomes
        ' the string {\"address\":\"1 Main\",\"city\":\"X\",\"state\":\"Y\",\"zip\":\"Z\"}, and
        ' propertiesEnd supplies the closing quote.
        address = "{" + quote + "name" + colon + "address" + sep + "value" + colon + "{\" + quote + "address\" + quote + ":\" + quote + ad1.Text + escapedSep + "city\" + quote + ":\" + quote + city.Text + escapedSep + "state\" + quote + ":\" + quote + st.Text + escapedSep + "zip\" + quote + ":\" + quote + zip.Text + "\" + quote + "}"
        ' The last result and the ten custom pairs are sent as CUSTOM properties. The name comes
        ' from l1..l10, or the literal "last result", and the value from the matching box.
        lastResult = "{" + quote + "name" + colon + "last result" + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + last.Text + quote + objectEnd

        custom1 = "{" + quote + "name" + colon + l1.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u1.Text + quote + objectEnd
        custom2 = "{" + quote + "name" + colon + l2.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u2.Text + quote + objectEnd
        custom3 = "{" + quote + "name" + colon + l3.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u3.Text + quote + objectEnd
        custom4 = "{" + quote + "name" + colon + l4.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u4.Text + quote + objectEnd
        custom5 = "{" + quote + "name" + colon + l5.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u5.Text + quote + objectEnd
        custom6 = "{" + quote + "name" + colon + l6.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u6.Text + quote + objectEnd
        custom7 = "{" + quote + "name" + colon + l7.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u7.Text + quote + objectEnd
        custom8 = "{" + quote + "name" + colon + l8.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u8.Text + quote + objectEnd
        custom9 = "{" + quote + "name" + colon + l9.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u9.Text + quote + objectEnd
        custom10 = "{" + quote + "name" + colon + l10.Text + sep + "type" + colon + "CUSTOM" + sep + "value" + colon + u10.Text + quote + objectEnd
        propertiesEnd = quote + "}]}"

        ' address must stay last. Every other fragment ends in "}," and needs another element
        ' after it, while propertiesEnd adds the quote that closes the address value and then "}]}" to
        ' close the properties array and the outer object.
        TextBox1.Text = propertiesStart + firstName + lastName + image + company + workEmail + jobTitle + workPhone + lastResult + custom1 + custom2 + custom3 + custom4 + custom5 + custom6 + custom7 + custom8 + custom9 + custom10 + address + propertiesEnd
    End Sub

    ''' <summary>
    ''' Saves only the four API settings, each trimmed; autoclose is saved separately by
    ''' CheckBox1_Click.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim settingsFile As String = "c:\powerdialer\bin\agileapi.ini"
        WriteINI("System", "token", Trim(TextBox2.Text), settingsFile)
        WriteINI("System", "user", Trim(TextBox3.Text), settingsFile)
        WriteINI("System", "rest", Trim(TextBox4.Text), settingsFile)
        WriteINI("System", "web", Trim(TextBox5.Text), settingsFile)
        MsgBox("Api Settings Have Been Saved.")
        Me.Height = 386

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Disposing the form closes the window.
        Dispose()

    End Sub

    ''' <summary>
    ''' Posts TextBox1 as JSON to the contacts endpoint. The host is the web name from TextBox5 used
    ''' as a subdomain of the CRM's domain.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Any failure jumps to failed, including an error status from GetResponse, which throws
        ' WebException. That is the only path that turns the button back on.
        On Error GoTo failed
        Dim record As String
        Dim url = "https://" + TextBox5.Text + ".agilecrm.com/dev/api/contacts"
        ' apiurl in [System] of the INI, when set, takes the place of the CRM's scheme and host
        ' (for example http://127.0.0.1:8080 for the stubs/crmapi stand-in); the web name then
        ' leads the path.
        Dim apiurl As String = ReadINI("System", "apiurl", "c:\powerdialer\bin\agileapi.ini")
        If apiurl <> "" Then url = apiurl + "/" + TextBox5.Text + "/dev/api/contacts"


        ' Disabled before the post so a second click cannot send the record twice while this one
        ' is in flight.
        Button4.Enabled = False
        record = Trim(TextBox1.Text)

        Dim token As String = Trim(TextBox2.Text)

        Dim request As HttpWebRequest = WebRequest.Create(url)

        request.ContentType = "application/json"
        ' TextBox2 must already hold the Base64 user:key pair, as produced by Button5, because
        ' only the "Basic " prefix is added here.
        request.Headers.Add("Authorization", "Basic " & token)
        ' Counts UTF-8 bytes rather than characters, so the declared length matches the bytes
        ' written below even when the text has non-ASCII characters.
        request.ContentLength = Encoding.UTF8.GetByteCount(record)

        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim requestStream As Stream = request.GetRequestStream()
        '=== Get byte stream of the post data
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(record)
        '=== Write the post data to the request stream
        requestStream.Write(byteArray, 0, byteArray.Length)
        requestStream.Close()

        Dim response As System.Net.HttpWebResponse = request.GetResponse
        Dim respStream As Stream = response.GetResponseStream
        Dim respStreamReader As StreamReader = New StreamReader(respStream)


        status.Text = respStreamReader.ReadToEnd
        response.Close()

        ' When autoclose is on, the form is disposed right after a successful post.
        If CheckBox1.CheckState = CheckState.Checked Then
            Dispose()
        End If
        ' On success Button4 stays disabled, so the same record cannot be posted again from this
        ' window.
        TextBox1.Text = "Record added."
        Exit Sub
failed:
        Button4.Enabled = True
        MsgBox("You had a problem posting to the server. Check your Token or Email Address.")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Expands the form to 540 to show the area that the 386 height hides.
        Me.Height = 540

    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        Dim settingsFile As String = "c:\powerdialer\bin\agileapi.ini"
        ' The CheckState enum is written as its number (0 unchecked, 1 checked, 2 indeterminate),
        ' which Form1_Load converts back into CheckState.
        WriteINI("System", "autoclose", CheckBox1.CheckState, settingsFile)

    End Sub

    ''' <summary>
    ''' Makes the Basic auth value by joining the user (TextBox3) and key (TextBox4) with a colon
    ''' and Base64-encoding the UTF-8 bytes. For example, u and k give "u:k", which encodes to dTpr.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim EmailKey As String
        Dim Email As String = Trim(TextBox3.Text)
        Dim token As String = Trim(TextBox4.Text)

        EmailKey = Email + ":" + token

        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(EmailKey)
        Dim encodedEmailToken As String
        encodedEmailToken = Convert.ToBase64String(bytes)
        TextBox2.Text = encodedEmailToken


    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes this handler run once per enable, building the JSON a
        ' single time.
        Timer1.Enabled = False
        Button6.PerformClick()

    End Sub
End Class
