Imports System.IO
Imports System.Net
Imports Microsoft.Win32
''' <summary>
''' Sends one local file to an FTP server in a single upload request and reports success as a
''' Boolean.
''' </summary>
Public Class miFTP
    Public Function UploadFileToFtp(ByVal f As String, _
                                        ByVal host As String, _
                                        ByVal username As String, _
                                        ByVal password As String, _
                                        ByVal folderToUploadTo As String) As Boolean
        Try
            Dim ftpRequest As FtpWebRequest = DirectCast(FtpWebRequest.Create(New Uri(host & "/" & _
            folderToUploadTo)), FtpWebRequest)
            ftpRequest.Credentials = New NetworkCredential(username, password)
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
            ftpRequest.UsePassive = True
            ftpRequest.UseBinary = True
            ' Passive and binary modes send the bytes unchanged, and KeepAlive False closes the
            ' connection after this one request.
            ftpRequest.KeepAlive = False
            ' load the file to upload from disk
            Dim fileContents() As Byte
            Dim fr As FileStream = File.OpenRead(f)
            ' The array is sized to the file length, so a 10-byte file gives indexes 0 to 9; an
            ' empty file gives an empty array and uploads nothing.
            fileContents = New Byte(fr.Length - 1) {}
            fr.Read(fileContents, 0, fileContents.Length)
            fr.Close()

            ' upload the file to the FTP server
            Dim reqStream As Stream = ftpRequest.GetRequestStream()
            ' The server's response is never read; True means the bytes were written and the
            ' stream closed without an exception.
            reqStream.Write(fileContents, 0, fileContents.Length)
            reqStream.Close()
            Return True
        Catch ex As Exception
            ' Every failure, from opening the file to writing the stream, is shown to the user and
            ' turned into False.
            MessageBox.Show("Error uploading file: " & ex.Message, "Upload Error")
            Return False
        End Try
    End Function 'UploadFileToFtp
