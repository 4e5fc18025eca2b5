' Loads a lead and API settings from INI files, builds a JSON person record from the lead, and
' posts it with a bearer token to a CRM parties endpoint. Load fills the text boxes and puts
' placeholders in some empty fields. Timer1, on its first tick, disables itself and clicks
' Button5, which writes the JSON into TextBox1. Button4 posts whatever TextBox1 holds at that
' moment, so any hand edits to that text are sent as they are. The token, user and auto-close
' choice share the [System] section of one INI file, which the load, save and checkbox handlers
' all read or write.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class Form1

    ''' <summary>
    ''' Posts POST as a form-urlencoded body to URL and returns the response body as a string. It
    ''' shows the payload in a message box before sending.
    ''' </summary>
    Function postData(ByRef URL As String, ByRef POST As String)

        Dim req As HttpWebRequest = WebRequest.Create(URL)
        Dim readstream As StreamReader
        Dim writestream As Stream

        req.ContentType = "application/x-www-form-urlencoded"
        MsgBox(POST)
        req.ContentLength = POST.Length
        req.Method = "POST"
        req.AllowAutoRedirect = False 'only set this to false, if you do NOT want to follow url redirection, usefull sometimes
        writestream = req.GetRequestStream()
        ' ContentLength was set from the character count, which matches this array because ASCII
        ' encoding gives one byte per character.
        Dim BArray() As Byte = System.Text.Encoding.ASCII.GetBytes(POST)

        writestream.Write(BArray, 0, BArray.Length)
        writestream.Close()
        Dim resp As HttpWebResponse = req.GetResponse()

        readstream = New StreamReader(resp.GetResponseStream())
        Dim everything As String = readstream.ReadToEnd()
        resp.Close()

        Return everything
    End Function


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If a read or conversion fails below, execution moves on to the next statement, so the
        ' remaining fields still load.
        On Error Resume Next

        Dim inipath As String = "c:\powerdialer\bin\capsuleapi.ini"
        TextBox2.Text = ReadINI("System", "token", inipath)

        TextBox3.Text = ReadINI("System", "user", inipath)

        ' The stored value is the integer written by CheckBox1_Click (0 unchecked, 1 checked). If
        ' the value is empty or not a number, CInt raises an error and this assignment is skipped.
        CheckBox1.CheckState = CInt(ReadINI("System", "autoclose", inipath))
        Me.Height = 390
        '' See if there is data to load in...

        Dim datapath As String = "c:\powerdialer\bin\apilead.txt"
        ' Each key of the [Data] section fills the text box of the same field. Keys missing from
        ' the file are handled by ReadINI.
        acc.Text = ReadINI("Data", "ACCOUNT", datapath)
        com.Text = ReadINI("Data", "COMPANY", datapath)
        fn.Text = ReadINI("Data", "FIRSTNAME", datapath)
        ln.Text = ReadINI("Data", "LASTNAME", datapath)
        con.Text = ReadINI("Data", "CONTACT", datapath)
        ad1.Text = ReadINI("Data", "ADDRESS1", datapath)
        city.Text = ReadINI("Data", "CITY", datapath)
        st.Text = ReadINI("Data", "STATE", datapath)
        zip.Text = ReadINI("Data", "ZIP", datapath)
        last.Text = ReadINI("Data", "LASTRESULT", datapath)
        p1.Text = ReadINI("Data", "PHONE1", datapath)
        p2.Text = ReadINI("Data", "PHONE2", datapath)
        p3.Text = ReadINI("Data", "PHONE3", datapath)
        web.Text = ReadINI("Data", "WEBSITE", datapath)
        email.Text = ReadINI("Data", "EMAIL", datapath)
        title.Text = ReadINI("Data", "TITLE", datapath)
        fax.Text = ReadINI("Data", "FAX", datapath)
        note.Text = ReadINI("Data", "NOTE", datapath)
        u1.Text = ReadINI("Data", "USERFIELD1", datapath)
        u2.Text = ReadINI("Data", "USERFIELD2", datapath)
        u3.Text = ReadINI("Data", "USERFIELD3", datapath)
        u4.Text = ReadINI("Data", "USERFIELD4", datapath)
        u5.Text = ReadINI("Data", "USERFIELD5", datapath)
        u6.Text = ReadINI("Data", "USERFIELD6", datapath)
        u7.Text = ReadINI("Data", "USERFIELD7", datapath)
        u8.Text = ReadINI("Data", "USERFIELD8", datapath)
        u9.Text = ReadINI("Data", "USERFIELD9", datapath)
        u10.Text = ReadINI("Data", "USERFIELD10", datapath)


        l1.Text = ReadINI("Data", "USER1", datapath)
        l2.Text = ReadINI("Data", "USER2", datapath)
        l3.Text = ReadINI("Data", "USER3", datapath)
        l4.Text = ReadINI("Data", "USER4", datapath)
        l5.Text = ReadINI("Data", "USER5", datapath)
        l6.Text = ReadINI("Data", "USER6", datapath)
        l7.Text = ReadINI("Data", "USER7", datapath)
        l8.Text = ReadINI("Data", "USER8", datapath)
        l9.Text = ReadINI("Data", "USER9", datapath)
        l10.Text = ReadINI("Data", "USER10", datapath)


        ' These placeholders give Button5 a non-empty value for these fields. Empty second and
        ' third phones become the quoted text "null", not a JSON null.
        If fn.Text = "" Then
            fn.Text = "first name"
        End If
        If ln.Text = "" Then
            ln.Text = "last name"
        End If
        If p2.Text = "" Then
            p2.Text = "null"
        End If
        If p3.Text = "" Then
            p3.Text = "null"
        End If
        If email.Text = "" Then
            email.Text = "no@email"
        End If
        If ad1.Text = "" Then
            ad1.Text = "no address"
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim party, addresses, phoneNumbers, emailAddresses, closing As String

        ' Each fragment combines quotes with punctuation. For example, openSqBracket, `":[{"`,
        ' closes a key, opens an array and an object, and opens the quote of the next key.
        Dim comma, commaQuote, quote, quoteColon As String
        Dim quoteColonCurly, closeQComma, quoteColonQ, openSqBracket As String
        comma = ","
        commaQuote = ","""
        quote = """"
        quoteColon = """:"
        quoteColonCurly = """:{"""
        closeQComma = """,""" : quoteColonQ = """:""" : openSqBracket = """:[{"""
        ' Field values must not contain a double quote or backslash, because they are inserted
        ' unescaped. Output starts like
        ' {"party":{"type":"person","about":null,"title":null,"firstName":"Ann",... and ends with
        ' "," so addresses begins inside that opened key.
        party = "{" & quote & "party" & quoteColonCurly & "type" & quoteColonQ & "person" & closeQComma & "about" & quoteColon & "null" & commaQuote & "title" & quoteColon & "null" & comma & quote & "firstName" & quoteColonQ & fn.Text & closeQComma & "lastName" & quoteColonQ & ln.Text & closeQComma & "jobTitle" & quoteColonQ & title.Text & closeQComma
        ' Gives
        ' "addresses":[{"type":null,"street":"…","city":"…","state":"…","zip":"…","Country":"USA"}].
        ' The country is always USA.
        addresses = "addresses" & openSqBracket & "type" & quoteColon & "null" & comma & quote & "street" & quoteColonQ & ad1.Text & closeQComma & "city" & quoteColonQ & city.Text & closeQComma & "state" & quoteColonQ & st.Text & closeQComma & "zip" & quoteColonQ & zip.Text & closeQComma & "Country" & quoteColonQ & "USA" & quote & "}]"
        ' Builds three phone entries in a fixed order: Work from p1, Home from p2 and Mobile from
        ' p3. Each is an object with type and number.
        phoneNumbers = commaQuote & "phoneNumbers" & openSqBracket & "type" & quoteColonQ & "Work" & closeQComma & "number" & quoteColonQ & p1.Text & quote & "},{" & quote & "type" & quoteColonQ & "Home" & closeQComma & "number" & quoteColonQ & p2.Text & quote & "},{" & quote & "type" & quoteColonQ & "Mobile" & closeQComma & "number" & quoteColonQ & p3.Text & quote & "}]"
        emailAddresses = commaQuote & "emailAddresses" & openSqBracket & "type" & quoteColonQ & "Work" & closeQComma & "address" & quoteColonQ & email.Text & quote & "}]"
        ' The first brace closes the party object and the second closes the outer object opened at
        ' the start of party.
        closing = "}}"
        TextBox1.Text = party & addresses & phoneNumbers & emailAddresses & closing
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim inipath As String = "c:\powerdialer\bin\capsuleapi.ini"

        ' Trimming keeps stray spaces out of the saved token, which later goes into the
        ' Authorization header.
        WriteINI("System", "token", Trim(TextBox2.Text), inipath)
        WriteINI("System", "user", Trim(TextBox3.Text), inipath)
        MsgBox("Api Settings Have Been Saved.")
        Me.Height = 390
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Any failure below jumps to badtoken, whatever its cause: an invalid URL, a network
        ' error, or an error status, which makes GetResponse throw.
        On Error GoTo badtoken
        Dim URL As String = "https://api.capsulecrm.com/api/v2/parties"
        ' apiurl in [System] of the INI, when set, takes the place of the CRM's scheme and host
        ' (for example http://127.0.0.1:8080 for the stubs/crmapi stand-in).
        Dim apiurl As String = ReadINI("System", "apiurl", "c:\powerdialer\bin\capsuleapi.ini")
        If apiurl <> "" Then URL = apiurl & "/api/v2/parties"

        Dim data As String = Trim(TextBox1.Text)

        Dim Token As String = Trim(TextBox2.Text)


        Dim req As HttpWebRequest = WebRequest.Create(URL)
        Dim readstream As StreamReader
        Dim writestream As Stream
        req.ContentType = "application/json"
        req.Headers.Add("Authorization", "Bearer " & Token)

        ' The length is counted in UTF-8 bytes, not characters, so it matches the bytes written
        ' below. For example, "José" is 4 characters but 5 bytes.
        req.ContentLength = System.Text.Encoding.UTF8.GetByteCount(data)

        req.Method = "POST"
        req.AllowAutoRedirect = False 'only set this to false, if you do NOT want to follow url redirection, usefull sometimes
        writestream = req.GetRequestStream()
        Dim BArray() As Byte = System.Text.Encoding.UTF8.GetBytes(data)

        writestream.Write(BArray, 0, BArray.Length)
        writestream.Close()
        Dim resp As HttpWebResponse = req.GetResponse()

        readstream = New StreamReader(resp.GetResponseStream())
        ' The response body is shown only briefly, because the next assignment replaces it.
        status.Text = readstream.ReadToEnd()
        resp.Close()

        status.Text = "Post Sucessful"

        ' The form closes only on this success path, because the error path exits before reaching
        ' this check.
        If CheckBox1.CheckState = CheckState.Checked Then
            Me.Dispose()
        End If
        TextBox1.Text = "Record added."

        Exit Sub

badtoken:
        MsgBox("You had a problem posting to the server. Check your Token.")
        Exit Sub
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Enlarges the form to 480. Saving settings in Button2 shrinks it back to 390, the height
        ' also set at load.
        Me.Height = 480
    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click

        ''Save Checkbox value in ini file so it will only close on success.
        Dim inipath As String = "c:\powerdialer\bin\capsuleapi.ini"
        ' Stores the CheckState as its integer value, which Form1_Load converts back with CInt on
        ' the next start.
        WriteINI("System", "autoclose", CheckBox1.CheckState, inipath)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first ensures the JSON is built only once, so it does not overwrite
        ' later edits to TextBox1.
        Timer1.Enabled = False
        Button5.PerformClick()
    End Sub
End Class
