''' <summary>
''' Page code-behind whose Load handler is empty, so it adds no server-side behaviour.
''' </summary>
Public Class nonLoginViewProfile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
