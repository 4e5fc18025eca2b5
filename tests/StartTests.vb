Imports Xunit

''' <summary>Each part starts through its own start class and loads the files it reads.</summary>
Public Class StartTests

    ''' <summary>
    ''' The lead's phone1 "(555) 123-4567" is shown as digits only, and the group comes from
    ''' LMWGroup in the account file.
    ''' </summary>
    <Fact>
    Public Sub DalneNia_ShowsPhoneDigitsAndGroup()
        Using work As New WorkFolder()
            work.Write("c:\powerdialer\bin\apilead.txt", "[Data]", "phone1=(555) 123-4567")
            work.Write("c:\powerdialer\bin\zoomacc.ini", "[Data]", "LMWGroup=grp7")
            Dim form As DalneNia.Form1 = StartPart(New DalneNia.My.MyApplication())
            Assert.Equal("5551234567", form.TextBox1.Text)
            Assert.Equal("grp7", form.TextBox3.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Without the lead file both boxes stay empty, the group included, even though the account
    ''' file holds one.
    ''' </summary>
    <Fact>
    Public Sub DalneNia_WithoutLeadFile_LeavesFieldsEmpty()
        Using work As New WorkFolder()
            work.Write("c:\powerdialer\bin\zoomacc.ini", "[Data]", "LMWGroup=grp7")
            Dim form As DalneNia.Form1 = StartPart(New DalneNia.My.MyApplication())
            Assert.Equal("", form.TextBox1.Text)
            Assert.Equal("", form.TextBox3.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The double-click handler is private, so it is invoked by reflection. It writes the box's
    ''' value to LMWGroup in the account file.
    ''' </summary>
    <Fact>
    Public Sub DalneNia_GroupDoubleClick_SavesGroup()
        Using work As New WorkFolder()
            Dim form As DalneNia.Form1 = StartPart(New DalneNia.My.MyApplication())
            form.TextBox3.Text = "east"
            form.GetType().GetMethod("TextBox3_DoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form, {form.TextBox3, EventArgs.Empty})
            Assert.Contains("LMWGroup=east", work.Read("c:\powerdialer\bin\zoomacc.ini"))
        End Using
    End Sub

    ''' <summary>
    ''' A lower-case "[system]" section and a key written with spaces around "=" are still read, and
    ''' 5551234567 is shown as 555-123-4567.
    ''' </summary>
    <Fact>
    Public Sub Poprecord_ShowsCallerIdAsDashedNumber()
        Using work As New WorkFolder()
            work.Write("c:\powerdialer\bin\callerid.ini", "[system]", "callerid = 5551234567")
            Dim form As Pop_record.Form1 = StartPart(New Pop_record.My.MyApplication())
            Assert.Equal("555-123-4567", form.TextBox1.Text)
        End Using
    End Sub

    ''' <summary>A lead whose PHONE2 and EMAIL are empty.</summary>
    Private Shared Sub WriteLead(work As WorkFolder)
        ' Sets PHONE2 to empty and leaves out EMAIL and the address, so each part shows how it
        ' fills missing lead values.
        work.Write("c:\powerdialer\bin\apilead.txt", "[Data]", "FIRSTNAME=Ann", "LASTNAME=Lee", "PHONE1=5551234567", "PHONE2=", "CITY=Dover", "USERFIELD10=u10", "USER10=l10")
    End Sub

    ''' <summary>
    ''' Token and user fill the first two boxes, and autoclose=1 checks CheckBox1. The empty PHONE2
    ''' and the missing EMAIL and address are shown as "null", "no@email" and "no address".
    ''' </summary>
    <Fact>
    Public Sub Capsule_LoadsSettingsAndLead_WithPlaceholders()
        Using work As New WorkFolder()
            WriteLead(work)
            work.Write("c:\powerdialer\bin\capsuleapi.ini", "[System]", "token=tk", "user=me", "autoclose=1")
            Dim form As capsuleCrmapi.Form1 = StartPart(New capsuleCrmapi.My.MyApplication())
            Assert.Equal({"tk", "me", "Ann", "Lee", "5551234567", "Dover", "u10", "l10"}, {form.TextBox2.Text, form.TextBox3.Text, form.fn.Text, form.ln.Text, form.p1.Text, form.city.Text, form.u10.Text, form.l10.Text})
            Assert.Equal({"null", "no@email", "no address"}, {form.p2.Text, form.email.Text, form.ad1.Text})
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    ''' <summary>
    ''' Reads token, user and password; unlike the previous part, it leaves PHONE2 empty.
    ''' </summary>
    <Fact>
    Public Sub Zoho_LoadsSettingsAndLead()
        Using work As New WorkFolder()
            WriteLead(work)
            work.Write("c:\powerdialer\bin\zohoapi.ini", "[System]", "token=tk", "user=me", "password=pw", "autoclose=1")
            Dim form As WindowsApplication1.Form1 = StartPart(New WindowsApplication1.My.MyApplication())
            Assert.Equal({"tk", "me", "pw", "Ann", "", "Dover", "u10", "l10"}, {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text, form.fn.Text, form.p2.Text, form.city.Text, form.u10.Text, form.l10.Text})
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    ''' <summary>
    ''' autoclose=0 leaves CheckBox1 unchecked.
    ''' </summary>
    <Fact>
    Public Sub Less_LoadsSettingsAndLead()
        Using work As New WorkFolder()
            WriteLead(work)
            work.Write("c:\powerdialer\bin\lessapi.ini", "[System]", "token=tk", "user=me", "autoclose=0")
            Dim form As lesscrmapi.Form1 = StartPart(New lesscrmapi.My.MyApplication())
            Assert.Equal({"tk", "me", "Ann", "", "Dover", "u10", "l10"}, {form.TextBox2.Text, form.TextBox3.Text, form.fn.Text, form.p2.Text, form.city.Text, form.u10.Text, form.l10.Text})
            Assert.False(form.CheckBox1.Checked)
        End Using
    End Sub

    ''' <summary>
    ''' Reads four settings, token, user, rest and web, into boxes two to five.
    ''' </summary>
    <Fact>
    Public Sub Agile_LoadsSettingsAndLead()
        Using work As New WorkFolder()
            WriteLead(work)
            work.Write("c:\powerdialer\bin\agileapi.ini", "[System]", "token=tk", "user=me@x.com", "rest=key", "web=acme", "autoclose=1")
            Dim form As agilecrmapi.Form1 = StartPart(New agilecrmapi.My.MyApplication())
            Assert.Equal({"tk", "me@x.com", "key", "acme", "Ann", "", "Dover", "u10", "l10"}, {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text, form.TextBox5.Text, form.fn.Text, form.p2.Text, form.city.Text, form.u10.Text, form.l10.Text})
            Assert.True(form.CheckBox1.Checked)
        End Using
    End Sub

    ' 002 and 004: the page opened from the built address, then the form closes.
    <Fact>
    Public Sub DalneNia_PopRecord_OpensTheRecordAddress()
        ' Button1 opens an HTTPS address that carries the group as w and phone1's digits as phone,
        ' then disposes the form.
        Using work As New WorkFolder()
            work.Write("c:\powerdialer\bin\apilead.txt", "[Data]", "phone1=(555) 123-4567")
            work.Write("c:\powerdialer\bin\zoomacc.ini", "[Data]", "LMWGroup=grp7")
            Dim form As DalneNia.Form1 = StartPart(New DalneNia.My.MyApplication())
            Assert.True(Opens(work, "https://app3.records.example/lm_sp.asp?&w=grp7&phone=5551234567", AddressOf form.Button1.PerformClick))
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Poprecord_TimerOpensTheSearchAddress()
        ' After 1.5 s of pumping, the form opens a search address with the dashed number and
        ' closes. Here the file uses "[System]" and "CallerId", so both spellings are read.
        Using work As New WorkFolder()
            work.Write("c:\powerdialer\bin\callerid.ini", "[System]", "CallerId=5551234567")
            Dim form = StartPart(New Pop_record.My.MyApplication())
            Assert.True(Opens(work, "https://www.lessannoyingcrm.com/app/Browse?Search=555-123-4567", Sub() Pump(1500)))
            Assert.True(form.IsDisposed)
        End Using
    End Sub
End Class
