Imports System.Data.Odbc
Imports System.IO
Imports System.Net

Public Class Startmeny

    Private Sub Startmeny_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        PipeServer.StopPipeServer()

        ' The mutex may be Nothing if the guard never created one. ReleaseMutex throws when this
        ' thread does not own the mutex, and that exception is swallowed so that closing still
        ' completes.
        If SingleInstanceGuard.AppMutex IsNot Nothing Then
            Try
                SingleInstanceGuard.AppMutex.ReleaseMutex()
            Catch
            End Try
        End If
    End Sub

    Private Sub Startmeny_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim workingRectangle As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Uses the working area, which excludes the taskbar. The / operator gives a Double that is
        ' rounded back to Integer, so a height of 1040 and a form of 400 give a Top of 520 - 200 =
        ' 320.
        Me.Top = (workingRectangle.Height / 2) - (Me.Height / 2)
        Me.Left = (workingRectangle.Width / 2) - (Me.Width / 2)

        receptdatabas = "Recept1"
        Ver.Text = "Version: " & vernr
        Huvud.Text = Prognamn & " - Startmeny"
        datum.Text = today
        KlientIdl.Text = "KlientID:" & KlientID
        odbcsource.Text = "ODBCsource:" & odbcsourcer
        databas.Text = "Databasnamn:" & databasnamn
        Gnamn.Text = Firmanamn
        ' Pairs with StopPipeServer in FormClosed.
        PipeServer.StartPipeServer(Me)
    End Sub

    Private Sub Startmeny_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the form and its buttons are ready when a startup code clicks
        ' one. An empty Target falls through to Case Else.
        OppnaRutin(StartupRequest.Target)
    End Sub

    ''' <summary>Opens the routine of a startup request's code, or brings the menu forward.</summary>
    Sub OppnaRutin(ByVal kod As String)
        ' Codes must match exactly, including case and the space: "REC 01" opens recipe handling,
        ' "REC 02" the refill order form.
        Select Case kod
            Case "REC 01"
                ReceptHantB.PerformClick()
            Case "REC 02"
                OmtappB.PerformClick()
            Case Else
                Me.Activate()
                Me.BringToFront()
        End Select
    End Sub

    Private Sub AvslutaK_Click(sender As System.Object, e As System.EventArgs) Handles AvslutaK.Click
        Process.Start(sokvag & "DradariaMeny.exe")
        Foretag.Close()
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Testform.Show()
    End Sub

    Private Sub ReceptHantB_Click(sender As Object, e As EventArgs) Handles ReceptHantB.Click
        RecepthanteringF.Show()
        RecepthanteringF.BringToFront()
    End Sub

    Private Sub ExtraB_Click(sender As Object, e As EventArgs) Handles ExtraB.Click
        ExtraF.Show()
        ExtraF.BringToFront()
    End Sub

    ''' <summary>
    ''' Returns the AktuellVersion of the matching row for program name kod, or "" when no row
    ''' matches. A Nothing kod is sent as "".
    ''' </summary>
    Function hamptaversion(ByVal kod As String)
        Dim mylink As String = "DradariaODBC"
        Dim pwrd As String = "<DB_PASSWORD>"

        hamptaversion = ""
        Dim myConnection As OdbcConnection
        Dim sqlquery As String
        Dim strConn As String = "DSN=" & mylink & "; Database=SiteInfo;Uid=v2000;Pwd=" & pwrd
        myConnection = New OdbcConnection(strConn)
        myConnection.Open()
        sqlquery = "SELECT * FROM ProgramVersionReg"
        sqlquery = sqlquery & (" WHERE ")
        ' ODBC binds ? markers by position, so the parameter name on the next lines is not used
        ' for matching.
        sqlquery = sqlquery & " Programnamn = ?  "
        Dim myCommand1 As OdbcCommand = New OdbcCommand(sqlquery, myConnection)
        myCommand1.Parameters.AddWithValue("@Programnamn", If(kod, ""))
        Dim myReader As OdbcDataReader = myCommand1.ExecuteReader(CommandBehavior.CloseConnection)
        If myReader.HasRows Then
            While myReader.Read()
                ' Each row overwrites the result, so with duplicate names the last row read wins.
                hamptaversion = myReader("AktuellVersion")
            End While
        End If
        myConnection.Close()
    End Function

    Sub uppdateramenyprogram()
        ' A failed download is told as such; a server, login or file that fails does so before the
        ' menu program is opened for writing.
        On Error GoTo fel
        Dim sMyURL As String = "ftp://ftp.vendor.example/vendor.example/downloads/DradariaMeny.exe"
        ' FileMode.Create below replaces any existing file at this path.
        Dim sDownloadPath As String = sokvag & "\DradariaMeny.exe"

        Dim req As FtpWebRequest = FtpWebRequest.Create(sMyURL)
        Console.WriteLine("Downloading: " & sMyURL)
        'Credentials (user/pass) going in every request.
        req.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
        'This is an FTP download request
        req.KeepAlive = False
        ' Binary mode keeps the executable's bytes unchanged in transfer.
        req.UseBinary = True
        req.Method = WebRequestMethods.Ftp.DownloadFile

        Using resp As FtpWebResponse = req.GetResponse()

            Using responseStream As Stream = resp.GetResponseStream()

                Using fs As New FileStream(sDownloadPath, FileMode.Create)
                    ' VB array bounds are upper indexes, so this buffer holds 2049 bytes.
                    Dim data() As Byte = New Byte(2048) {}
                    Dim bytes As Integer = 0
                    ' Read returns 0 only at stream end. That last Write of zero bytes does
                    ' nothing, and the loop then ends.
                    Do
                        bytes = responseStream.Read(data, 0, data.Length)
                        fs.Write(data, 0, bytes)
                        Console.Write(".")
                    Loop While bytes <> 0

                    responseStream.Close()
                    fs.Flush()
                    fs.Close()
                End Using
                responseStream.Close()
            End Using
        End Using

        MessageBox.Show("Meny uppdateringen utfört!")
        ' Without this exit, success would also fall into the failure message.
        Exit Sub
fel:
        MessageBox.Show("Meny uppdateringen misslyckades: " & Err.Description)
    End Sub

    Private Sub OmtappningsB_Click(sender As Object, e As EventArgs)
        OmtappningsOrderF.Show()
    End Sub

    Private Sub Huvud_Click(sender As Object, e As EventArgs) Handles Huvud.Click
        LokalInstF.Show()
    End Sub

    Private Sub Gnamn_Click(sender As Object, e As EventArgs) Handles Gnamn.Click
        ' Clicking the company name label is the only shown way to enable ExtraB.
        ExtraB.Enabled = True
    End Sub

    Private Sub OmtappB_Click(sender As Object, e As EventArgs) Handles OmtappB.Click
        OmtappningsOrderF.Show()
        OmtappningsOrderF.WindowState = FormWindowState.Normal
        OmtappningsOrderF.BringToFront()
        OmtappningsOrderF.Activate()
        ' The window is restored from minimized first, so focus lands on the recipe code box and
        ' typing can start at once.
        OmtappningsOrderF.ReceptkodCB.Focus()
    End Sub
End Class
