Imports System.Xml

''' <summary>
''' Checks rss.aspx through a plain HttpClient that carries no sign-in cookie.
''' </summary>
Public Class RssTests

    <Fact>
    Public Sub FeedHoldsOneItemPerSpirit()
        Db.AddSpirit("Rss Moutai", 299.5, "Guizhou", 5)
        Db.AddSpirit("Rss Fenjiu", 48, "Shanxi", 4)
        Dim response = New Net.Http.HttpClient().GetAsync(New Uri(Browser.Root, "rss.aspx")).Result
        Assert.Equal("application/rss+xml", response.Content.Headers.ContentType.MediaType)
        Dim feed As New XmlDocument()
        ' Any leading U+FEFF byte-order mark is trimmed so the string begins with the XML itself
        ' before LoadXml parses it.
        feed.LoadXml(response.Content.ReadAsStringAsync().Result.TrimStart(ChrW(&HFEFF)))
        Dim items As XmlNodeList = feed.SelectNodes("/rss/channel/item")
        ' There is one item per SpiritList row across the whole shared table.
        Assert.Equal(CLng(Db.Query("SELECT COUNT(*) FROM SpiritList")), CLng(items.Count))
        Dim moutai As XmlNode = feed.SelectSingleNode("/rss/channel/item[title='Rss Moutai']")
        ' The price 299.5 must appear as written at the start of the description.
        Assert.StartsWith("Price: 299.5", moutai.SelectSingleNode("description").InnerText)
        Assert.NotNull(feed.SelectSingleNode("/rss/channel/item[title='Rss Fenjiu']"))
    End Sub

End Class
