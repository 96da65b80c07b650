' Shows another diner's profile to a signed-in user. Anonymous visitors go to a public profile
' page, and users requesting their own dinerID go to their own profile page. Otherwise the dinerID
' from the query string is looked up in UserProfile with a parameterized OLE DB query, and
' HTML-encoded values from the first row fill the labels.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports System.Configuration

Public Class ViewProfile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not (User.Identity.IsAuthenticated) Then
            Response.Redirect("nonLoginViewProfile.aspx")

        ElseIf User.Identity.Name = Request.QueryString("dinerID") Then
            ' Redirect ends the response by default, so the lookup below never runs for the
            ' viewer's own ID.
            Response.Redirect("MyProfile.aspx?dinerID=" + User.Identity.Name)
        Else

            Dim sql_str As String
            sql_str = "SELECT * FROM UserProfile WHERE dinerID=@f1"

            Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
            Dim cmd As New OleDbCommand(sql_str, conn)

            Dim objReader As OleDbDataReader
            conn.Open()

            ' OLE DB binds parameters by position, so "@f1" only labels the single placeholder.
            cmd.Parameters.AddWithValue("@f1", Request.QueryString("dinerID"))
            objReader = cmd.ExecuteReader()

            ' Only the first matching row is used; with none, the labels stay empty.
            If objReader.Read() Then
                If Not IsDBNull(objReader.Item("firstName")) Then
                    ' HtmlEncode turns characters such as < and & into entities before the text
                    ' reaches the page.
                    lb_profile.Text = Server.HtmlEncode(objReader.Item("firstName"))
                End If

                If Not IsDBNull(objReader.Item("firstName")) Then
                    lb_comment.Text = Server.HtmlEncode(objReader.Item("firstName"))
                End If

                If Not IsDBNull(objReader.Item("firstName")) Then
                    lb_upload.Text = Server.HtmlEncode(objReader.Item("firstName"))
                End If
            End If

            ' The reader keeps its connection busy, so it is closed first.
            objReader.Close()
            conn.Close()

        End If

    End Sub


End Class
