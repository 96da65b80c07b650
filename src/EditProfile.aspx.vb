' Loads the signed-in user's UserProfile row, keyed by dinerID equal to the identity name, into
' the edit form on first request, and on submit writes the form back to that same row. An uploaded
' portrait is saved under a GUID name in the Pictures folder and its relative path stored, but
' only if its extension matches an installed image decoder. Date of birth comes from three
' drop-downs: bindYear and bindMonth fill year and month once, and bindDay rebuilds the day list
' from the selected year and month.
Imports System.Data.OleDb
Imports System.Configuration

Public Class EditProfile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        ' The lists are filled only on the first request, since Items.Add appends and refilling on
        ' postback would duplicate every year and month.
        If Not IsPostBack Then
            bindYear()
            bindMonth()
            ' bindDay reads the selected year and month, so it must run after they are bound.
            bindDay()

            Dim con As OleDbConnection
            Dim com As OleDbCommand
            Dim reader As OleDbDataReader

            Dim sql As String = "SELECT * FROM UserProfile WHERE dinerID=@f1"
            con = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
            com = New OleDbCommand(sql, con)
            con.Open()
            com.Parameters.AddWithValue("@f1", User.Identity.Name)
            reader = com.ExecuteReader()


            reader.Read()
            ' Each column is copied only when it is not null, so null fields leave the control at
            ' its default.
            If Not IsDBNull(reader("firstName")) Then
                tb_firstName.Text = reader("firstName")
            End If


            If Not IsDBNull(reader("lastName")) Then
                tb_lastName.Text = reader("lastName")
            End If

            If Not IsDBNull(reader("gender")) Then
                ddl_gender.SelectedValue = reader("gender")
            End If

            If Not IsDBNull(reader("nationality")) Then
                tb_nationality.Text = reader("nationality")
            End If

            If Not IsDBNull(reader("dateOfBirth")) Then
                ' The day list is rebuilt for the stored year and month before the day is selected.
                Dim time As Date = reader("dateOfBirth")
                ' The stored date's year and month must match items that bindYear and bindMonth
                ' created, because SelectedValue has to name an existing item.
                ddl_year.SelectedValue = time.Year
                ddl_month.SelectedValue = time.Month
                bindDay()
                ddl_day.SelectedValue = time.Day
            End If

            If Not IsDBNull(reader("myDescription")) Then
                tb_myDescription.Text = reader("myDescription")
            End If

            reader.Close()
            con.Close()
        End If

    End Sub

    Protected Sub btn_submit_Click(sender As Object, e As System.EventArgs) Handles btn_submit.Click


        Dim fileName As String = ""
        Dim hasPortrait As Boolean = False
        ' When there is no image upload, the shorter UPDATE below leaves the stored protrait value
        ' unchanged.
        If fup_protrait.HasFile = True Then
            Dim extension As String = getFormate(fup_protrait.FileName)

            If isImageExtension(extension) Then
                fileName = Guid.NewGuid().ToString() & extension
                ' The file goes to the Pictures folder on disk, and the database gets the relative
                ' path "Pictures/" plus the GUID name.
                fup_protrait.SaveAs(Server.MapPath("Pictures") + "/" & fileName)
                hasPortrait = True
            End If
        End If


        ' bindDay keeps the day within the month, so a February in a non-leap year offers only 28
        ' days.
        Dim time As New Date(ddl_year.SelectedValue, ddl_month.SelectedValue, ddl_day.SelectedValue)

        Dim sql As String
        If hasPortrait Then
            sql = "UPDATE UserProfile SET firstName=@f1, lastName=@f2, gender=@f3, nationality=@f4, protrait=@f5, dateOfBirth=@f6, myDescription=@f7 WHERE dinerID=@f8"
        Else
            sql = "UPDATE UserProfile SET firstName=@f1, lastName=@f2, gender=@f3, nationality=@f4, dateOfBirth=@f6, myDescription=@f7 WHERE dinerID=@f8"
        End If

        Dim con As OleDbConnection
        Dim com As OleDbCommand

        con = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
        com = New OleDbCommand(sql, con)
        con.Open()
        ' OleDb binds parameters by position, not by name, so the order they are added must follow
        ' the placeholder order in the SQL, and @f5 is added only when that SQL contains it.
        com.Parameters.AddWithValue("@f1", tb_firstName.Text)
        com.Parameters.AddWithValue("@f2", tb_lastName.Text)
        com.Parameters.AddWithValue("@f3", ddl_gender.SelectedValue)
        com.Parameters.AddWithValue("@f4", tb_nationality.Text)
        If hasPortrait Then
            com.Parameters.AddWithValue("@f5", "Pictures/" & fileName)
        End If

        com.Parameters.AddWithValue("@f6", time)
        com.Parameters.AddWithValue("@f7", tb_myDescription.Text)
        com.Parameters.AddWithValue("@f8", User.Identity.Name)

        com.ExecuteNonQuery()
        con.Close()

        Response.Redirect("nonLgoinMyProfile.aspx")

    End Sub


    ''' <summary>
    ''' Takes the text after the last dot and adds a leading dot, so "a.b.jpg" gives ".jpg", while a
    ''' name with no dot, such as "photo", gives ".photo".
    ''' </summary>
    Public Function getFormate(ByVal fileName As String)
        Dim x() As String
        x = fileName.Split(New Char() {"."})
        Dim formate As String = x(x.Length - 1)
        Return "." + formate
    End Function

    ''' <summary>
    ''' Decoder patterns look like "*.JPG;*.JPEG", and after trimming the star they are compared
    ''' ignoring case, so ".jpg" matches.
    ''' </summary>
    Private Function isImageExtension(ByVal extension As String) As Boolean
        For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
            For Each pattern As String In codec.FilenameExtension.Split(";"c)
                If String.Equals(pattern.Trim().TrimStart("*"c), extension, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function


    ''' <summary>
    ''' Runs from the current year minus 100 to the current year inclusive, which is 101 items.
    ''' </summary>
    Public Sub bindYear()
        Dim startYear As Integer = Date.Now.Year - 100
        Dim endYear As Integer = Date.Now.Year

        For i As Integer = startYear To endYear
            ddl_year.Items.Add(New ListItem(i.ToString()))
        Next
    End Sub

    Public Sub bindMonth()
        For i As Integer = 1 To 12
            ddl_month.Items.Add(i.ToString())
        Next
    End Sub
    ''' <summary>
    ''' The previous day is kept if it is still valid; if 31 was chosen and the month changes to
    ''' April, 31 no longer exists and the first item, 1, becomes selected.
    ''' </summary>
    Public Sub bindDay()
        Dim year As String = ddl_year.SelectedValue
        Dim month As String = ddl_month.SelectedValue
        Dim selectedDay As String = ddl_day.SelectedValue

        Dim dayCount As Integer = Date.DaysInMonth(year, month)

        ddl_day.Items.Clear()
        For i As Integer = 1 To dayCount
            ddl_day.Items.Add(i.ToString())
        Next

        If ddl_day.Items.FindByValue(selectedDay) IsNot Nothing Then
            ddl_day.SelectedValue = selectedDay
        End If

    End Sub

    Public Sub ddl_year_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_year.SelectedIndexChanged
        bindDay()
    End Sub

    Public Sub ddl_month_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_month.SelectedIndexChanged
        bindDay()
    End Sub



End Class
