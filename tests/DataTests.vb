Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' Binds a DayView to a table filled by a real ADO.NET adapter on an SQLite file.
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Despite its name it returns the first column of the first row of any query, as Object.
    ''' Callers convert it with CLng or CStr, and SQLite yields 64-bit integers for COUNT(*) and
    ''' last_insert_rowid(), hence the 3L comparisons.
    ''' </summary>
    Private Shared Function Count(ByVal conn As SqliteConnection, ByVal sql As String) As Object
        Using cmd As New SqliteCommand(sql, conn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub BoundRowsLoadRefreshAddUpdateAndDelete()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        ' The database file sits in a per-run temp folder. The Finally closes the connection
        ' before deleting the folder, because an open file can block the delete.
        Dim conn As New SqliteConnection("Data Source=" & Path.Combine(folder, "items.db"))
        conn.Open()
        Try
            ' Column order Id, StartTime, EndTime, ItemDate, Text fixes the field indexes 1 to 4
            ' used on the DayView below.
            Using cmd As New SqliteCommand("CREATE TABLE Items (Id INTEGER PRIMARY KEY, StartTime DATETIME, EndTime DATETIME, ItemDate DATETIME, Text TEXT)", conn)
                cmd.ExecuteNonQuery()
            End Using
            ' Two seed rows for today, 9:00 to 10:00 and 14:00 to 15:00, with texts "Row at 9" and
            ' "Row at 14".
            For Each hour As Integer In {9, 14}
                Using cmd As New SqliteCommand("INSERT INTO Items (StartTime, EndTime, ItemDate, Text) VALUES (@s, @e, @d, @t)", conn)
                    cmd.Parameters.AddWithValue("@s", Date.Today.AddHours(hour))
                    cmd.Parameters.AddWithValue("@e", Date.Today.AddHours(hour + 1))
                    cmd.Parameters.AddWithValue("@d", Date.Today)
                    cmd.Parameters.AddWithValue("@t", "Row at " & hour)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Dim adapter As New SqliteDataAdapter("SELECT Id, StartTime, EndTime, ItemDate, Text FROM Items", conn)
            ' The builder derives INSERT, UPDATE and DELETE commands from the SELECT and the
            ' primary key; the adapter's Update needs them.
            Dim builder As New SqliteCommandBuilder(adapter)
            ' An inserted row takes back the key SQLite gave it, so that it can be updated and
            ' deleted later.
            AddHandler adapter.RowUpdated, Sub(sender, e)
                                               If e.StatementType = StatementType.Insert Then e.Row("Id") = Count(conn, "SELECT last_insert_rowid()")
                                           End Sub
            Dim table As New DataTable
            adapter.Fill(table)

            Ui.Run(Sub()
                       Dim errors As New List(Of Exception)
                       Dim dv As DayView = Ui.ShowDayView(errors)
                       dv.ItemDataSource = table
                       dv.ItemDataSourceAdapter = adapter
                       ' Indexes are positions in the SELECT list. Position 0, Id, is left
                       ' unmapped.
                       dv.ItemFieldStartTime = 1
                       dv.ItemFieldEndTime = 2
                       dv.ItemFieldDate = 3
                       dv.ItemFieldText = 4
                       dv.ItemDataEnabled = True

                       ' Refreshing twice must not duplicate items: the count stays 2 both in the
                       ' DayView and in the table.
                       dv.DataRefresh()
                       Assert.Equal(2, dv.ItemCount)
                       dv.DataRefresh()
                       Assert.Equal(2, dv.ItemCount)
                       Assert.Equal(2, table.Rows.Count)
                       Assert.Equal(Date.Today.AddHours(14), dv.Appointments.Find(Function(a) a.ItemText = "Row at 14").ItemStartTime)

                       ' The test expects a bound add to create a table row at once (3 rows),
                       ' while the database keeps 2 until DataUpdate runs.
                       dv.AddItem(Date.Today.AddHours(17), Date.Today.AddHours(18), Date.Today, "Added")
                       Assert.Equal(3, table.Rows.Count)
                       dv.DataUpdate()
                       Assert.Equal(3L, CLng(Count(conn, "SELECT COUNT(*) FROM Items")))

                       ' FindIndex returns Integer, narrowed implicitly to Short. set_ItemText is
                       ' the setter of the indexed ItemText property.
                       Dim index As Short = dv.Appointments.FindIndex(Function(a) a.ItemText = "Row at 9")
                       dv.set_ItemText(index, "Changed")
                       dv.DataUpdate()
                       ' "Row at 9" has the earliest StartTime, so MIN picks its row. The count
                       ' staying 3 shows the change was an update, not an insert.
                       Assert.Equal("Changed", CStr(Count(conn, "SELECT Text FROM Items WHERE StartTime = (SELECT MIN(StartTime) FROM Items)")))
                       Assert.Equal(3L, CLng(Count(conn, "SELECT COUNT(*) FROM Items")))

                       ' Clearing and updating must delete every row, including the 17:00 one,
                       ' whose key came back through the RowUpdated handler.
                       dv.Clear()
                       dv.DataUpdate()
                       Assert.Equal(0L, CLng(Count(conn, "SELECT COUNT(*) FROM Items")))
                       Assert.Empty(errors)
                   End Sub)
        Finally
            conn.Close()
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
