Imports System.Text.RegularExpressions

''' <summary>
''' Tests of what signed-out visitors see and of signing in and out, with spirits seeded through
''' Db.AddSpirit and counts checked against the whole shared table.
''' </summary>
Public Class PublicTests

    <Fact>
    Public Sub MasterShowsLoginLinkToVisitorsAndNameToMembers()
        Dim visitor As New Browser()
        visitor.Open("Home.aspx")
        Assert.Contains("<a id=""ctl00_HyperLink1"" href=""Default.aspx"">", visitor.Page)
        Assert.Contains("<a class=""level1"" href=""nonLoginAddNew.aspx"">", visitor.Page)
        Assert.Contains("<a href=""Account/Login.aspx"">Log In</a>", visitor.Page)

        Dim name As String = Browser.Unique("master")
        Dim member As Browser = Browser.Member(name)
        member.Open("Home.aspx")
        Assert.Contains("Welcome <span>" & name & "</span>!", member.Page)
        Assert.DoesNotContain("Account/Login.aspx", member.Page)
        ' The Logout link's href holds __doPostBack('target','') with its apostrophes HTML-encoded
        ' as &#39;; the group captures the control name under ctl00$HeadLoginView.
        Dim logout As String = Regex.Match(member.Page, "__doPostBack\(&#39;(ctl00\$HeadLoginView\$[^&]+)&#39;,&#39;&#39;\)"">Logout</a>").Groups(1).Value
        ' Posting the whole form with only __EVENTTARGET set acts as a click on that link.
        member.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", logout}})
        ' Post leaves the logged-out page in Page, so no reopen is needed.
        Assert.Contains("<a href=""Account/Login.aspx"">Log In</a>", member.Page)
    End Sub

    <Fact>
    Public Sub RegisteringSignsInAndLeavesAProfileRow()
        Dim name As String = Browser.Unique("new")
        Dim visitor As New Browser()
        ' Register alone, with no Login.aspx step, leaves this visitor signed in.
        visitor.Register(name)
        visitor.Open("Default.aspx")
        Assert.Contains("Welcome <span>" & name & "</span>!", visitor.Page)
        ' Exactly one profile row is created for the new name.
        Assert.Equal(1L, CLng(Db.Query("SELECT COUNT(*) FROM UserProfile WHERE dinerID = @p0", name)))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Dim name As String = Browser.Unique("wrong")
        Browser.Member(name)
        ' This is a new Browser, so no cookie from Member's sign-in carries over.
        Dim visitor As New Browser()
        visitor.Open("Account/Login.aspx")
        visitor.Post(New Dictionary(Of String, String) From {{"UserName", name}, {"Password", "Wrong#123"}, {"LoginButton", "Log In"}})
        Assert.Contains("Your login attempt was not successful.", visitor.Page)
        ' Reopening shows that the failed attempt set no sign-in cookie.
        visitor.Open("Default.aspx")
        Assert.DoesNotContain("Welcome", visitor.Page)
    End Sub

    <Fact>
    Public Sub DefaultShowsNewestUploadsAllSpiritsAndTheFeedLink()
        ' Upload dates in 2999 put both rows ahead of rows seeded with the default 2026 date.
        Dim newest As Long = Db.AddSpirit("Default Xifeng", 120, "Shaanxi", 2, "2999-06-01 00:00:00")
        Dim older As Long = Db.AddSpirit("Default Langjiu", 80, "Sichuan", 1, "2999-05-01 00:00:00")
        Dim visitor As New Browser()
        visitor.Open("Default.aspx")
        Dim uploads As String = visitor.Table("DataList1")
        ' Every AddSpirit row points at Pictures/none.png.
        Assert.Contains("<img src=""Pictures/none.png""", uploads)
        Assert.Contains("<a href=""nonLoginDetails.aspx?ID=" & newest & """>Default Xifeng</a>", uploads)
        Assert.Contains("<a href=""nonLoginDetails.aspx?ID=" & older & """>Default Langjiu</a>", uploads)
        Dim all As String = visitor.Table("GridView1")
        ' There is one <tr> per spirit plus one for the header row, hence the minus one; every
        ' SpiritList row is listed.
        Assert.Equal(CLng(Db.Query("SELECT COUNT(*) FROM SpiritList")), CLng(Regex.Matches(all, "<tr>").Count - 1))
        ' producedIn renders as a link to the tag page for that place.
        Assert.Contains("<a href=""SpiritListByTag.aspx?tag=Sichuan"">Sichuan</a>", all)
        Assert.Contains("id=""ctl00_MainContent_HyperLink2"" href=""rss.aspx""", visitor.Page)
    End Sub

    <Fact>
    Public Sub HomeShowsNewestBestAndCheapestSpirit()
        ' Each row leads one ranking: the latest upload date, 99 stars, or a price of 0.01.
        Db.AddSpirit("Home Newest", 500, "Hubei", 1, "2999-12-31 23:59:59")
        Db.AddSpirit("Home Starred", 500, "Hubei", 99)
        Db.AddSpirit("Home Cheapest", 0.01, "Hubei", 1)
        Dim visitor As New Browser()
        visitor.Open("Home.aspx")
        Assert.Contains("Home Newest", visitor.Table("DetailsView1"))
        Assert.Contains("Home Starred", visitor.Table("DetailsView2"))
        Assert.Contains("Home Cheapest", visitor.Table("DetailsView3"))
    End Sub

    <Fact>
    Public Sub ListLinksEverySpiritToItsDetails()
        Dim first As Long = Db.AddSpirit("List Gujing", 60, "Anhui", 1)
        Dim second As Long = Db.AddSpirit("List Jiannanchun", 70, "Sichuan", 1)
        Dim visitor As New Browser()
        visitor.Open("List.aspx")
        Assert.Contains("<a href=""nonLoginDetails.aspx?ID=" & first & """>List Gujing</a>", visitor.Page)
        Assert.Contains("<a href=""nonLoginDetails.aspx?ID=" & second & """>List Jiannanchun</a>", visitor.Page)
    End Sub

    <Fact>
    Public Sub DetailsShowVisitorsTheUploaderAndSendMembersOn()
        Dim uploader As String = Browser.Unique("uploader")
        ' A fixed upload date lets the shown time be checked for its year, 2026.
        Dim id As Long = Db.AddSpirit("Details Dongjiu", 90, "Guizhou", 2, "2026-03-04 05:06:07", uploader)
        Dim visitor As New Browser()
        visitor.Open("nonLoginDetails.aspx?ID=" & id)
        Assert.Contains("Details Dongjiu", visitor.Table("GridView1"))
        Assert.Equal(uploader, visitor.Text("lb_uploadName"))
        Assert.Contains("2026", visitor.Text("lb_uploadTime"))
        Assert.Contains("id=""ctl00_MainContent_hpl_uploadUser"" href=""ViewProfile.aspx?dinerID=" & uploader & """", visitor.Page)
        ' Text yields "" whether lb_uploadName is empty or missing, so this only shows that no
        ' uploader name appears for ID 0.
        visitor.Open("nonLoginDetails.aspx?ID=0")
        Assert.Equal("", visitor.Text("lb_uploadName"))

        Dim member As Browser = Browser.Member(Browser.Unique("reader"))
        member.Open("nonLoginDetails.aspx?ID=" & id)
        ' Members are redirected from the sign-in-first details page to Details.aspx with the same
        ' ID.
        Assert.EndsWith("/Details.aspx?ID=" & id, member.Address.ToString())
        Assert.Contains("Details Dongjiu", member.Page)
        Assert.Contains("<a href=""ViewProfile.aspx?dinerID=" & uploader & """>", member.Page)
    End Sub

    <Fact>
    Public Sub ListByTagShowsOnlyThatPlaceWithStars()
        ' A Unique place keeps other tests' rows out of this tag's list.
        Dim place As String = Browser.Unique("place")
        Db.AddSpirit("Tag Three", 10, place, 3)
        Db.AddSpirit("Tag One", 10, place, 1)
        Db.AddSpirit("Tag Elsewhere", 10, "Elsewhere", 3)
        Dim visitor As New Browser()
        visitor.Open("SpiritListByTag.aspx?tag=" & place)
        Dim list As String = visitor.Table("GridView1")
        ' Stars render as that many asterisks, escaped here as \* because Assert.Matches takes a
        ' regex; the price 10 shows as 10.
        Assert.Matches(">Tag Three</a></td><td>10</td><td>" & place & "</td><td>\*\*\*</td>", list)
        Assert.Matches(">Tag One</a></td><td>10</td><td>" & place & "</td><td>\*</td>", list)
        Assert.DoesNotContain("Tag Elsewhere", list)
    End Sub

End Class
