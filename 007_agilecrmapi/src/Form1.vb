Imports System.Net
Imports System.IO
Imports System.Text

Public Class Form1


    Public Function postData(ByRef URL As String, ByRef POST As String)
        Dim request As HttpWebRequest = WebRequest.Create(URL)
        request.ContentType = "application/x-www-form-urlencoded"

        ' Blocks until dismissed, before any connection is opened.
        MsgBox(POST)
        ' Encoding.ASCII gives one byte per character, so the string length equals the byte count
        ' written. Non-ASCII characters are sent as "?".
        request.ContentLength = POST.Length


        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim requestStream As Stream = request.GetRequestStream()

        '=== Get byte stream of the post data
        Dim byteArray As Byte() = Encoding.ASCII.GetBytes(POST)

        '=== Write the post data to the request stream
        requestStream.Write(byteArray, 0, byteArray.Length)
        requestStream.Close()

        Dim HttpWebResponse As System.Net.HttpWebResponse = request.GetResponse
        Dim respStream As Stream = HttpWebResponse.GetResponseStream


        Dim respStreamReader As StreamReader = New StreamReader(respStream)

        postData = respStreamReader.ReadToEnd
        HttpWebResponse.Close()


    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A missing file or key must not stop the form from opening, so errors are skipped and the
        ' remaining fields still load.
        On Error Resume Next
        ' 386 hides the settings controls below y 348; Button1 sets 540 to show them.
        Me.Height = 386
        Dim u As String = "c:\powerdialer\bin\agileapi.ini"

        TextBox2.Text = ReadINI("System", "token", u)
        TextBox3.Text = ReadINI("System", "user", u)
        TextBox4.Text = ReadINI("System", "rest", u)
        TextBox5.Text = ReadINI("System", "web", u)

        CheckBox1.CheckState = ReadINI("System", "autoclose", u)

        Dim i As String = "c:\powerdialer\bin\apilead.txt"

        acc.Text = ReadINI("Data", "ACCOUNT", i)
        com.Text = ReadINI("Data", "COMPANY", i)
        fn.Text = ReadINI("Data", "FIRSTNAME", i)
        ln.Text = ReadINI("Data", "LASTNAME", i)
        con.Text = ReadINI("Data", "CONTACT", i)
        ad1.Text = ReadINI("Data", "ADDRESS1", i)
        city.Text = ReadINI("Data", "CITY", i)
        st.Text = ReadINI("Data", "STATE", i)
        zip.Text = ReadINI("Data", "ZIP", i)
        last.Text = ReadINI("Data", "LASTRESULT", i)
        p1.Text = ReadINI("Data", "PHONE1", i)
        p2.Text = ReadINI("Data", "PHONE2", i)
        p3.Text = ReadINI("Data", "PHONE3", i)
        web.Text = ReadINI("Data", "WEBSITE", i)
        email.Text = ReadINI("Data", "EMAIL", i)
        title.Text = ReadINI("Data", "TITLE", i)
        fax.Text = ReadINI("Data", "FAX", i)
        note.Text = ReadINI("Data", "NOTE", i)
        u1.Text = ReadINI("Data", "USERFIELD1", i)
        u2.Text = ReadINI("Data", "USERFIELD2", i)
        u3.Text = ReadINI("Data", "USERFIELD3", i)
        u4.Text = ReadINI("Data", "USERFIELD4", i)
        u5.Text = ReadINI("Data", "USERFIELD5", i)
        u6.Text = ReadINI("Data", "USERFIELD6", i)
        u7.Text = ReadINI("Data", "USERFIELD7", i)
        u8.Text = ReadINI("Data", "USERFIELD8", i)
        u9.Text = ReadINI("Data", "USERFIELD9", i)
        u10.Text = ReadINI("Data", "USERFIELD10", i)

        l1.Text = ReadINI("Data", "USER1", i)
        l2.Text = ReadINI("Data", "USER2", i)
        l3.Text = ReadINI("Data", "USER3", i)
        l4.Text = ReadINI("Data", "USER4", i)
        l5.Text = ReadINI("Data", "USER5", i)
        l6.Text = ReadINI("Data", "USER6", i)
        l7.Text = ReadINI("Data", "USER7", i)
        l8.Text = ReadINI("Data", "USER8", i)
        l9.Text = ReadINI("Data", "USER9", i)
        l10.Text = ReadINI("Data", "USER10", i)
    End Sub

    ''' <summary>
    ''' Only fills TextBox1. Post Now sends whatever TextBox1 then holds, so hand edits to the JSON
    ''' are posted.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim Xq As String
        Dim dateNow As String = Format(Now, "mm-dd-yyyy")


        Dim Xfields As String
        Dim Xstring As String
        Dim QN As String = """"
        Dim Xcomp As String = "},"
        Dim Xcom As String = ","
        Dim Xaddy As String
        Dim Xcom2 As String = ",\"
        Dim Xcus1, Xcus2, Xcus3, Xcus4, Xcus5, Xcus6, Xcus7, Xcus8, Xcus9, Xcus10 As String
        Dim addr As String = "\"",\"""
        Dim QC As String = ""","
        Dim tfstart As String = """:{"""
        Dim CO2 As String = ""","""
        Dim CHcomp As String = """:"""
        Dim continfo As String = """:[{"""
        Dim LR As String = "Last Result"
        Dim Xfax As String = "Fax"
        Dim Xcont As String = "Contact"
        Dim Xtitle As String
        Dim Ximage, Xcompany, Xemail, Xphone, Xaddress, Xlast As String
        Dim Xzero = "0"
        Xq = "{" + QN + "properties" + QN + ":["
        ' Field text is joined in as it stands, so a double quote or backslash in any lead value
        ' ends its JSON string early.
        Xfields = "{" + QN + "type" + CHcomp + "SYSTEM" + CO2 + "name" + CHcomp + "first_name" + CO2 + "value" + CHcomp + fn.Text + QN + Xcomp
        Xstring = "{" + QN + "type" + CHcomp + "SYSTEM" + CO2 + "name" + CHcomp + "last_name" + CO2 + "value" + CHcomp + ln.Text + QN + Xcomp
        Ximage = "{" + QN + "type" + CHcomp + "SYSTEM" + CO2 + "name" + CHcomp + "image" + CO2 + "value" + CHcomp + "null" + QN + Xcomp
        Xcompany = "{" + QN + "type" + CHcomp + "SYSTEM" + CO2 + "name" + CHcomp + "company" + CO2 + "value" + CHcomp + com.Text + QN + Xcomp
        Xtitle = "{" + QN + "type" + CHcomp + "SYSTEM" + CO2 + "name" + CHcomp + "title" + CO2 + "value" + CHcomp + title.Text + QN + Xcomp
        Xemail = "{" + QN + "name" + CHcomp + "email" + CO2 + "value" + CHcomp + email.Text + CO2 + "subtype" + CHcomp + "work" + QN + Xcomp
        Xphone = "{" + QN + "name" + CHcomp + "phone" + CO2 + "value" + CHcomp + p1.Text + CO2 + "subtype" + CHcomp + "work" + QN + Xcomp
        ' The address is sent as one JSON string holding an escaped object. For example, ad1 "1
        ' Main" and city "Troy" become "{\"address\":\"1 Main\",\"city\":\"Troy\",...".
        Xaddress = "{" + QN + "name" + CHcomp + "address" + CO2 + "value" + CHcomp + "{\" + QN + "address\" + QN + ":\" + QN + ad1.Text + addr + "city\" + QN + ":\" + QN + city.Text + addr + "state\" + QN + ":\" + QN + st.Text + addr + "zip\" + QN + ":\" + QN + zip.Text + "\" + QN + "}"
        Xlast = "{" + QN + "name" + CHcomp + "last result" + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + last.Text + QN + Xcomp

        ' Custom field names come from l1..l10 (USER1..USER10) and values from u1..u10. A pair is
        ' sent even when both are empty.
        Xcus1 = "{" + QN + "name" + CHcomp + l1.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u1.Text + QN + Xcomp
        Xcus2 = "{" + QN + "name" + CHcomp + l2.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u2.Text + QN + Xcomp
        Xcus3 = "{" + QN + "name" + CHcomp + l3.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u3.Text + QN + Xcomp
        Xcus4 = "{" + QN + "name" + CHcomp + l4.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u4.Text + QN + Xcomp
        Xcus5 = "{" + QN + "name" + CHcomp + l5.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u5.Text + QN + Xcomp
        Xcus6 = "{" + QN + "name" + CHcomp + l6.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u6.Text + QN + Xcomp
        Xcus7 = "{" + QN + "name" + CHcomp + l7.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u7.Text + QN + Xcomp
        Xcus8 = "{" + QN + "name" + CHcomp + l8.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u8.Text + QN + Xcomp
        Xcus9 = "{" + QN + "name" + CHcomp + l9.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u9.Text + QN + Xcomp
        Xcus10 = "{" + QN + "name" + CHcomp + l10.Text + CO2 + "type" + CHcomp + "CUSTOM" + CO2 + "value" + CHcomp + u10.Text + QN + Xcomp
        Xaddy = QN + "}]}"

        ' Xaddress must stay last. Every other fragment ends in "}," and needs another element
        ' after it, while Xaddy adds the quote that closes the address value and then "}]}" to
        ' close the properties array and the outer object.
        TextBox1.Text = Xq + Xfields + Xstring + Ximage + Xcompany + Xemail + Xtitle + Xphone + Xlast + Xcus1 + Xcus2 + Xcus3 + Xcus4 + Xcus5 + Xcus6 + Xcus7 + Xcus8 + Xcus9 + Xcus10 + Xaddress + Xaddy
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim u As String = "c:\powerdialer\bin\agileapi.ini"
        WriteINI("System", "token", Trim(TextBox2.Text), u)
        WriteINI("System", "user", Trim(TextBox3.Text), u)
        WriteINI("System", "rest", Trim(TextBox4.Text), u)
        WriteINI("System", "web", Trim(TextBox5.Text), u)
        MsgBox("Api Settings Have Been Saved.")
        Me.Height = 386

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dispose()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Any failure jumps to xm, including an error status from GetResponse, which throws
        ' WebException. That is the only path that turns the button back on.
        On Error GoTo xm
        Dim q As String
        Dim Xapicon = "https://" + TextBox5.Text + ".agilecrm.com/dev/api/contacts"
        ' apiurl in [System] of the INI, when set, takes the place of the CRM's scheme and host
        ' (for example http://127.0.0.1:8080 for the stubs/crmapi stand-in); the web name then
        ' leads the path.
        Dim apiurl As String = ReadINI("System", "apiurl", "c:\powerdialer\bin\agileapi.ini")
        If apiurl <> "" Then Xapicon = apiurl + "/" + TextBox5.Text + "/dev/api/contacts"


        ' On success the button stays disabled, so the same lead cannot be posted twice from this
        ' window.
        Button4.Enabled = False
        q = Trim(TextBox1.Text)

        Dim token As String = Trim(TextBox2.Text)

        Dim request As HttpWebRequest = WebRequest.Create(Xapicon)

        request.ContentType = "application/json"
        ' The token is the Base64 text made by Button5, not the raw key.
        request.Headers.Add("Authorization", "Basic " & token)
        request.ContentLength = Encoding.UTF8.GetByteCount(q)

        request.Method = "POST"
        request.AllowAutoRedirect = False
        Dim requestStream As Stream = request.GetRequestStream()
        '=== Get byte stream of the post data
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(q)
        '=== Write the post data to the request stream
        requestStream.Write(byteArray, 0, byteArray.Length)
        requestStream.Close()

        Dim HttpWebResponse As System.Net.HttpWebResponse = request.GetResponse
        Dim respStream As Stream = HttpWebResponse.GetResponseStream
        Dim respStreamReader As StreamReader = New StreamReader(respStream)


        status.Text = respStreamReader.ReadToEnd
        HttpWebResponse.Close()

        Dim mas As String = "Post Sucessful"

        If CheckBox1.CheckState = CheckState.Checked Then
            Dispose()
        End If
        TextBox1.Text = "Record added."
        Exit Sub
xm:
        Button4.Enabled = True
        MsgBox("You had a problem posting to the server. Check your Token or Email Address.")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Height = 540

    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        Dim u As String = "c:\powerdialer\bin\agileapi.ini"
        ' Saved at once on click, separately from Save Settings.
        WriteINI("System", "autoclose", CStr(CheckBox1.CheckState), u)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim EmailKey As String
        Dim Email As String = Trim(TextBox3.Text)
        Dim token As String = Trim(TextBox4.Text)

        ' Example: email "ab" and key "cd" give "ab:cd", which encodes to "YWI6Y2Q=".
        EmailKey = Email + ":" + token

        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(EmailKey)
        Dim encodedEmailToken As String
        encodedEmailToken = Convert.ToBase64String(bytes)
        TextBox2.Text = encodedEmailToken


    End Sub

    ''' <summary>
    ''' The timer is enabled at design time with a 1000 ms interval. It fires once about a second
    ''' after load, switches itself off, and builds the JSON so TextBox1 holds the payload before
    ''' Post Now.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Button6.PerformClick()

    End Sub
End Class
