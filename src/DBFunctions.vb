Imports MySql.Data.MySqlClient

''' <summary>
''' Data access for the screens: every call names the database type and its connection string,
''' and MySQL/MariaDB is reached through MySql.Data.
''' </summary>
Public Module DBFunctions
    Public dsnCompType As String = "MYSQL"
    Public dsnCompStr As String = ""

    Public Function getdata(ByVal type As String, ByVal connstr As String, ByVal sql As String, ByVal ParamArray parameters() As MySqlParameter) As DataTable
        Dim dt As New DataTable
        Using da As New MySqlDataAdapter(sql, connstr)
            da.SelectCommand.Parameters.AddRange(parameters)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' The first column of the first row as text, and "" when there is no row or it is NULL.
    ''' </summary>
    Public Function getitem(ByVal type As String, ByVal connstr As String, ByVal sql As String, ByVal ParamArray parameters() As MySqlParameter) As String
        Dim dt As DataTable = getdata(type, connstr, sql, parameters)
        If dt.Rows.Count < 1 OrElse IsDBNull(dt.Rows(0).Item(0)) Then Return ""
        Return dt.Rows(0).Item(0).ToString()
    End Function

    ''' <summary>
    ''' Runs the statements in one transaction; returns "" on success, else the error text and
    ''' nothing of the statements stays written.
    ''' </summary>
    Public Function exec_sql(ByVal type As String, ByVal connstr As String, ByVal sql As String, ByVal ParamArray parameters() As MySqlParameter) As String
        Try
            Using conn As New MySqlConnection(connstr)
                conn.Open()
                Using trans As MySqlTransaction = conn.BeginTransaction(), cmd As New MySqlCommand(sql, conn, trans)
                    cmd.Parameters.AddRange(parameters)
                    cmd.ExecuteNonQuery()
                    trans.Commit()
                End Using
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Module
