Imports MySql.Data.MySqlClient

''' <summary>
''' Session values that the menu program sets before it opens a form of this component, and the
''' data functions both forms use against MySQL/MariaDB.
''' </summary>
Public Module ModGlobal
    Public sComponentPath As String = ""
    Public sMenudesc As String = ""
    Public sCompName As String = ""
    Public sUserId As String = ""
    ' Flags by position: 1 add, 2 edit, 3 delete, 4 print.
    Public sAccess As String = ""
    Public sFormpara As String = ""
    Public sDtFormatMMM As String = "dd-MMM-yyyy"
    Public sSelectedconfigid As Double = 0
    Public scompnameprint As String = ""
    Public dsnCompType As String = "MYSQL"
    Public dsnCompStr As String = ""

    ''' <summary>
    ''' Runs a query and returns its rows.
    ''' </summary>
    Public Function getdata(ByVal dsnType As String, ByVal dsnStr As String, ByVal query As String) As DataTable
        Dim tbl As New DataTable
        Using conn As New MySqlConnection(dsnStr)
            Using adapter As New MySqlDataAdapter(query, conn)
                adapter.Fill(tbl)
            End Using
        End Using
        Return tbl
    End Function

    Public Function getdataseq(ByVal dsnType As String, ByVal dsnStr As String, ByVal query As String) As DataTable
        Return getdata(dsnType, dsnStr, query)
    End Function

    ''' <summary>
    ''' Runs a statement. Returns "" when it succeeds and the error text when it fails.
    ''' </summary>
    Public Function exec_sql(ByVal dsnType As String, ByVal dsnStr As String, ByVal statement As String) As String
        Try
            Using conn As New MySqlConnection(dsnStr)
                conn.Open()
                Using cmd As New MySqlCommand(statement, conn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Backslashes and single quotes are doubled for use inside SQL string literals, e.g. it's becomes it''s.
    ''' </summary>
    Friend Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
End Module
