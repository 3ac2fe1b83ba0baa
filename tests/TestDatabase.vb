Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>The tests' own database, TestCustomers.db, made anew by the program from its schema script.</summary>
Module TestDatabase

    Private ReadOnly FilePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestCustomers.db")

    ''' <summary>Drops the test database, so that the next fill creates it with the three sample customers.</summary>
    Sub Reset()
        SqliteConnection.ClearAllPools()
        File.Delete(FilePath)
    End Sub

    ''' <summary>Adds customers numbered from firstKey to lastKey.</summary>
    Sub AddCustomers(ByVal firstKey As Integer, ByVal lastKey As Integer)
        Using connection As New SqliteConnection("Data Source=" & FilePath)
            connection.Open()
            For key As Integer = firstKey To lastKey
                Using command As New SqliteCommand("INSERT INTO Customers (cust_pk, cust_Company) VALUES (@pk, @company)", connection)
                    command.Parameters.AddWithValue("@pk", key)
                    command.Parameters.AddWithValue("@company", "Company " & key)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

End Module
