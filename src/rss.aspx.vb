' Replaces the page's output with an RSS 2.0 feed written straight onto the response stream. A
' channel header is written first, and then every row of SpiritList becomes one item built from
' that row's columns. Elements nest as rss, then channel, then item, then description, and the
' closing calls must mirror that order. After the writer is flushed and closed, Response.End stops
' the page from rendering anything further.
Imports System.Xml
Imports System.Text

Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports System.Configuration

Public Class rss
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clearing discards any buffered output, so the feed becomes the whole response body.
        Response.Clear()
        Response.ContentType = "application/rss+xml"

        ' The writer bypasses normal page rendering, and the chosen encoding is named in the XML
        ' declaration that follows.
        Dim writer As XmlTextWriter = New XmlTextWriter(Response.OutputStream, Encoding.UTF8)
        writer.WriteStartDocument()

        ' Write the start of the RSS element.
        writer.WriteStartElement("rss")
        writer.WriteAttributeString("version", "2.0")

        writer.WriteStartElement("channel")

        Dim sql_str As String
        sql_str = "SELECT * FROM SpiritList"

        Dim conn As New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
        Dim cmd As New OleDbCommand(sql_str, conn)

        Dim objReader As OleDbDataReader
        conn.Open()

        objReader = cmd.ExecuteReader()

        writer.WriteElementString("title", "Chinese Spirit and Liquired")
        writer.WriteElementString("link", "http://localhost:58219/List.aspx")
        writer.WriteElementString("description", "Enjoy youself with this website, Thank you!")
        writer.WriteElementString("language", "en-us")

        ' Each row adds one item, so an empty table yields a channel with only its header
        ' elements.
        While objReader.Read()

            writer.WriteStartElement("item")
            ' ToString turns DBNull into an empty string, so a null column produces an empty
            ' element.
            writer.WriteElementString("title", objReader.Item("spiritName").ToString)
            writer.WriteElementString("author", "Doe, Jordan")
            writer.WriteElementString("link", objReader.Item("manuWebsite").ToString)

            writer.WriteStartElement("description")
            ' WriteString escapes characters such as & and <, and the vbNewLine breaks put the
            ' rating and the detail on separate lines.
            writer.WriteString("Price: " + objReader.Item("spiritPrice").ToString)
            writer.WriteString("   Persentage Alochol: " + objReader.Item("percentageAlochol").ToString)
            writer.WriteString("   Produced In: " + objReader.Item("producedIn").ToString)
            writer.WriteString("   Manufacturer: " + objReader.Item("manufacturer").ToString + vbNewLine)
            writer.WriteString("Star: " + objReader.Item("star").ToString + vbNewLine)
            writer.WriteString("Detail: " + objReader.Item("detail").ToString)
            writer.WriteEndElement()

            ' Closes item, since the previous call closed description.
            writer.WriteEndElement()

        End While
        objReader.Close()
        conn.Close()

        ' Close the channel element, then the RSS element.
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteEndDocument()

        ' Flushing before Response.End matters, because ending the request stops any later output.
        writer.Flush()
        writer.Close()

        Response.End()
    End Sub

End Class
