''' <summary>
''' Page code-behind with an empty Load handler and an asterisk rating helper.
''' </summary>
Public Class SpiritListByTag
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Appends one asterisk per point, so 3 gives "***"; zero or negative gives an empty string.
    ''' </summary>
    Protected Function showStar(ByVal star As Integer)
        Dim newString As String = ""
        For counter = 1 To star
            newString = newString & "*"
        Next
        Return newString
    End Function


End Class
