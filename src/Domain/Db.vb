Imports System.Configuration
Imports MySqlConnector

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Runs SQL on the database named by the "Mediware" connection string; values go in as parameters.</summary>
    Friend Module Db
        Friend Function Connect() As MySqlConnection
            Dim conn As New MySqlConnection(ConfigurationManager.ConnectionStrings("Mediware").ConnectionString)
            conn.Open()
            Return conn
        End Function

        Friend Function Command(ByVal conn As MySqlConnection, ByVal tx As MySqlTransaction, ByVal sql As String, ByVal values As Object()) As MySqlCommand
            Dim cmd As New MySqlCommand(sql, conn, tx)
            For i As Integer = 0 To values.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(values(i)), If(values(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function Query(ByVal sql As String, ByVal ParamArray values As Object()) As DataTable
            Dim dt As New DataTable
            Using conn As MySqlConnection = Connect()
                Call New MySqlDataAdapter(Command(conn, Nothing, sql, values)).Fill(dt)
            End Using
            Return dt
        End Function

        Friend Function Execute(ByVal sql As String, ByVal ParamArray values As Object()) As Integer
            Using conn As MySqlConnection = Connect()
                Return Command(conn, Nothing, sql, values).ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>A value of the signed-in Session, "" when absent.</summary>
        Friend Function SessionValue(ByVal key As String) As String
            Return Trim(CStr(HttpContext.Current.Session(key)))
        End Function
    End Module
End Namespace
