Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' Member-page tests driving the site through Browser and checking the shared database through Db;
''' each test registers its own Unique name, so rows looked up by diner are its own.
''' </summary>
Public Class MemberTests

    ''' <summary>
    ''' A blank 4-by-4 PNG; one test compares a second call's bytes with the served file, so each
    ''' call must encode identically.
    ''' </summary>
    Private Shared Function Png() As Byte()
        Using picture As New Bitmap(4, 4), stream As New MemoryStream()
            picture.Save(stream, ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Counts files in the Pictures folder that sits in the parent of SPIRIT_DB's folder, to show
    ''' that a refused upload wrote nothing.
    ''' </summary>
    Private Shared Function PictureCount() As Integer
        Return Directory.GetFiles(Path.Combine(Path.GetDirectoryName(Environment.GetEnvironmentVariable("SPIRIT_DB")), "..", "Pictures")).Length
    End Function

    ''' <summary>
    ''' AddNew fields keyed by control ID, which Post maps to posted names; Button1 makes the post a
    ''' click on Add.
    ''' </summary>
    Private Shared Function Spirit(ByVal name As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"tb_sName", name}, {"tb_sPrice", "88"}, {"tb_perAlochol", "52"}, {"tb_produecdIn", "Sichuan"},
            {"tb_mName", "Yibin Distillery"}, {"tb_mURL", "http://www.example.com"}, {"tb_details", "Five grains"}, {"Button1", "Add"}}
    End Function

    Private Shared Function Profile(ByVal year As String, ByVal month As String, ByVal day As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"tb_firstName", "Du"}, {"tb_lastName", "Fu"}, {"ddl_gender", "Male"}, {"tb_nationality", "Tang"},
            {"ddl_year", year}, {"ddl_month", month}, {"ddl_day", day}, {"tb_myDescription", "Poet"}, {"btn_submit", "Save"}}
    End Function

    ''' <summary>
    ''' Counts the options in the ...$ddl_day select, which is the number of days offered, e.g. 29
    ''' for February 2000; it is 0 if the select is absent.
    ''' </summary>
    Private Shared Function DayCount(ByVal page As String) As Integer
        Return Regex.Matches(Regex.Match(page, "<select name=""[^""]*\$ddl_day"".*?</select>", RegexOptions.Singleline).Value, "<option").Count
    End Function

    Private Shared Sub AssertSignInLinks(ByVal page As String)
        Assert.Contains("href=""Account/Login.aspx"">Log In</a>", page)
        Assert.Contains("href=""Account/Register.aspx"">Register</a>", page)
    End Sub

    ''' <summary>Checks that a sign-in-first page shows visitors the sign-in links, then registers the member name and opens the page as that member.</summary>
    Private Shared Function MemberPastSignInPage(ByVal signInPage As String, ByVal name As String) As Browser
        Dim visitor As New Browser()
        visitor.Open(signInPage)
        AssertSignInLinks(visitor.Page)
        Dim member As Browser = Browser.Member(name)
        member.Open(signInPage)
        Return member
    End Function

    <Fact>
    Public Sub AddNewSavesThePictureAndTheSpirit()
        Dim name As String = Browser.Unique("adder")
        Dim member As Browser = MemberPastSignInPage("nonLoginAddNew.aspx", name)
        ' The comparison is case-sensitive: members are redirected to addNew.aspx with a
        ' lower-case a.
        Assert.Equal("/addNew.aspx", member.Address.AbsolutePath)
        ' One second of slack on each side lets the check pass if the stored time is kept to whole
        ' seconds.
        Dim before As Date = Now.AddSeconds(-1)
        ' The key splits at "|" into control fup_picture and file name bottle.PNG, whose
        ' upper-case extension must survive into the stored path.
        member.Post(Spirit("AddNew Baijiu"), New Dictionary(Of String, Byte()) From {{"fup_picture|bottle.PNG", Png()}})
        Assert.Equal("/List.aspx", member.Address.AbsolutePath)
        Assert.Contains(">AddNew Baijiu</a>", member.Page)
        Dim picture As String = CStr(Db.Query("SELECT picture FROM SpiritList WHERE diner_fkid = @p0 AND spiritName = 'AddNew Baijiu'", name))
        ' A GUID-style 36-character name replaces the file name, and the uploaded extension is
        ' kept.
        Assert.Matches("^Pictures/[0-9a-f-]{36}\.PNG$", picture)
        ' A cookieless client fetching it shows the file sits under the site root at the stored
        ' path.
        Assert.Equal(Png(), New HttpClient().GetByteArrayAsync(New Uri(Browser.Root, picture)).Result)
        Dim uploaded As Date = CDate(Db.Query("SELECT uploadDate FROM SpiritList WHERE picture = @p0", picture))
        Assert.InRange(uploaded, before, Now.AddSeconds(1))
    End Sub

    <Fact>
    Public Sub AddNewRefusesAnUploadThatIsNoImage()
        Dim name As String = Browser.Unique("faker")
        Dim member As Browser = Browser.Member(name)
        member.Open("AddNew.aspx")
        ' Counted after the page loads and before the post, so only files the post writes would
        ' change it.
        Dim pictures As Integer = PictureCount()
        member.Post(Spirit("AddNew Fake"), New Dictionary(Of String, Byte()) From {{"fup_picture|x.png", System.Text.Encoding.ASCII.GetBytes("not a picture")}})
        ' A refused upload leaves the member on AddNew.aspx instead of List.aspx.
        Assert.Equal("/AddNew.aspx", member.Address.AbsolutePath)
        Assert.Equal(0L, CLng(Db.Query("SELECT COUNT(*) FROM SpiritList WHERE diner_fkid = @p0", name)))
        Assert.Equal(pictures, PictureCount())
    End Sub

    <Fact>
    Public Sub EditProfileShowsTheStoredProfileAndSavesIt()
        Dim name As String = Browser.Unique("poet")
        Dim member As Browser = Browser.Member(name)
        ' These are known values for the page to show: @p0 is the diner, and @p1 is the birth date
        ' 1990-02-17 bound as a Date.
        Db.Query("UPDATE UserProfile SET firstName = 'Li', lastName = 'Bai', gender = 'Female', nationality = 'Chinese', dateOfBirth = @p1, myDescription = 'Wine' WHERE dinerID = @p0",
                 name, New Date(1990, 2, 17))
        member.Open("EditProfile.aspx")
        Dim shown As Dictionary(Of String, String) = member.Form()
        ' Each entry is "controlID=expected"; comparing the rebuilt pair makes a failure name its
        ' field.
        For Each stored In {"tb_firstName=Li", "tb_lastName=Bai", "ddl_gender=Female", "tb_nationality=Chinese", "ddl_year=1990", "ddl_month=2", "ddl_day=17", "tb_myDescription=Wine"}
            Assert.Equal(stored, stored.Split("="c)(0) & "=" & shown(member.FieldName(stored.Split("="c)(0))))
        Next
        Assert.Equal(28, DayCount(member.Page))

        ' Setting __EVENTTARGET to ddl_year's posted name imitates that list posting back, so the
        ' page offers 1988's February 29 before the save posts that day.
        member.Post(New Dictionary(Of String, String) From {{"ddl_year", "1988"}, {"__EVENTTARGET", member.FieldName("ddl_year")}})
        member.Post(Profile("1988", "2", "29"), New Dictionary(Of String, Byte()) From {{"fup_protrait|me.png", Png()}})
        Assert.Equal("/MyProfile.aspx?dinerID=" & name, member.Address.PathAndQuery)
        ' Joining with "|" checks every field at once; substr keeps the yyyy-MM-dd part of
        ' dateOfBirth, whatever time follows.
        Assert.Equal("Du|Fu|Male|Tang|1988-02-29|Poet", CStr(Db.Query("SELECT firstName || '|' || lastName || '|' || gender || '|' || nationality || '|' || substr(dateOfBirth, 1, 10) || '|' || myDescription FROM UserProfile WHERE dinerID = @p0", name)))
        Dim portrait As String = CStr(Db.Query("SELECT protrait FROM UserProfile WHERE dinerID = @p0", name))
        Assert.Matches("^Pictures/[0-9a-f-]{36}\.png$", portrait)
        Assert.Contains("src=""" & portrait & """", member.Page)
    End Sub

    <Fact>
    Public Sub EditProfileStoresNoPortraitThatIsNoImage()
        Dim name As String = Browser.Unique("plain")
        Dim member As Browser = Browser.Member(name)
        member.Open("EditProfile.aspx")
        member.Post(Profile("1970", "1", "1"), New Dictionary(Of String, Byte()) From {{"fup_protrait|notes.txt", System.Text.Encoding.ASCII.GetBytes("not a portrait")}})
        Assert.Equal("/MyProfile.aspx", member.Address.AbsolutePath)
        Assert.Equal("Du", CStr(Db.Query("SELECT firstName FROM UserProfile WHERE dinerID = @p0", name)))
        ' Db.Query returns DBNull for the NULL column, so no portrait path was stored even though
        ' the other fields were saved.
        Assert.IsType(Of DBNull)(Db.Query("SELECT protrait FROM UserProfile WHERE dinerID = @p0", name))
    End Sub

    <Fact>
    Public Sub EditProfileDaysFollowTheYearAndMonth()
        Dim member As Browser = Browser.Member(Browser.Unique("born"))
        member.Open("EditProfile.aspx")
        ' A new member's page offers 31 days before any year or month is chosen.
        Assert.Equal(31, DayCount(member.Page))
        ' Year and month change in one post aimed at the month list: February 2000 has 29 days, as
        ' 2000 is divisible by 400.
        member.Post(New Dictionary(Of String, String) From {{"ddl_year", "2000"}, {"ddl_month", "2"}, {"__EVENTTARGET", member.FieldName("ddl_month")}})
        Assert.Equal(29, DayCount(member.Page))
        ' Changing only the year to 2001, which is not a leap year, drops February to 28.
        member.Post(New Dictionary(Of String, String) From {{"ddl_year", "2001"}, {"__EVENTTARGET", member.FieldName("ddl_year")}})
        Assert.Equal(28, DayCount(member.Page))
        member.Post(New Dictionary(Of String, String) From {{"ddl_month", "1"}, {"__EVENTTARGET", member.FieldName("ddl_month")}})
        ' Back in 31-day January, day 31 is chosen and the month moved to April in one post; the
        ' list still shrinks to 30.
        member.Post(New Dictionary(Of String, String) From {{"ddl_day", "31"}, {"ddl_month", "4"}, {"__EVENTTARGET", member.FieldName("ddl_month")}})
        Assert.Equal(30, DayCount(member.Page))
    End Sub

    <Fact>
    Public Sub MyProfileShowsBasicUserUntilTheFirstSpirit()
        Dim name As String = Browser.Unique("diner")
        Dim member As Browser = MemberPastSignInPage("nonLgoinMyProfile.aspx", name)
        Assert.Equal("/MyProfile.aspx?dinerID=" & name, member.Address.PathAndQuery)
        ' There is no SpiritList row for this diner yet, so the role reads Basic User and the link
        ' to other users is absent.
        Assert.Equal("Basic User", member.Text("lb_userRole"))
        Assert.DoesNotContain("hpl_otherUsers", member.Page)
        Assert.Contains(name, member.Table("DetailsView1"))

        ' One spirit whose diner_fkid is this member turns the role into Super User once the page
        ' is reopened.
        Db.AddSpirit("MyProfile Maotai", 10, "Guizhou", 1, diner:=name)
        member.Open("MyProfile.aspx?dinerID=" & name)
        Assert.Equal("Super User", member.Text("lb_userRole"))
        Assert.Contains("id=""ctl00_MainContent_hpl_otherUsers"" href=""ViewAllUsers.aspx""", member.Page)
        Assert.Contains(">MyProfile Maotai</a>", member.Table("DataList3"))
    End Sub

    <Fact>
    Public Sub ViewProfileShowsAnotherDinerOnlyToMembers()
        Dim other As String = Browser.Unique("host")
        Browser.Member(other)
        Db.Query("UPDATE UserProfile SET firstName = 'Wang', myDescription = 'Tea lover' WHERE dinerID = @p0", other)
        Db.AddSpirit("ViewProfile Erguotou", 10, "Beijing", 1, diner:=other)

        Dim visitor As New Browser()
        visitor.Open("ViewProfile.aspx?dinerID=" & other)
        ' Signed-out visitors are redirected to the sign-in-first version of the page.
        Assert.Equal("/nonLoginViewProfile.aspx", visitor.Address.AbsolutePath)
        AssertSignInLinks(visitor.Page)

        Dim name As String = Browser.Unique("guest")
        Dim member As Browser = Browser.Member(name)
        member.Open("ViewProfile.aspx?dinerID=" & name)
        Assert.Equal("/MyProfile.aspx?dinerID=" & name, member.Address.PathAndQuery)
        member.Open("ViewProfile.aspx?dinerID=" & other)
        ' The three headings each carry the other diner's first name, set to Wang above.
        For Each label In {"lb_profile", "lb_comment", "lb_upload"}
            Assert.Equal("Wang", member.Text(label))
        Next
        Assert.Contains(other, member.Table("DetailsView1"))
        Assert.Contains("Tea lover", member.Table("DataList1"))
        Assert.Contains(">ViewProfile Erguotou</a>", member.Table("DataList2"))
        member.Open("ViewProfile.aspx?dinerID=" & Browser.Unique("nobody"))
        ' Text also yields "" when no element matches, so this passes whether the label is empty
        ' or absent.
        Assert.Equal("", member.Text("lb_profile"))
    End Sub

    <Fact>
    Public Sub ViewAllUsersLinksEveryDiner()
        Dim name As String = Browser.Unique("everyone")
        Dim member As Browser = Browser.Member(name)
        member.Open("ViewAllUsers.aspx")
        Assert.Contains("<a href=""ViewProfile.aspx?dinerID=" & name & """>", member.Page)
        ' There is one ViewProfile link per UserProfile row, and the count covers every diner any
        ' test has registered.
        Assert.Equal(CLng(Db.Query("SELECT COUNT(*) FROM UserProfile")), CLng(Regex.Matches(member.Page, "href=""ViewProfile.aspx\?dinerID=").Count))
    End Sub

End Class
