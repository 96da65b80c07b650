' Handles a form that adds one spirit to the SpiritList table, with an optional picture. On a
' valid post, Button1_Click works out the picture's extension, checks real image content with
' getPictureFormat, saves the file under a GUID name, inserts the row and redirects to List.aspx.
' getPictureFormat relies on getFormate for the extension the client sent.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Drawing.Imaging
Imports System.Web.UI.WebControls

Public Class addNew
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The validators run again on the server, for posts that did not pass them in the browser.
        If Not Page.IsValid Then
            Exit Sub
        End If

        ' getFormate keeps the text after the last dot, so "a.b.jpg" gives ".jpg".
        Dim pictureFormat As String = getFormate(fup_picture.FileName)

        If fup_picture.HasFile Then
            ' Nothing means the upload did not decode as an image, so nothing is saved or
            ' inserted.
            pictureFormat = getPictureFormat(fup_picture)
            If pictureFormat Is Nothing Then
                Exit Sub
            End If
        End If

        ' A new GUID per post keeps saved pictures from overwriting each other.
        Dim pictureName As String = Guid.NewGuid.ToString & pictureFormat

        If fup_picture.HasFile Then
            fup_picture.SaveAs(Server.MapPath("Pictures") + "/" + pictureName)
        End If

        Dim sqlStmt As String = "INSERT INTO SpiritList (spiritName, spiritPrice, percentageAlochol, producedIn, manufacturer, manuWebsite, picture, detail, uploadDate, diner_fkid) VALUES (@f1,@f2,@f3,@f4,@f5,@f6,@f8,@f9,@f10,@f11)"
        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
        Dim command As New OleDbCommand(sqlStmt, conn)
        conn.Open()

        ' OleDb binds parameters by position, not name, so these calls must follow the VALUES
        ' order.
        command.Parameters.AddWithValue("@f1", tb_sName.Text)
        command.Parameters.AddWithValue("@f2", tb_sPrice.Text)
        command.Parameters.AddWithValue("@f3", tb_perAlochol.Text)
        command.Parameters.AddWithValue("@f4", tb_produecdIn.Text)
        command.Parameters.AddWithValue("@f5", tb_mName.Text)
        command.Parameters.AddWithValue("@f6", tb_mURL.Text)
        command.Parameters.AddWithValue("@f8", "Pictures/" & pictureName)
        command.Parameters.AddWithValue("@f9", tb_details.Text)
        command.Parameters.AddWithValue("@f10", Format(Now, "yyyy-MM-dd HH:mm:ss"))
        ' The signed-in user's name fills diner_fkid.
        command.Parameters.AddWithValue("@f11", User.Identity.Name)

        command.ExecuteNonQuery()
        conn.Close()
        command.Dispose()
        conn.Dispose()
        Response.Redirect("List.aspx")
    End Sub

    ''' <summary>
    ''' A name with no dot gives "." plus the whole name.
    ''' </summary>
    Public Function getFormate(ByVal fileName As String)
        Dim arr As String() = fileName.Split(New Char() {"."c})
        Dim ext As String = arr(arr.Length - 1)
        Return "." & ext
    End Function

    Private Function getPictureFormat(ByVal upload As FileUpload) As String
        Try
            ' Image.FromStream throws ArgumentException for data that is not a decodable image,
            ' which the Catch turns into Nothing.
            Using img As System.Drawing.Image = System.Drawing.Image.FromStream(upload.FileContent)
                For Each codec As ImageCodecInfo In ImageCodecInfo.GetImageDecoders()
                    If codec.FormatID = img.RawFormat.Guid Then
                        Dim exts As String() = codec.FilenameExtension.Split(New Char() {";"c})
                        Dim clientExt As String = getFormate(upload.FileName)
                        For Each ext As String In exts
                            ' The codec lists patterns like "*.JPG;*.JPEG", so "a.jpeg" keeps
                            ' ".jpeg".
                            If String.Equals(ext.TrimStart("*"c), clientExt, StringComparison.OrdinalIgnoreCase) Then
                                Return clientExt
                            End If
                        Next
                        ' If the client's extension is not listed, the first one is used, so a PNG
                        ' named "a.jpg" becomes ".png".
                        Return exts(0).TrimStart("*"c).ToLowerInvariant()
                    End If
                Next
            End Using
        Catch ex As ArgumentException
        Finally
            ' Rewinds the stream after decoding so SaveAs writes the file from its start.
            upload.FileContent.Position = 0
        End Try
        Return Nothing
    End Function

End Class
