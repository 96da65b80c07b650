' On each load, the page makes sure the signed-in member has a row in aspnet_UsersInRoles,
' inserting one with RoleId "2" when none exists. It then sets that row's RoleId to "1" if
' SpiritList holds any entry whose diner_fkid equals the user name. Last, it reads the row back to
' fill the role label and decide whether the other-users link is shown. The order matters: the
' update needs the inserted row to change, and the display reads the result of both writes. Each
' step opens its own connection from the SpiritConnString setting.
Imports System.Data.OleDb
Imports System.Configuration
Imports System.Web.Security

Public Class MyProfile
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim conn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim sqlQuary As String
        Dim reader As OleDbDataReader

        '-----------------------------------get role "SUPER_USER_ROLE"----------------------------------------------------------------------
        sqlQuary = "SELECT * FROM aspnet_UsersInRoles WHERE UserId = @f01"

        conn = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
        ' OleDb binds parameters by the order they are added, not by their @names, so each command
        ' adds its values in the order the placeholders appear.
        cmd = New OleDbCommand(sqlQuary, conn)
        conn.Open()

        'verify if the user have a role , if not create one, default to "BASIC_USER_ROLE"
        cmd.Parameters.AddWithValue("@f01", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        reader = cmd.ExecuteReader()
        ' HasRows reports whether the query matched anything, whether or not Read found a row.
        reader.Read()

        If reader.HasRows = False Then
            Dim conn3 As OleDbConnection
            Dim cmd3 As OleDbCommand
            Dim sqlQuary3 As String

            sqlQuary3 = "INSERT INTO aspnet_UsersInRoles (UserId, RoleId) VALUES (@f02, @f03)"

            conn3 = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
            cmd3 = New OleDbCommand(sqlQuary3, conn3)
            conn3.Open()
            cmd3.Parameters.AddWithValue("@f02", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            ' A new member starts at RoleId "2", which the display step shows as Basic User.
            cmd3.Parameters.AddWithValue("@f03", "2")
            cmd3.ExecuteNonQuery()
            conn3.Close()

        End If
        conn.Close()

        '-----------------------------------GIVE A DINER "SuperUserRole" if user have an entry in SpiritList----------------------------------------------------------------------

        Dim conn2 As OleDbConnection
        Dim cmd2 As OleDbCommand
        Dim sqlQuary2 As String
        Dim reader2 As OleDbDataReader

        sqlQuary2 = "SELECT * FROM SpiritList WHERE diner_fkid=@f1"

        conn2 = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
        cmd2 = New OleDbCommand(sqlQuary2, conn2)
        conn2.Open()
        ' SpiritList is matched on the user name, not on the provider key used for the role table.
        cmd2.Parameters.AddWithValue("@f1", User.Identity.Name)
        reader2 = cmd2.ExecuteReader()
        reader2.Read()

        If reader2.HasRows Then
            Dim conn5 As OleDbConnection
            Dim cmd5 As OleDbCommand
            Dim sqlQuary5 As String
            ' This sets every role row of this user to "1". The insert above guarantees at least
            ' one row exists.
            sqlQuary5 = "UPDATE aspnet_UsersInRoles SET RoleId=@f11 WHERE UserId = @f22"
            conn5 = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
            cmd5 = New OleDbCommand(sqlQuary5, conn5)
            conn5.Open()
            cmd5.Parameters.AddWithValue("@f11", "1")
            cmd5.Parameters.AddWithValue("@f22", Membership.GetUser(User.Identity.Name).ProviderUserKey)
            cmd5.ExecuteNonQuery()
            conn5.Close()
        End If

        conn2.Close()


        '-----------------------------------Disply a label in the page----------------------------------------------------------------------

        Dim conn1 As OleDbConnection
        Dim cmd1 As OleDbCommand
        Dim sqlQuary1 As String
        Dim reader1 As OleDbDataReader

        sqlQuary1 = "SELECT UserId, RoleId FROM aspnet_UsersInRoles WHERE UserId=@f111"

        conn1 = New OleDbConnection(ConfigurationManager.ConnectionStrings("SpiritConnString").ConnectionString)
        cmd1 = New OleDbCommand(sqlQuary1, conn1)
        conn1.Open()

        cmd1.Parameters.AddWithValue("@f111", Membership.GetUser(User.Identity.Name).ProviderUserKey)
        reader1 = cmd1.ExecuteReader()
        reader1.Read()

        ' If RoleId is neither "1" nor "2", the label text and link visibility stay as the markup
        ' sets them.
        If reader1("RoleId") = "2" Then
            lb_userRole.Text = "Basic User"
            hpl_otherUsers.Visible = False
        ElseIf reader1("RoleId") = "1" Then
            lb_userRole.Text = "Super User"
            hpl_otherUsers.Visible = True
        End If

        conn1.Close()
    End Sub

End Class
