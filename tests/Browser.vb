Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' One visitor of the running site: keeps its cookies, follows redirects and posts the page's form
''' back as a browser does, with every field's current value; fields are named by control ID.
''' </summary>
Public Class Browser

    Public Shared ReadOnly Root As New Uri("http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/")

    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = Root, .Timeout = TimeSpan.FromMinutes(5)}

    ''' <summary>The last page's address, after redirects.</summary>
    Public Address As Uri
    Public Page As String

    Public Function Open(ByVal path As String) As String
        Return Take(Client.GetAsync(path).Result)
    End Function

    ''' <summary>Posts the form with the named fields changed and the named file inputs ("id|file name") filled.</summary>
    Public Function Post(ByVal fields As Dictionary(Of String, String), Optional ByVal files As Dictionary(Of String, Byte()) = Nothing) As String
        Dim values As Dictionary(Of String, String) = Form()
        For Each field In fields
            values(If(field.Key.StartsWith("__"), field.Key, FieldName(field.Key))) = field.Value
        Next
        Dim content As New MultipartFormDataContent()
        For Each value In values
            content.Add(New StringContent(value.Value), value.Key)
        Next
        If files IsNot Nothing Then
            For Each file In files
                content.Add(New ByteArrayContent(file.Value), FieldName(file.Key.Split("|"c)(0)), file.Key.Split("|"c)(1))
            Next
        End If
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(Page, "<form [^>]*action=""([^""]*)""").Groups(1).Value)
        Return Take(Client.PostAsync(New Uri(Address, action), content).Result)
    End Function

    ''' <summary>What the page's form posts as it stands: hidden and text inputs, selected options, text areas.</summary>
    Public Function Form() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Page, "<input ([^>]*)>")
            Dim kind As String = Attribute(input.Value, "type")
            If kind = "hidden" OrElse kind = "text" OrElse kind = "password" Then values(Attribute(input.Value, "name")) = Attribute(input.Value, "value")
        Next
        For Each list As Match In Regex.Matches(Page, "<select name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(list.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not selected.Success Then selected = Regex.Match(list.Groups(2).Value, "<option value=""([^""]*)""")
            values(list.Groups(1).Value) = WebUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        For Each area As Match In Regex.Matches(Page, "<textarea [^>]*name=""([^""]+)""[^>]*>(?:\r?\n)?(.*?)</textarea>", RegexOptions.Singleline)
            values(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return values
    End Function

    ''' <summary>The name the page posts for a control ID, e.g. ctl00$MainContent$tb_sName.</summary>
    Public Function FieldName(ByVal id As String) As String
        Dim name As Match = Regex.Match(Page, "name=""([^""]*\$" & Regex.Escape(id) & ")""")
        Assert.True(name.Success, "no field " & id & " on " & Address.ToString())
        Return name.Groups(1).Value
    End Function

    ''' <summary>The text of the element with the given control ID.</summary>
    Public Function Text(ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Page, "id=""[^""]*_" & id & """[^>]*>(.*?)</", RegexOptions.Singleline).Groups(1).Value)
    End Function

    ''' <summary>The HTML of the table-rendered control (GridView, DataList, DetailsView) with the given ID.</summary>
    Public Function Table(ByVal id As String) As String
        Return Regex.Match(Page, "id=""[^""]*_" & id & """.*?</table>", RegexOptions.Singleline).Value
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\b" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    Private Function Take(ByVal response As HttpResponseMessage) As String
        Address = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, CInt(response.StatusCode) & " from " & Address.ToString() & ": " & Page)
        Return Page
    End Function

    ''' <summary>Registers the member name through Register.aspx, which signs this visitor in.</summary>
    Public Sub Register(ByVal name As String)
        Open("Account/Register.aspx")
        Post(New Dictionary(Of String, String) From {{"UserName", name}, {"Password", Password}, {"ConfirmPassword", Password}, {"Email", name & "@example.com"}, {"StepNextButtonButton", "Create User"}})
    End Sub

    ''' <summary>Registers a member, then signs in on a new Browser through Login.aspx.</summary>
    Public Shared Function Member(ByVal name As String) As Browser
        Call New Browser().Register(name)
        Dim signedIn As New Browser()
        signedIn.Open("Account/Login.aspx")
        signedIn.Post(New Dictionary(Of String, String) From {{"UserName", name}, {"Password", Password}, {"LoginButton", "Log In"}})
        Assert.Contains("Welcome <span>" & name & "</span>!", signedIn.Page)
        Return signedIn
    End Function

    Public Const Password As String = "Secret#1"

    ''' <summary>A name no other test uses, e.g. "diner1a2b3c4d".</summary>
    Public Shared Function Unique(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

End Class
