Imports System.Data.Odbc
Imports VREC

''' <summary>Reads and writes the stand-in databases directly, to set up and check what the forms did.</summary>
Public Module Db
    Private Function Kommando(databas As String, sql As String, varden As Object()) As OdbcCommand
        Dim forb As New OdbcConnection("DSN=VREC; Database=" & databas & ";Uid=v2000;Pwd=")
        forb.Open()
        Dim cmd As New OdbcCommand(sql, forb)
        For Each v As Object In varden
            cmd.Parameters.AddWithValue("?", v)
        Next
        Return cmd
    End Function

    Public Sub Exec(databas As String, sql As String, ParamArray varden As Object())
        Using cmd = Kommando(databas, sql, varden)
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        End Using
    End Sub

    Public Function Scalar(databas As String, sql As String, ParamArray varden As Object()) As Object
        Using cmd = Kommando(databas, sql, varden)
            Dim v = cmd.ExecuteScalar()
            cmd.Connection.Close()
            Return v
        End Using
    End Function

    ''' <summary>The connections open to the stand-in database, a while after the last one closed.</summary>
    Public Function Forbindelser() As Integer
        Threading.Thread.Sleep(500)
        Return CInt(Scalar("Recept1", "SELECT COUNT(*) FROM information_schema.PROCESSLIST"))
    End Function

    ''' <summary>A key of its own for a test's rows, so that runs do not meet (the stand-in keeps their rows).</summary>
    Public Function Unik(prefix As String) As String
        Return prefix & Right(MDlib.gettimestamp(), 15)
    End Function
End Module
