Imports System.IO
Imports System.Net

Public Class Form1
    Public Function postData(ByRef URL As String, ByRef POST As String)


        Dim request As Net.HttpWebRequest = HttpWebRequest.Create(URL)

        request.ContentType = "application/x-www-form-urlencoded"
        MsgBox(POST)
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
        On Error Resume Next
        Dim Filename = "c:\powerdialer\bin\zohoapi.ini"
        TextBox2.Text = ReadINI("System", "token", Filename)
        TextBox3.Text = ReadINI("System", "user", Filename)
        TextBox4.Text = ReadINI("System", "password", Filename)
        CheckBox1.CheckState = ReadINI("System", "autoclose", Filename)

        Dim Filename2 = "c:\powerdialer\bin\apilead.txt"
        acc.Text = ReadINI("Data", "ACCOUNT", Filename2)
        com.Text = ReadINI("Data", "COMPANY", Filename2)
        fn.Text = ReadINI("Data", "FIRSTNAME", Filename2)
        ln.Text = ReadINI("Data", "LASTNAME", Filename2)
        con.Text = ReadINI("Data", "CONTACT", Filename2)
        ad1.Text = ReadINI("Data", "ADDRESS1", Filename2)
        city.Text = ReadINI("Data", "CITY", Filename2)
        st.Text = ReadINI("Data", "STATE", Filename2)
        zip.Text = ReadINI("Data", "ZIP", Filename2)
        last.Text = ReadINI("Data", "LASTRESULT", Filename2)
        p1.Text = ReadINI("Data", "PHONE1", Filename2)
        p2.Text = ReadINI("Data", "PHONE2", Filename2)
        p3.Text = ReadINI("Data", "PHONE3", Filename2)
        web.Text = ReadINI("Data", "WEBSITE", Filename2)
        email.Text = ReadINI("Data", "EMAIL", Filename2)
        title.Text = ReadINI("Data", "TITLE", Filename2)
        fax.Text = ReadINI("Data", "FAX", Filename2)
        note.Text = ReadINI("Data", "NOTE", Filename2)
        u1.Text = ReadINI("Data", "USERFIELD1", Filename2)
        u2.Text = ReadINI("Data", "USERFIELD2", Filename2)
        u3.Text = ReadINI("Data", "USERFIELD3", Filename2)
        u4.Text = ReadINI("Data", "USERFIELD4", Filename2)
        u5.Text = ReadINI("Data", "USERFIELD5", Filename2)
        u6.Text = ReadINI("Data", "USERFIELD6", Filename2)
        u7.Text = ReadINI("Data", "USERFIELD7", Filename2)
        u8.Text = ReadINI("Data", "USERFIELD8", Filename2)
        u9.Text = ReadINI("Data", "USERFIELD9", Filename2)
        u10.Text = ReadINI("Data", "USERFIELD10", Filename2)
        l1.Text = ReadINI("Data", "USER1", Filename2)
        l2.Text = ReadINI("Data", "USER2", Filename2)
        l3.Text = ReadINI("Data", "USER3", Filename2)
        l4.Text = ReadINI("Data", "USER4", Filename2)
        l5.Text = ReadINI("Data", "USER5", Filename2)
        l6.Text = ReadINI("Data", "USER6", Filename2)
        l7.Text = ReadINI("Data", "USER7", Filename2)
        l8.Text = ReadINI("Data", "USER8", Filename2)
        l9.Text = ReadINI("Data", "USER9", Filename2)
        l10.Text = ReadINI("Data", "USER10", Filename2)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim z0 = """"
        Dim z1 = "<Leads><row no=" & z0 & "1" & z0 & "><FL val=" & z0 & "Lead Source" & z0 & ">Dolphin Api</FL><FL val=" & z0 & "Company" & z0 & ">" & SecurityElement.Escape(com.Text) & "</FL>"
        Dim z2 = "<FL val=" & z0 & "First Name" & z0 & ">" & SecurityElement.Escape(fn.Text) & "</FL><FL val=" & z0 & "Last Name" & z0 & ">" & SecurityElement.Escape(ln.Text) & "</FL><FL val=" & z0 & "Email" & z0 & ">" & SecurityElement.Escape(email.Text) & "</FL>"
        Dim z3 = "<FL val=" & z0 & "Title" & z0 & ">" & SecurityElement.Escape(title.Text) & "</FL><FL val=" & z0 & "Phone" & z0 & ">" & SecurityElement.Escape(p1.Text) & "</FL><FL val=" & z0 & "Home Phone" & z0 & ">" & SecurityElement.Escape(p2.Text) & "</FL>"
        Dim z4 = "<FL val=" & z0 & "Other Phone" & z0 & ">" & SecurityElement.Escape(p3.Text) & "</FL><FL val=" & z0 & "Fax" & z0 & ">" & SecurityElement.Escape(fax.Text) & "</FL><FL val=" & z0 & "Mobile" & z0 & ">" & SecurityElement.Escape(p2.Text) & "</FL><FL val=" & z0 & "Lead Status" & z0 & ">" & SecurityElement.Escape(last.Text) & "</FL>"
        Dim z5 = "<FL val=" & z0 & "City" & z0 & ">" & SecurityElement.Escape(city.Text) & "</FL><FL val=" & z0 & "Street" & z0 & ">" & SecurityElement.Escape(ad1.Text) & "</FL><FL val=" & z0 & "State" & z0 & ">" & SecurityElement.Escape(st.Text) & "</FL><FL val=" & z0 & "Zip Code" & z0 & ">" & SecurityElement.Escape(zip.Text) & "</FL>"
        Dim z6 = "<FL val=" & z0 & "Country" & z0 & "> </FL><FL val=" & z0 & "Website" & z0 & ">" & SecurityElement.Escape(web.Text) & "</FL><FL val=" & z0 & "Industry" & z0 & "></FL><FL val=" & z0 & "Description" & z0 & ">" & SecurityElement.Escape(note.Text) & "</FL>"
        Dim z7 = "<FL val=" & z0 & SecurityElement.Escape(l1.Text) & z0 & ">" & SecurityElement.Escape(u1.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l2.Text) & z0 & ">" & SecurityElement.Escape(u2.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l3.Text) & z0 & ">" & SecurityElement.Escape(u3.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l4.Text) & z0 & ">" & SecurityElement.Escape(u4.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l5.Text) & z0 & ">" & SecurityElement.Escape(u5.Text) & "</FL>"
        Dim z8 = "<FL val=" & z0 & SecurityElement.Escape(l6.Text) & z0 & ">" & SecurityElement.Escape(u6.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l7.Text) & z0 & ">" & SecurityElement.Escape(u7.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l8.Text) & z0 & ">" & SecurityElement.Escape(u8.Text) & "</FL>"
        Dim z9 = "<FL val=" & z0 & SecurityElement.Escape(l9.Text) & z0 & ">" & SecurityElement.Escape(u9.Text) & "</FL><FL val=" & z0 & SecurityElement.Escape(l10.Text) & z0 & ">" & SecurityElement.Escape(u10.Text) & "</FL>"
        Dim z10 = "</row></Leads>"

        TextBox1.Text = z1 & z2 & z3 & z4 & z5 & z6 & z7 & z8 & z9 & z10
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Filename = "c:\powerdialer\bin\zohoapi.ini"
        WriteINI("System", "token", TextBox2.Text, Filename)
        WriteINI("System", "user", TextBox3.Text, Filename)
        WriteINI("System", "password", TextBox4.Text, Filename)
        MsgBox("Zoho token saved.")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        On Error GoTo failed

        Dim url = "https://crm.zoho.com/crm/private/xml/Leads/insertRecords?newFormat=1&authtoken=" & TextBox2.Text
        ' apiurl in [System] of the INI, when set, takes the place of the CRM's scheme and host
        ' (for example http://127.0.0.1:8080 for the stubs/crmapi stand-in).
        Dim apiurl As String = ReadINI("System", "apiurl", "c:\powerdialer\bin\zohoapi.ini")
        If apiurl <> "" Then url = Replace(url, "https://crm.zoho.com", apiurl, 1, 1)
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


        msg_len = msgResult.IndexOf("></response>") - hdr_pos


        TextBox1.Text = msgResult.Substring(hdr_pos, msg_len)

        If Trim(TextBox1.Text) = "error" Then
            TextBox1.Text = "Error check token or data format."
        End If
        If Trim(TextBox1.Text) = "Error check token or data format." Then Exit Sub
        TextBox1.Text = "Record added."
        If TextBox1.Text = "Record added." Then
            Button4.Enabled = False

        End If
        If CheckBox1.CheckState = CheckState.Checked Then
            Me.Dispose()
        End If
        Exit Sub
failed:
        TextBox1.Text = "Error check token or data format."
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim message, target As String
        Dim uri As String = "https://accounts.zoho.com/apiauthtoken/nb/create?SCOPE=ZohoCRM/crmapi&EMAIL_ID="
        Dim pwd As String = "&PASSWORD="
        Dim caption As String = "&DISPLAY_NAME=dolphin"

        message = uri & WebUtility.UrlEncode(TextBox3.Text) & pwd & WebUtility.UrlEncode(TextBox4.Text) & caption

        target = message

        Process.Start(target)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Button6.PerformClick()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        Dim Filename = "c:\powerdialer\bin\zohoapi.ini"
        WriteINI("System", "autoclose", CStr(CInt(CheckBox1.CheckState)), Filename)
    End Sub

    Private Sub Label3_DoubleClick(sender As Object, e As EventArgs) Handles Label3.DoubleClick
        TextBox4.PasswordChar = ChrW(0)
    End Sub

    Private Sub Form1_Move(sender As Object, e As EventArgs) Handles MyBase.Move

    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub TabPage2_MouseMove(sender As Object, e As MouseEventArgs) Handles TabPage2.MouseMove
        TextBox4.PasswordChar = "*"
    End Sub
End Class
