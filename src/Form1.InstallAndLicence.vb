Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Net

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tests a MySQL connection built from the form's fields. When mistep is not 61, the database
    ''' name depends on the combo choices. At 61, which soloMySQL sets when a local server already
    ''' exists, it always connects to this machine's first IPv4 address and the mysql database.
    ''' Success enables Next; a MySqlException disables it and shows the message. Any other
    ''' exception, such as finding no IPv4 address, reaches the outer Catch and only shows its
    ''' message.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            If mistep <> 61 Then
                Dim myBDD As String
                Dim myip As String
                Dim myuser As String
                Dim mypass As String
                Dim host2 As String
                Dim IP2 As String
                myBDD = txtbdd.Text
                myuser = txtusuario.Text
                mypass = txtcontra.Text
                ' The cloud choice fixes the database name. The host comes from TextBox1, which
                ' the ComboBox1 handler filled from My.Settings.HostMivilio.
                If ComboBox1.Text = "Uso en la Nube" Then
                    myBDD = "mivilio"
                Else
                    ' First takes the first InterNetwork (IPv4) address of this host and throws
                    ' InvalidOperationException if there is none. That address overwrites
                    ' TextBox1, so it becomes the server used below.
                    If ComboBox1.Text = "Uso en mi Red local" And ComboBox2.Text = "Si, la base de datos se instala en esta Computadora" Then
                        host2 = Dns.GetHostName
                        IP2 = Dns.GetHostEntry(host2).AddressList.First(Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
                        TextBox1.Text = IP2
                        myBDD = "mysql"
                    Else
                        ' The remote choice gets mysql here, but the check after this If replaces
                        ' it with txtbdd.Text. A remote server is therefore always opened with the
                        ' database typed in txtbdd.
                        If ComboBox1.Text = "Uso en mi Red local" And ComboBox2.Text = "No, la base de datos se encuentra en otra Computadora en mi Red local." Then
                            myBDD = "mysql"
                        Else
                            myBDD = txtbdd.Text
                        End If
                    End If
                End If
                If ComboBox2.Text = "No, la base de datos se encuentra en otra Computadora en mi Red local." Then
                    myBDD = txtbdd.Text
                End If
                ' siexistemysql is set True by soloMySQL when mysql.exe was found. The host is
                ' then forced to this machine's IPv4 address whatever TextBox1 held.
                If siexistemysql Then
                    host2 = Dns.GetHostName
                    IP2 = Dns.GetHostEntry(host2).AddressList.First(Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
                    TextBox1.Text = IP2
                End If
                myip = TextBox1.Text
                ' With no host the method returns before touching the connection, so Next keeps
                ' whatever state it had.
                If TextBox1.Text = "" Then
                    MsgBox("Ingresan la IP de la Computadora de su red en cual encontramos el MySQL server instalado")
                    Exit Sub
                End If
                If Not db_con Is Nothing Then
                    db_con.Close()
                End If
                db_con.ConnectionString = _
                  String.Format("server={0}; user id={1}; password={2}; database={3}; pooling=false", _
                                myip, myuser, mypass, myBDD)

                Try
                    db_con.Open()
                    MsgBox("Su Configuracion se realizo con exito")
                    Button1.Enabled = True
                    db_con.Close()
                    ' Only a length check on txtbdd follows a successful connection. If it passes,
                    ' mistep becomes 3 and the value is copied into txtRFC for the personal-data
                    ' step. If it fails, checkcamposDB has already set 3 and shown panel 3, and
                    ' mistep is then set to 2 while Next stays enabled.
                    If checkcamposDB() = True Then
                        mistep = 3
                        txtRFC.Text = txtbdd.Text
                    Else
                        mistep = 2
                    End If
                Catch myerror As MySqlException
                    Button1.Enabled = False
                    MsgBox("Database Error:[" & myerror.Message & "]")
                End Try
            Else
                ' At step 61 the combos and TextBox1 are ignored. The credentials from txtusuario
                ' and txtcontra are tried against the mysql database on this machine, and mistep
                ' stays 61 on success.
                Dim host2 As String
                Dim IP2 As String
                host2 = Dns.GetHostName
                IP2 = Dns.GetHostEntry(host2).AddressList.First(Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
                If Not db_con Is Nothing Then
                    db_con.Close()
                End If
                db_con.ConnectionString = _
               String.Format("server={0}; user id={1}; password={2}; database={3}; pooling=false", _
                             IP2, txtusuario.Text, txtcontra.Text, "mysql")

                Try
                    db_con.Open()
                    MsgBox("Su Configuracion se realizo con exito")
                    Button1.Enabled = True
                    db_con.Close()
                    mistep = 61
                Catch myerror As MySqlException
                    Button1.Enabled = False
                    MsgBox("Database Error:[" & myerror.Message & "]")
                End Try
            End If

        Catch s As Exception
            MsgBox(s.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks for mysql.exe in the Program Files MySQL 5.6 folder. If it is missing, the Visual C++
    ''' runtime and then the MySQL installer are run or downloaded, as in instSoloMySQL. If it is
    ''' present, the RFC is asked for, the combos are locked to the on-this-computer choice, panel 3
    ''' is shown with credential fields and mistep becomes 61, which steers Button4.
    ''' </summary>
    Private Sub soloMySQL()
        Try
            Dim dir As String
            'C:\Program Files\MySQL\MySQL Server 5.6\bin
            dir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\MySQL\MySQL Server 5.6\bin\mysql.exe"
            Debug.Print(dir)
            Debug.Print(mistep)
            If Not File.Exists(dir) Then
                siexistemysql = False
                ' siinstalar stays True for the runtime step and is cleared, with tipoinst set to
                ' 2, before the MySQL step. Both are shared fields that the download code reads.
                siinstalar = True
                ' When the installer is not in the startup folder a download is started, mainact1
                ' is hidden and execution goes straight on to the MySQL step without waiting for
                ' the download.
                If checkfileexist("vcredist_x86.exe") = False Then
                    miproc = "vcredist_x86"
                    dlinstance = True
                    Label9.Text = "Processo: Instalacion del VC x86 C++ 2010"
                    ProgressBar1.Value = 50
                    ProgressBar2.Value = 4
                    dl("vcredist_x86.exe")
                    mainact1.Hide()
                Else
                    miproc = "vcredist_x86"
                    Dim myproc As Process

                    ' WaitForExit blocks the UI thread until the runtime installer closes, so the
                    ' MySQL installer never starts while it is still running. The p array is
                    ' refreshed with processes named after miproc but is not read in this method.
                    myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\vcredist_x86.exe")
                    p = Process.GetProcessesByName(miproc)
                    Label9.Text = "Processo: Instalacion del VC x86 C++ 2010"
                    ProgressBar1.Value = 50
                    ProgressBar2.Value = 4
                    myproc.WaitForExit()

                End If
                siinstalar = False
                tipoinst = 2
                If checkfileexist("mysql-installer-community-5.6.10.1.msi") = False Then
                    miproc = "MySQLInstaller"
                    dlinstance = True
                    Label9.Text = "Processo: Instalacion del MySQL Server"
                    ProgressBar1.Value = 100
                    ProgressBar2.Value = 4
                    dl("mysql-installer-community-5.6.10.1.msi")
                    mainact1.Hide()
                Else
                    miproc = "MySQLInstaller"
                    Dim myproc As Process

                    ' The .msi is opened through its file association. The returned process is
                    ' then awaited the same way as the .exe installers.
                    myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\mysql-installer-community-5.6.10.1.msi")
                    p = Process.GetProcessesByName(miproc)
                    Label9.Text = "Processo: Instalacion del MySQL Server"
                    ProgressBar1.Value = 100
                    ProgressBar2.Value = 4
                    myproc.WaitForExit()
                End If
            Else
                siexistemysql = True
                ' InputBox returns an empty string on Cancel, and that empty value is stored in
                ' txtbdd as is.
                txtbdd.Text = InputBox("Ingresan su RFC del Medico", "RFC obligtorio")
                Label9.Text = "Processo: Uso de su base de datos"
                ComboBox1.Text = "Uso en mi Red local"
                ComboBox1.Enabled = False
                ComboBox2.Text = "Si, la base de datos se instala en esta Computadora"
                ComboBox2.Enabled = False
                Label45.Visible = False
                ProgressBar2.Value = 2

                Button2.Enabled = True
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal3

                Label14.Visible = False
                Label15.Visible = False
                Label16.Visible = False
                TextBox1.Visible = False
                Button3.Visible = True

                Label17.Visible = True
                Label18.Visible = True
                Label19.Visible = True
                Label39.Visible = True
                txtbdd.Visible = True
                txtcontra.Visible = True
                txtusuario.Visible = True
                txtcontra.Enabled = True
                txtusuario.Enabled = True
                Button4.Visible = True
                Button1.Enabled = False

                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl4()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl3()
                ' Button4 reads 61 to choose its local-only branch, and the Back button has no
                ' case for 61, so Back does nothing at this step.
                mistep = 61

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Has the same install sequence as soloMySQL but no branch for an existing server. If
    ''' mysql.exe is already there nothing happens and no field changes. It is called when the
    ''' on-this-computer choice is made and from instSoft when tinstal is 2.
    ''' </summary>
    Private Sub instSoloMySQL()
        Try
            Dim dir As String

            'C:\Program Files\MySQL\MySQL Server 5.6\bin
            dir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\MySQL\MySQL Server 5.6\bin\mysql.exe"
            Debug.Print(dir)

            If Not File.Exists(dir) Then
                siinstalar = True
                If checkfileexist("vcredist_x86.exe") = False Then
                    miproc = "vcredist_x86"
                    dlinstance = True
                    Label9.Text = "Processo: Instalacion del VC x86 C++ 2010"
                    ProgressBar1.Value = 50
                    ProgressBar2.Value = 4
                    dl("vcredist_x86.exe")
                    mainact1.Hide()
                Else
                    miproc = "vcredist_x86"
                    Dim myproc As Process

                    myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\vcredist_x86.exe")
                    p = Process.GetProcessesByName(miproc)
                    Label9.Text = "Processo: Instalacion del VC x86 C++ 2010"
                    ProgressBar1.Value = 50
                    ProgressBar2.Value = 4
                    myproc.WaitForExit()

                End If
                siinstalar = False
                tipoinst = 2
                If checkfileexist("mysql-installer-community-5.6.10.1.msi") = False Then
                    miproc = "MySQLInstaller"
                    dlinstance = True
                    Label9.Text = "Processo: Instalacion del MySQL Server"
                    ProgressBar1.Value = 100
                    ProgressBar2.Value = 4
                    dl("mysql-installer-community-5.6.10.1.msi")
                    mainact1.Hide()
                Else
                    miproc = "MySQLInstaller"
                    Dim myproc As Process

                    myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\mysql-installer-community-5.6.10.1.msi")
                    p = Process.GetProcessesByName(miproc)
                    Label9.Text = "Processo: Instalacion del MySQL Server"
                    ProgressBar1.Value = 100
                    ProgressBar2.Value = 4
                    myproc.WaitForExit()
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Maps tipo to the next step: 1 gives 2; 2 runs a 100000 KB memory check and gives 60; 3 runs
    ''' a 50000 KB check and gives 30; 4 runs the support path and gives 20. Any other value changes
    ''' nothing. tipo is passed ByRef but never assigned here.
    ''' </summary>
    Sub tipoInstalacion(ByRef tipo As Integer)
        Try


            If tipo = 1 Then
                mistep = 2

            ElseIf tipo = 2 Then

                checkmemoria(100000)
                mistep = 60
            ElseIf tipo = 3 Then
                checkmemoria(50000)
                mistep = 30
            ElseIf tipo = 4 Then
                ' Panels 1 to 4, 6 and 7 are hidden and panel 5 is shown. Panel 8 is left as it
                ' was.
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl4()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.sh_pnl5()
                siinstalar = True
                ' On the download path the message box runs before Process.Start, so the file must
                ' exist by the time it is closed. If Start throws, the Catch shows the message,
                ' and mistep, mainact1 and Next stay unchanged because they are set after the
                ' Start call.
                If Not File.Exists(Application.StartupPath & "\TeamviewerQS_es.exe") Then
                    dlinstance = True
                    Label9.Text = "Processo: Descargando Teamviewer por dar Soporte"
                    ProgressBar1.Value = 0
                    dl("TeamviewerQS_es.exe")
                    MsgBox("Comunican por favor a nuestro Departamento de Soporte, en Mexico - Guadalajara" & vbCrLf & _
                           "Tel: 01 33 5550 0100" & vbCrLf & _
                           "Cel: 33 5550 0199" & vbCrLf & _
                     "Asi podemos ayudar a usted en linea", , "Llamar al Soporte")
                    System.Diagnostics.Process.Start(Application.StartupPath & "\TeamviewerQS_es.exe")
                    mainact1.Hide()
                    mistep = 20
                Else
                    ' miproc still holds whatever name an earlier step left in it, so p reflects
                    ' that earlier process name and not the support tool.
                    p = Process.GetProcessesByName(miproc)
                    MsgBox("Comunican por favor a nuestro Departamento de Soporte, en Mexico - Guadalajara" & vbCrLf & _
                               "Tel: 01 33 5550 0100" & vbCrLf & _
                               "Cel: 33 5550 0199" & vbCrLf & _
                        "Asi podemos ayudar a usted en linea", , "Llamar al Soporte")
                    System.Diagnostics.Process.Start(Application.StartupPath & "\TeamviewerQS_es.exe")
                    Label9.Text = "Processo: Abriendo Teamviewer por dar Soporte"
                    ProgressBar1.Value = 0
                    mistep = 20

                End If
                ' Next is enabled only when both branches above finish without an exception.
                Button1.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each option button sets the step and tinstal together; tinstal picks the branch in instSoft.
    ''' Option 1 gives step 2 and tinstal 1, option 2 gives 5 and 2, option 3 gives 3 and 3, and
    ''' option 4 gives 1 and 4.
    ''' </summary>
    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        Button1.Enabled = True
        mistep = 2
        tinstal = 1
    End Sub

    Private Sub RadioButton2_Click(sender As Object, e As EventArgs) Handles RadioButton2.Click
        Button1.Enabled = True
        mistep = 5
        tinstal = 2
    End Sub

    Private Sub RadioButton3_Click(sender As Object, e As EventArgs) Handles RadioButton3.Click
        Button1.Enabled = True
        mistep = 3
        tinstal = 3
    End Sub

    Private Sub RadioButton4_Click(sender As Object, e As EventArgs) Handles RadioButton4.Click
        Button1.Enabled = True
        mistep = 1
        tinstal = 4
    End Sub
    ''' <summary>
    ''' No Try here, so an exception from Process.Start or WaitForExit reaches the caller.
    ''' ProgressBar1.Maximum is set to 50 and stays 50 afterwards, so any later Value above 50
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub instMediPaq()

        siinstalar = True
        Dim dir As String
        dir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Bririno Software\MediPaq 2014\MediPaq.exe"
        If Not File.Exists(dir) Then

            If checkfileexist("setup.msi") = False Then
                miproc = "MediPaq"
                dlinstance = True
                Label9.Text = "Processo: Instalacion del MediPaq"
                ProgressBar1.Maximum = 50
                ProgressBar1.Value = 50
                ProgressBar2.Value = 4
                dl("setup.msi")
                mainact1.Hide()
            Else
                miproc = "MediPaq"
                Dim myproc As Process
                myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\setup.msi")
                p = Process.GetProcessesByName(miproc)
                Label9.Text = "Processo: Instalacion del MediPaq"
                ProgressBar1.Maximum = 50
                ProgressBar1.Value = 50
                ProgressBar2.Value = 4
                myproc.WaitForExit()
            End If
        Else
            ' If the program is already installed, Cancel leaves every field untouched. OK reruns
            ' setup.msi from the startup folder and waits for it.
            If MsgBox("El MediPaq se encuentra instalada. Se reinstala el MediPaq ahora!", vbOKCancel, "Instalacion de MediPaq") = MsgBoxResult.Cancel Then Exit Sub
            miproc = "MediPaq"
            Dim myproc As Process
            myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\setup.msi")
            p = Process.GetProcessesByName(miproc)
            Label9.Text = "Processo: Instalacion del MediPaq"
            ProgressBar1.Maximum = 50
            ProgressBar1.Value = 50
            ProgressBar2.Value = 4
            myproc.WaitForExit()
        End If

    End Sub
    ''' <summary>
    ''' Never starts the support executable. It only starts the download when the file is missing,
    ''' or resets the bar when it is present. siinstalar is cleared first, before the download code
    ''' runs.
    ''' </summary>
    Private Sub instTV()
        siinstalar = False

        Try
            If Not File.Exists(Application.StartupPath & "\TeamviewerQS_es.exe") Then
                dlinstance = True
                Label9.Text = "Processo: Descargando Teamviewer por dar Soporte"
                ProgressBar1.Value = 0
                dl("TeamviewerQS_es.exe")
                mainact1.Hide()
            Else
                p = Process.GetProcessesByName(miproc)

                ProgressBar1.Value = 0

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the install steps for the chosen tinstal in order. Each step blocks while a local
    ''' installer runs but moves on at once after starting a download. PictureBox8 is marked done
    ''' for every tinstal, including values with no branch. No exception is caught here.
    ''' </summary>
    Private Sub instSoft()
        If tinstal = 1 Then
            installPreReq()
            installMySQL()
            instMediPaq()
            instTV()
            If My.Settings.Mivilio = True Then
                ' Only for tinstal 1 and only when My.Settings.Mivilio is True. It uploads
                ' <RFC>.xml from the startup folder to the same name under the server path. For
                ' example, RFC ABCD800101XY1 sends ABCD800101XY1.xml.
                Dim copiaftp As New Ftp(Ftp.ftpservermisoft, Ftp.ftpusermisoft, Ftp.ftppassmisoft)
                copiaftp.subirFichero(Application.StartupPath & "\" & txtRFC.Text & ".xml", _
                                      Ftp.ftpservermisoft & "/" & txtRFC.Text & ".xml", _
                                          "Mivilio SA DE CV")
            End If
        ElseIf tinstal = 2 Then
            instSoloMySQL()
            instTV()
        ElseIf tinstal = 3 Then
            Label9.Text = "Processo: Instalacion de Pre Requisitos"
            installPreReq()
            PictureBox2.Image = My.Resources.instal11
            Label9.Text = "Processo: Instalacion de MediPaq"
            instMediPaq()
            PictureBox7.Image = My.Resources.instal11
            Label9.Text = "Processo: Descarga Archivo de Soporte en vivo"
            instTV()
            Label9.Text = "Processo: Descarga Licencia"
        ElseIf tinstal = 4 Then
            installPreReq()
            instMediPaq()
            instTV()
        End If
        PictureBox8.Image = My.Resources.instal11
    End Sub
    ''' <summary>
    ''' Downloads &lt;rfc&gt;.xml from the fixed licence URL straight over config.xml in the install
    ''' folder. Any failure, such as a missing remote file or a missing folder, shows the same
    ''' not-found message.
    ''' </summary>
    Private Sub bajarLicencia(ByRef rfc As String)
        Try
            If My.Settings.Mivilio = True Then
                Dim bajarLic As New System.Net.WebClient
                Dim strurl As String

                strurl = "http://licencias.example/mivilio%20sa%20de%20cv/"
                bajarLic.DownloadFile(strurl & rfc & ".xml", Environment.GetEnvironmentVariable("ProgramFiles") & "\Bririno Software\MediPaq 2014\config.xml")
            End If
        Catch ex As Exception
            MsgBox("No hemos encontrado su Licencia en nuestro Servidor. Descargan por favor su Licencia local")
        End Try

    End Sub
    ''' <summary>
    ''' With the support executable present, it runs it and blocks until it exits. Without it, only
    ''' the download is started and mainact1 is hidden.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Dim myproc As Process
            If Not File.Exists(Application.StartupPath & "\TeamviewerQS_es.exe") Then
                dlinstance = True
                Label9.Text = "Processo: Descargando Teamviewer por dar Soporte"
                ProgressBar1.Value = 0
                dl("TeamviewerQS_es.exe")
                mainact1.Hide()
            Else
                p = Process.GetProcessesByName(miproc)

                myproc = System.Diagnostics.Process.Start(Application.StartupPath & "\TeamviewerQS_es.exe")
                myproc.WaitForExit()
                ProgressBar1.Value = 0


            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Demo choice encrypts RFC|date|Demo|product|version through crypt.Encrypt, with the date
    ''' in the current culture's short format. The expiry is today plus 30 days. The encrypted RFC
    ''' comes from txtRFC, but the label shows txtbdd; Button4 makes them equal after a successful
    ''' connection.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Try
            Dim miCrypt As New crypt
            If ComboBox3.Text = "Demo" Then
                txtlic.Text = miCrypt.Encrypt(txtRFC.Text & "|" & CStr(Date.Today) & "|" & _
                                              "Demo" & "|" & "MediPaq 2015" & "|" & "1.2.1.0")
                lblfecha.Text = DateAdd("d", 30, Date.Today)
                lbltipo.Text = "Demo"
                lblrfc.Text = txtbdd.Text
                lblsoft.Text = "MediPaq 2015"
                lblVersion.Text = "2"

            ElseIf ComboBox3.Text = "Ya tengo mi Licencia comprada" Then
                Try
                    If My.Settings.Mivilio = True Then
                        Dim bajarLic As New System.Net.WebClient
                        Dim strurl As String

                        strurl = "http://licencias.example/mivilio%20sa%20de%20cv/"
                        ' rutaLicenciaLocal throws for an RFC that leaves C:\. The inner Catch
                        ' shows the not-found message for that too.
                        bajarLic.DownloadFile(strurl & txtbdd.Text & ".xml", rutaLicenciaLocal(txtbdd.Text))

                    End If
                Catch ex As Exception
                    MsgBox("No hemos encontrado su Licencia en nuestro Servidor. Descargan por favor su Licencia local")
                End Try

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads config.xml from the startup folder, not the install folder. Each Licencia/Cliente node
    ''' overwrites the fields, so the last node wins, and no nodes leave them unchanged. A missing
    ''' child element makes nodo(...) Nothing, and the exception is swallowed with the fields set so
    ''' far kept.
    ''' </summary>
    Private Sub presentarMiLicencia() Handles Button6.Click
        Try
            Dim doc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
            doc.Load(Application.StartupPath & "\config.xml")
            Dim nodes As System.Xml.XmlNodeList
            nodes = doc.SelectNodes("Licencia/Cliente")
            For Each nodo As System.Xml.XmlNode In nodes
                txtlic.Text = nodo("lic").InnerText
                lblfecha.Text = nodo("fecha").InnerText
                lbltipo.Text = nodo("tipolicencia").InnerText
                lblrfc.Text = nodo("rfc").InnerText
                lblsoft.Text = "MediPaq 2015"
                lblVersion.Text = "2"
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For Demo, the licence is recorded through insertsDB.adlicnuevo, then config.xml is written
    ''' under a Licencia root with createNode's content and uploaded as &lt;RFC&gt;.xml. Otherwise
    ''' C:\&lt;RFC&gt;.xml is copied in. File.Copy without overwrite throws if config.xml exists,
    ''' and every exception here is swallowed.
    ''' </summary>
    Private Sub prepararLic()
        Try
            If ComboBox3.Text = "Demo" Then
                Dim nblic As New insertsDB
                nblic.adlicnuevo(lbltipo.Text, lblfecha.Text, lblrfc.Text)
                Dim xmlDoc As New Xml.XmlTextWriter(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) _
                                                    & "\Bririno Software\MediPaq 2014\config.xml", System.Text.Encoding.UTF8)
                xmlDoc.WriteStartDocument(True)
                xmlDoc.Formatting = System.Xml.Formatting.Indented
                xmlDoc.Indentation = 2

                xmlDoc.WriteStartElement("Licencia")

                createNode(xmlDoc)

                xmlDoc.WriteEndElement()

                xmlDoc.WriteEndDocument()

                ' Closing flushes and releases the file before the upload reads it.
                xmlDoc.Close()
                Dim micopiaftp As New miFTP
                micopiaftp.UploadFileToFtp(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) _
                                                    & "\Bririno Software\MediPaq 2014\config.xml", Ftp.ftpservermisoft, Ftp.ftpusermisoft, Ftp.ftppassmisoft, "Mivilio SA DE CV/" & txtRFC.Text & ".xml")
            Else
                File.Copy(rutaLicenciaLocal(txtRFC.Text), Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) _
                          & "\Bririno Software\MediPaq 2014\config.xml")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds C:\&lt;rfc&gt;.xml and throws ArgumentException unless its parent folder is exactly
    ''' C:\, compared case-insensitively. For example, ABC123 gives C:\ABC123.xml and passes, while
    ''' a\b gives a parent of C:\a and throws.
    ''' </summary>
    Private Function rutaLicenciaLocal(ByVal rfc As String) As String
        Dim baseDir As String = Path.GetFullPath("C:\")
        Dim ruta As String = Path.GetFullPath("C:\" & rfc & ".xml")
        If Not String.Equals(Path.GetDirectoryName(ruta), baseDir, StringComparison.OrdinalIgnoreCase) Then
            Throw New ArgumentException("RFC no valido", "rfc")
        End If
        Return ruta
    End Function

End Class
