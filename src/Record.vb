''' <summary>
''' Reads and deletes the operation log, the table OperateRecord of schema.sql, in PostgreSQL.
''' A04_cTime is text 'yyyy-MM-dd HH:mm:ss', so its first ten characters are the day.
''' </summary>
Friend Class Record
    Private ReadOnly connectionString As String

    Private Sub New(ByVal connectionString As String)
        Me.connectionString = connectionString
    End Sub

    ''' <summary>Nothing means the connection string OperateRecord of App.config.</summary>
    Public Shared Function Create(ByVal connectionString As String) As Record
        If connectionString Is Nothing Then
            connectionString = Configuration.ConfigurationManager.ConnectionStrings("OperateRecord").ConnectionString
        End If
        Return New Record(connectionString)
    End Function

    Public Function Query(ByVal date1 As Date, ByVal date2 As Date) As InfoCollection
        Return Query(Nothing, date1, date2)
    End Function

    ''' <summary>Entries of date1 through date2, both days whole; of userName only unless it is Nothing.</summary>
    Public Function Query(ByVal userName As String, ByVal date1 As Date, ByVal date2 As Date) As InfoCollection
        Dim sql As String = "SELECT A01_Id, A02_cComputer, A03_cUserName, A04_cTime, A05_cOperate FROM OperateRecord" &
            " WHERE left(A04_cTime, 10) BETWEEN @date1 AND @date2"
        If userName IsNot Nothing Then sql &= " AND A03_cUserName = @userName"
        Dim mdls As New InfoCollection
        Using conn As New Npgsql.NpgsqlConnection(connectionString), cmd As New Npgsql.NpgsqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("date1", date1.ToString("yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("date2", date2.ToString("yyyy-MM-dd"))
            If userName IsNot Nothing Then cmd.Parameters.AddWithValue("userName", userName)
            conn.Open()
            Using dr = cmd.ExecuteReader
                While dr.Read
                    Dim mdl As New Info
                    With mdl.Value
                        .A01_Id = dr.GetInt32(0)
                        .A02_cComputer = dr.GetString(1)
                        .A03_cUserName = dr.GetString(2)
                        .A04_cTime = dr.GetString(3)
                        .A05_cOperate = dr.GetString(4)
                    End With
                    mdls.Add(mdl)
                End While
            End Using
        End Using
        Return mdls
    End Function

    ''' <summary>Removes every entry on or before the day of toDate.</summary>
    Public Function Delete(ByVal toDate As Date) As Common.ExecResult
        Try
            Using conn As New Npgsql.NpgsqlConnection(connectionString),
                  cmd As New Npgsql.NpgsqlCommand("DELETE FROM OperateRecord WHERE left(A04_cTime, 10) <= @date", conn)
                cmd.Parameters.AddWithValue("date", toDate.ToString("yyyy-MM-dd"))
                conn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return Common.ExecResult.Success
        Catch ex As Npgsql.NpgsqlException
            Common.Debug.myMsg(ex.Message, "提示")
            Return Common.ExecResult.Fail
        End Try
    End Function
End Class