End Class
Public Class GetUpdateHistory
    ''' <summary>
    ''' Set only by Main when the Client or Full subkey reports Version 4.0.30319 with Install 1.
    ''' </summary>
    Public Shared NetVersion4full As Boolean = False
    Public Shared NetVersion4client As Boolean = False
    ''' <summary>
    ''' Once set to 1, these stop later matches from changing the matching flag again.
    ''' </summary>
    Public Shared loopprotect1 As Integer = 0
    Public Shared loopprotect2 As Integer = 0
    Public Shared dlinstance As Boolean = False
    Public Shared siinstalar As Boolean = True
    ''' <summary>
    ''' instdif splits this text at the first space into the program name and its arguments, and
    ''' takes everything after "RootPassword=" as the root password, so both parts must keep that
    ''' shape.
    ''' </summary>
    Public Const mysqlconfig As String = "MySQLInstanceConfig.exe -i -q -lC:\mysql_install_log.txt -nMySQL Server 5.6 -pC:\Program Files\MySQL\MySQL Server 5.6  -v5.6.10 -tmy-template.ini -cC:\mytest.ini ServerType=DEVELOPMENT DatabaseType=INNODB ConnectionUsage=DSS Port=3306 ServiceName=MySQL56 RootPassword=DB_PASSWORD_PLACEHOLDER"
    Public Const mysqlgrant As String = "CREATE USER 'appuser'@'localhost' IDENTIFIED BY 'DB_PASSWORD_PLACEHOLDER';"
    Public Const mysqlrights As String = "GRANT ALL ON *.* TO 'appuser'@'localhost';"
    Public Const medipaquninst As String = "msiexec /uninstall {C05ED934-38D8-47EA-B4D6-730AE570355E} /passive"

    ''' <summary>
    ''' Walks the .NET setup keys under NDP in the registry: top-level versions are written to the
    ''' console, subkeys to the debug output, and the two NetVersion4 flags are set along the way.
    ''' </summary>
    Public Shared Sub Main()
        ' If this key is missing, ndpKey is Nothing and the loop below throws; the Finally block
        ' still runs.
        Dim ndpKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\")
        Try
            For Each versionKeyName As String In ndpKey.GetSubKeyNames()
                If versionKeyName.StartsWith("v") Then

                    Dim versionKey As RegistryKey = ndpKey.OpenSubKey(versionKeyName)
                    Dim name As String = DirectCast(versionKey.GetValue("Version", ""), String)
                    Dim sp As String = versionKey.GetValue("SP", "").ToString()
                    Dim install As String = versionKey.GetValue("Install", "").ToString()
                    If install = "" Then
                        Console.WriteLine(versionKeyName + "  " + name)
                    Else
                        If (sp <> "" AndAlso install = "1") Then


                            Console.WriteLine(versionKeyName + "  " + name + "  SP" + sp)
                        End If
                    End If
                    ' Version keys that carry their own Version value are finished here; only
                    ' those without one, such as v4, have their Client and Full subkeys read.
                    If name <> "" Then
                        Continue For
                    End If
                    For Each subKeyName As String In versionKey.GetSubKeyNames()
                        Dim subKey As RegistryKey = versionKey.OpenSubKey(subKeyName)
                        name = DirectCast(subKey.GetValue("Version", ""), String)
                        ' sp is refreshed only when the subkey has a Version, so otherwise it
                        ' keeps the value read from the parent key.
                        If name <> "" Then
                            sp = subKey.GetValue("SP", "").ToString()
                        End If
                        install = subKey.GetValue("Install", "").ToString()
                        If install = "" Then
                            Debug.Print("1")
                            Debug.Print(versionKeyName + "  " + name)
                        ElseIf sp <> "" AndAlso install = "1" Then
                            Debug.Print("2")
                            Debug.Print("  " + subKeyName + "  " + name + "  SP" + sp)

                        ElseIf install = "1" Then
                            Debug.Print("3")
                            Debug.Print("  " + subKeyName + "  " + name)
                            ' The key name and version are joined with two spaces, so "Client" and
                            ' "4.0.30319" must give exactly "Client  4.0.30319"; any other version
                            ' string leaves the flag unchanged.
                            If subKeyName + "  " + name = "Client  4.0.30319" And loopprotect1 = 0 Then
                                loopprotect1 = 1
                                NetVersion4client = True

                            ElseIf subKeyName + "  " + name = "Client  4.0.30319" And loopprotect1 = 0 Then
                                loopprotect1 = 1
                                NetVersion4client = False
                            End If

                            If subKeyName + "  " + name = "Full  4.0.30319" And loopprotect2 = 0 Then
                                loopprotect2 = 1
                                NetVersion4full = True

                            ElseIf subKeyName + "  " + name = "Full  4.0.30319" And loopprotect2 = 0 Then
                                loopprotect2 = 1
                                NetVersion4full = False
                            End If

                        End If
                    Next subKeyName
                End If
            Next versionKeyName
        Finally
            If ndpKey IsNot Nothing Then
                ndpKey.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The name is taken relative to the application's startup folder, and any exception, such as
    ''' from invalid path characters, counts as the file being absent.
    ''' </summary>
    Public Shared Function checkfileexist(ByRef archivo As String) As Boolean
        Try
            If Not IO.File.Exists(IO.Path.Combine(Application.StartupPath, archivo)) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fills in mainact1 with a download address built from archivo and a save path in the startup
    ''' folder, then shows it modally, so this returns only when that dialog closes.
    ''' </summary>
    Public Shared Sub dl(ByRef archivo As String)
        mainact1.directorio = Application.StartupPath
        mainact1.txtFileName.Text = "http://www.proveedor.example/soporte/medipaq/" & archivo
        mainact1.whereToSave = Application.StartupPath & "\" & archivo
        mainact1.ShowDialog()


    End Sub
End Class

Public Class MiRed
    ''' <summary>
    ''' Pings miIP and writes the result into Form1's default instance; exceptions from Send are not
    ''' caught here.
    ''' </summary>
    Public Sub Ping(ByRef miIP As String)

        If miIP <> String.Empty Then
            Dim p As New System.Net.NetworkInformation.Ping
            Dim reply As System.Net.NetworkInformation.PingReply = p.Send(miIP)

            If reply.Status = Net.NetworkInformation.IPStatus.Success Then
                Form1.TextBox1.ForeColor = Drawing.Color.Green
                Form1.TextBox1.Text = "Online"
                Form1.Label16.Text = reply.RoundtripTime.ToString + " ms"
                ' Round-trip times above 200 ms turn red and 101 to 200 ms turn orange; for
                ' example, 150 ms is orange and 80 ms uses the normal text color.
                If reply.RoundtripTime > 200 Then
                    Form1.Label16.ForeColor = Drawing.Color.Red
                ElseIf reply.RoundtripTime > 100 Then
                    Form1.Label16.ForeColor = Drawing.Color.Orange
                Else
                    Form1.Label16.ForeColor = Drawing.SystemColors.ControlText
                End If

            Else
                Form1.TextBox1.ForeColor = Drawing.Color.Red
                Form1.TextBox1.Text = "Failed"
            End If
        Else
            ' Only the text changes, so the box keeps whatever color the previous ping left.
            Form1.TextBox1.Text = "No IP Entered"
        End If

    End Sub
    ''' <summary>
    ''' Relies on the MailAddress constructor to parse the text, so whatever it accepts counts as
    ''' valid, and any exception, including on empty input, gives False.
    ''' </summary>
    Public Function ValidateEmail(ByVal strCheck As String) As Boolean
        Try
            Dim direccion As New System.Net.Mail.MailAddress(strCheck)
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
End Class

Public Class inst
    Public Shared instPreReq As Boolean = False
    Public Shared instMySQL As Boolean = False
    Public Shared instTV As Boolean = False
    Public Shared instVC As Boolean = False
    Public Shared instDB As Boolean = False
    Public Shared tipoinst As Integer = 0
    ''' <summary>
    ''' tipo 1 installs and configures MySQL and then creates its user, tipo 2 runs the program at
    ''' path, and any other value does nothing; path is used only for tipo 2.
    ''' </summary>
    Public Shared Sub instdif(ByRef path As String, ByRef tipo As Integer)
        Try
            If tipo = 1 Then
                Dim inst As Process
                ' Each step waits for the previous process to exit, so configuration never starts
                ' before the installer has finished.
                inst = Process.Start("msiexec", "/i mysql-5.6.10.msi /passive")
                inst.WaitForExit()
                inst.Close()

                ' Splitting with a limit of 2 gives the program name "MySQLInstanceConfig.exe"
                ' first and the whole remaining argument text second.
                Dim config() As String = Split(GetUpdateHistory.mysqlconfig, " ", 2)
                inst = Process.Start(config(0), config(1))
                inst.WaitForExit()
                inst.Close()

                ' The user and its rights are SQL, run as root with the password that mysqlconfig set.
                Dim raiz As String = "Server=localhost;Uid=root;Password=" & Split(GetUpdateHistory.mysqlconfig, "RootPassword=")(1)
                ' The user is created before the grant runs, because the grant names that account.
                mysqlcom(GetUpdateHistory.mysqlgrant, raiz)
                mysqlcom(GetUpdateHistory.mysqlrights, raiz)

            ElseIf tipo = 2 Then
                Dim inst As Process
                ' The launched program must exit before instdif returns.
                inst = Process.Start(path)
                inst.WaitForExit()
            End If


        Catch ex As Exception
            ' Rethrows the original exception with its stack trace, so callers see failures such
            ' as a missing installer.
            Throw
        End Try

    End Sub

End Class
