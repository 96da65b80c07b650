' Three pages for visitors who are not signed in. Each one sends an authenticated user to the
' matching signed-in page. Anonymous visitors get the page as its markup renders it.
' nonLoginDetails also loads the SpiritList row for the requested ID and fills in the uploader
' name, the upload date and a link to the uploader's profile.
Imports System.Data.OleDb
Imports System.Configuration
Public Class nonLgoinMyProfile
    Inherits System.Web.UI.Page

    '''<summary>
    '''HyperLink2 control.
    '''</summary>
    Protected WithEvents HyperLink2 As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''HyperLink3 control.
    '''</summary>
    Protected WithEvents HyperLink3 As Global.System.Web.UI.WebControls.HyperLink

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If User.Identity.IsAuthenticated Then
            ' The user name is passed on as dinerID. Response.Redirect ends the response here.
            Response.Redirect("MyProfile.aspx?dinerID=" & User.Identity.Name)
        End If
    End Sub

End Class

Public Class nonLoginAddNew
    Inherits System.Web.UI.Page

    '''<summary>
    '''HyperLink2 control.
    '''</summary>
    Protected WithEvents HyperLink2 As Global.System.Web.UI.WebControls.HyperLink

    '''<summary>
    '''HyperLink3 control.
    '''</summary>
    Protected WithEvents HyperLink3 As Global.System.Web.UI.WebControls.HyperLink

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If User.Identity.IsAuthenticated Then
            Response.Redirect("addNew.aspx")
        End If

    End Sub

End Class

Public Class nonLoginDetails
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If User.Identity.IsAuthenticated Then
            ' The ID parameter is forwarded as is, so the signed-in page gets the same value.
            Response.Redirect("Details.aspx?ID=" & Request.Params("ID"))

        Else
            Dim conn As OleDbConnection
            Dim cmd As OleDbCommand
            Dim sqlQuary As String
            Dim reader As OleDbDataReader

            sqlQuary = "SELECT * FROM SpiritList WHERE ID=@f1"

            conn = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
            cmd = New OleDbCommand(sqlQuary, conn)
            conn.Open()
            ' Request.Params looks through the query string, form fields, cookies and server
            ' variables, so ID can come from any of them.
            cmd.Parameters.AddWithValue("@f1", Request.Params("ID"))
            reader = cmd.ExecuteReader()
            ' With no such row, the labels and the link keep what the markup gives them.
            If reader.Read() Then
                ' A null column leaves the matching label with its markup text.
                If Not (IsDBNull(reader("diner_fkid"))) Then
                    lb_uploadName.Text = reader("diner_fkid")
                End If

                If Not (IsDBNull(reader("uploadDate"))) Then
                    lb_uploadTime.Text = reader("uploadDate")
                End If

                ' The profile link uses diner_fkid, the same user-name key that SpiritList stores
                ' for each upload.
                hpl_uploadUser.NavigateUrl = "ViewProfile.aspx?dinerID=" & reader("diner_fkid")
            End If

            reader.Close()
            conn.Close()


        End If

    End Sub

End Class
