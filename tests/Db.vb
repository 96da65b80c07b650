Imports Mono.Data.Sqlite

''' <summary>The site's database (SPIRIT_DB), where tests put their rows and read what the site wrote.</summary>
Public Module Db

    ''' <summary>Runs sql with the values bound to @p0, @p1, ... and returns the first column of its first row.</summary>
    Public Function Query(ByVal sql As String, ParamArray values() As Object) As Object
        Using connection As New SqliteConnection("Data Source=" & Environment.GetEnvironmentVariable("SPIRIT_DB") & ";Journal Mode=WAL")
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Adds a SpiritList row and returns its ID.</summary>
    Public Function AddSpirit(ByVal name As String, ByVal price As Double, ByVal producedIn As String, ByVal star As Integer, Optional ByVal uploadDate As String = "2026-01-01 12:00:00", Optional ByVal diner As String = "seed") As Long
        Return CLng(Query("INSERT INTO SpiritList (spiritName, spiritPrice, percentageAlochol, producedIn, manufacturer, manuWebsite, picture, detail, uploadDate, diner_fkid, star) " &
                          "VALUES (@p0, @p1, 53, @p2, 'Distillery', 'http://example.com', 'Pictures/none.png', 'Strong', @p3, @p4, @p5); SELECT last_insert_rowid()",
                          name, price, producedIn, uploadDate, diner, star))
    End Function

End Module
