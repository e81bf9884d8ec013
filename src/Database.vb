' Wraps MySQL access in functions that each open a fresh connection, run one statement and close
' it again. An empty Connection argument falls back to My.Settings.ConnectionString. Failures are
' caught and reported through Config.ShowError, and the function returns its default (0, an empty
' array or an empty string). Because of that, callers cannot tell an error apart from an empty
' result. Db_Query and Db_Query_Cmd return affected rows, Db_Reccount returns a scalar, and the
' Db_Get_Record variants return text from the rows.
Imports MySql.Data.MySqlClient

Module Database
    Public Function Db_Query(Sql As String, Optional Connection As String = "", Optional ShowMessage As Boolean = True) As Integer

        Dim myConn As MySqlConnection
        Dim myCmd As MySqlCommand
        Dim returned As Integer = 0

        ' IIf evaluates both branches, so the settings value is read even when a connection is
        ' supplied.
        Connection = IIf(Connection.Length = 0, My.Settings.ConnectionString, Connection)
        myConn = New MySqlConnection(Connection)

        Try
            myCmd = New MySqlCommand(Sql, myConn)

            myConn.Open()
            ' On failure returned stays 0, the same as a statement that touched no rows.
            returned = myCmd.ExecuteNonQuery()
            myConn.Close()
        Catch ex As Exception
            myConn.Close()

            If ShowMessage Then ShowError("DB_QUERY: " & Sql & vbCrLf & ex.ToString)
        End Try

        Return returned

    End Function

    ''' <summary>
    ''' The caller prepares cmd, typically with parameters; only its connection and text are set
    ''' here, and LastInsertedId comes back through ByRef.
    ''' </summary>
    Public Function Db_Query_Cmd(Sql As String, cmd As MySqlCommand, Optional Connection As String = "", Optional ShowMessage As Boolean = True, Optional ByRef LastInsertedId As Integer = 0) As Integer

        Dim myConn As MySqlConnection
        Dim returned As Integer = 0

        Connection = IIf(Connection.Length = 0, My.Settings.ConnectionString, Connection)
        myConn = New MySqlConnection(Connection)

        Try
            cmd.Connection = myConn
            cmd.CommandText = Sql

            myConn.Open()
            returned = cmd.ExecuteNonQuery()
            LastInsertedId = CInt(cmd.LastInsertedId)
            myConn.Close()
        Catch ex As Exception
            myConn.Close()

            If ShowMessage Then ShowError("DB QUERY CMD: " & Sql & vbCrLf & ex.ToString)

        End Try

        Return returned

    End Function

    Public Function Db_Reccount(SQL As String, Optional Connection As String = "", Optional ShowMessage As Boolean = True) As Integer

        Connection = IIf(Connection.Length = 0, My.Settings.ConnectionString, Connection)

        Dim myCmd As MySqlCommand
        Dim returned As Integer = 0

        Dim myConn As New MySqlConnection(Connection)
        myCmd = New MySqlCommand(SQL, myConn)

        Try
            myConn.Open()
            ' ExecuteScalar gives the first column of the first row; no rows yields Nothing, which
            ' CInt turns into 0, while a NULL value throws and is caught, also giving 0.
            returned = CInt(myCmd.ExecuteScalar)
            myConn.Close()

        Catch ex As Exception
            myConn.Close()
            If ShowMessage Then ShowError("DB_RECCOUNT: " & ex.Message & "SQL: " & SQL)
        End Try

        Return returned

    End Function

    Public Function Db_Get_Record(ByVal Sql As String, Optional Connection As String = "") As String()

        Dim myConn As MySqlConnection
        Dim myCmd As MySqlCommand
        Dim myReader As MySqlDataReader

        ' An empty array is returned when there are no rows or the query fails.
        Dim box(-1) As String
        Dim i As Integer = 0

        Connection = IIf(Connection.Length = 0, My.Settings.ConnectionString, Connection)
        myConn = New MySqlConnection(Connection)

        Try

            myConn.Open()

            myCmd = New MySqlCommand(Sql, myConn)
            myReader = myCmd.ExecuteReader

            Do While myReader.Read()
                ' The array grows by one slot per row, copying existing entries each time.
                ReDim Preserve box(i)
                ' Only the first column of each row is kept.
                box(i) = myReader(0).ToString
                i += 1
            Loop

            myReader.Close()
            myConn.Close()

        Catch ex As Exception
            myConn.Close()

            ' Unlike the functions above, this one has no ShowMessage switch; only
            ' showCriticalMessage can silence it.
            ShowError("Db Get Record: " & ex.Message & "SQL: " & Sql)

        End Try

        Return box

    End Function

    Public Function Db_Get_Record_Multi(ByVal Sql As String, Optional ByVal Max_Array As Integer = 2, Optional Connection As String = "") As String(,)

        Dim myConn As MySqlConnection
        Dim myCmd As MySqlCommand
        Dim myReader As MySqlDataReader

        Dim box(-1, -1) As String
        Dim i As Integer = 0

        Connection = IIf(Connection.Length = 0, My.Settings.ConnectionString, Connection)
        myConn = New MySqlConnection(Connection)

        Try

            myConn.Open()

            myCmd = New MySqlCommand(Sql, myConn)
            myReader = myCmd.ExecuteReader

            Do While myReader.Read()
                ' ReDim Preserve may only resize the last dimension, so rows go in the second
                ' index as box(column, row); with Max_Array = 2 and three rows the final shape is
                ' box(1, 2).
                ReDim Preserve box(Max_Array - 1, i)

                For j As Integer = 0 To Max_Array - 1
                    ' Max_Array must not exceed the query's column count; otherwise the read
                    ' throws, and the rows filled so far, including a partly filled last one, are
                    ' returned.
                    box(j, i) = myReader(j).ToString
                Next
                i += 1
            Loop

            myReader.Close()
            myConn.Close()

        Catch ex As Exception
            myConn.Close()
            ShowError("DB_RECCOUNT: " & ex.Message & "SQL: " & Sql)
        End Try

        Return box

    End Function

    Public Function Db_Get_Record_Single(ByVal Sql As String, Optional Connection As String = "") As String
        Db_Get_Record_Single = ""

        Dim myConn As MySqlConnection
        Dim myCmd As MySqlCommand
        Dim myReader As MySqlDataReader

        Connection = IIf(Connection.Length = 0, My.Settings.ConnectionString, Connection)
        myConn = New MySqlConnection(Connection)

        Try

            ' The query must not already end in a LIMIT clause or a semicolon, since this text is
            ' appended unconditionally.
            Sql &= " LIMIT 1"

            myConn.Open()

            myCmd = New MySqlCommand(Sql, myConn)
            myReader = myCmd.ExecuteReader

            Do While myReader.Read()
                ' At most one row arrives, so the loop assigns once; with no row the result stays
                ' "".
                Db_Get_Record_Single = myReader(0).ToString
            Loop

            myReader.Close()
            myConn.Close()

        Catch ex As Exception
            myConn.Close()
            ShowError("Db Get Record Single: " & ex.Message & "SQL: " & Sql)
        End Try

    End Function

End Module
