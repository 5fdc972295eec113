''' <summary>One test for each thing the wizard does, through the default Form1 instance.</summary>
Public Class WizardTests

    <Fact>
    Public Sub StartShowsBrandingAndFirstScreenOnly()
        ' The expected title is the one the branding test's Finally restores.
        Run(Sub()
                Nuevo()
                Assert.Equal("Instalador de MediPaq de Bririno Software", W.Text)
                Assert.Equal("pnl1", Visibles())
                Assert.Equal(0, W.mistep)
                Assert.False(W.Button2.Enabled)
                ' Both .NET 4 flags are expected true at start on the test machine.
                Assert.True(instalador.GetUpdateHistory.NetVersion4full)
                Assert.True(instalador.GetUpdateHistory.NetVersion4client)
            End Sub)
    End Sub

    <Fact>
    Public Sub NextAndBackShowOneStepPanelEach()
        Run(Sub()
                Nuevo()
                Siguiente()
                Assert.Equal("pnltipoinst", Visibles())
                ' Next stays disabled on the install-type panel until an option is picked.
                Assert.False(W.Button1.Enabled)
                W.RadioButton1.PerformClick()
                Siguiente()
                Assert.Equal("pnlDB", Visibles())
                W.Button2.PerformClick()
                Assert.Equal("pnltipoinst", Visibles())
                ' After going back, the third option leads straight to pnlECE instead of the
                ' database screen.
                W.RadioButton3.PerformClick()
                Siguiente()
                Assert.Equal("pnlECE", Visibles())
                ' Step 5 with the software-only option goes on to its step 30.
                W.mistep = 5
                Siguiente()
                Assert.Equal(31, W.mistep)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloudDatabaseIsCreatedOnTheCloudHost()
        Const rfc As String = "NUBE010101AB1"
        ' The database is dropped first because creating an existing one fails, as the local
        ' test's second attempt shows.
        Borrar(rfc)
        Run(Sub()
                PantallaBaseDeDatos("Uso en la Nube")
                ' Choosing the cloud use fills the host box without any typing.
                Assert.Equal("db.instalacion.example", W.TextBox1.Text)
                W.txtbdd.Text = rfc
                W.Button4.PerformClick()
                Assert.Contains("Su Configuracion se realizo con exito", Mensajes)
                Siguiente()
                Assert.Equal("pnlDP", Visibles())
                DatosYUsuario()
                ' The cloud path ends its user step at 52. The queries after Run read the rows
                ' createtables and the personal data wrote, and item 0 of the specialty list is
                ' stored as its text.
                Assert.Equal(52, W.mistep)
            End Sub)
        Assert.Equal("admin", Consulta("select nombre from `" & rfc & "`.u_user where tipo = 'Administrador'"))
        Assert.Equal(rfc, Consulta("select rfc from `" & rfc & "`.cat_minfo"))
        Assert.Equal("Medico en General", Consulta("select especialidad from `" & rfc & "`.cat_especial"))
    End Sub

    <Fact>
    Public Sub LocalDatabaseInstallsMySqlAndCreatesTheDatabaseHere()
        Const rfc As String = "LOCA010101AB1"
        Borrar(rfc)
        Run(Sub()
                PantallaBaseDeDatos("Uso en mi Red local")
                W.ComboBox2.SelectedItem = "Si, la base de datos se instala en esta Computadora"
                ' Choosing to install here already fetched the runtime and ran the database
                ' installer, before any button is clicked.
                Assert.True(File.Exists(Inicio("vcredist_x86.exe")))
                Assert.True(File.Exists(Programa("\MySQL\MySQL Server 5.6\bin\mysql.exe")))
                W.txtbdd.Text = rfc
                W.Button4.PerformClick()
                Assert.Contains("Su Configuracion se realizo con exito", Mensajes)
                Siguiente()
                DatosYUsuario()
                Assert.Equal(8, W.mistep)
                ' A database that can't be made is reported and the step is not passed.
                Mensajes.Clear()
                ' Forcing step 7 again repeats creation of the same database. The error is shown
                ' once and the step is not passed.
                W.mistep = 7
                Siguiente()
                Assert.Equal(7, W.mistep)
                Assert.Contains("database exists", Mensajes.Single())
            End Sub)
        Assert.Equal("admin", Consulta("select nombre from `" & rfc & "`.u_user"))
        Assert.Equal("Medico en General", Consulta("select especialidad from `" & rfc & "`.cat_especial"))
    End Sub

    <Fact>
    Public Sub OtherComputerGetsTheOfficeRows()
        Const rfc As String = "OTRA010101AB1"
        Run(Sub()
                ' The database has to exist beforehand because this path connects to it instead of
                ' creating it. Nuevo inside PantallaBaseDeDatos removes folders, not databases.
                BaseExistente(rfc)
                PantallaBaseDeDatos("Uso en mi Red local")
                W.ComboBox2.SelectedItem = "No, la base de datos se encuentra en otra Computadora en mi Red local."
                ' Button4 stays disabled until Button3 has been clicked with an address filled in.
                Assert.False(W.Button4.Enabled)
                W.TextBox1.Text = "127.0.0.1"
                W.Button3.PerformClick()
                Assert.True(W.Button4.Enabled)
                W.txtbdd.Text = rfc
                W.Button4.PerformClick()
                Assert.Contains("Su Configuracion se realizo con exito", Mensajes)
                Siguiente()
                DatosPersonales()
                Siguiente()
                Siguiente()
                ' There is no separate user screen on this path: two Nexts after the personal data
                ' reach step 71.
                Assert.Equal(71, W.mistep)
            End Sub)
        ' The quote and backslash come back unchanged, so the personal data is stored literally.
        Assert.Equal("Consultorio O'Brien \ Centro", Consulta("select nombre from `" & rfc & "`.cat_minfo"))
        Assert.Equal(rfc, Consulta("select rfc from `" & rfc & "`.cat_especial"))
    End Sub

    <Fact>
    Public Sub ProgramSetupIsFetchedAndRun()
        Run(Sub()
                Nuevo()
                W.mistep = 8
                ' Step 8 fetches setup.msi beside the wizard and runs it; the stub then copies
                ' itself into the program folder.
                Siguiente()
                Assert.Equal("pnlECE", Visibles())
                Assert.True(File.Exists(Inicio("setup.msi")))
                Assert.True(File.Exists(Programa("\Bririno Software\MediPaq 2014\MediPaq.exe")))
            End Sub)
    End Sub

    <Fact>
    Public Sub DemoLicenceIsStoredWrittenAndUploaded()
        Const rfc As String = "LICE010101AB1"
        Dim cifrado As New instalador.crypt
        Dim config As String = Programa("\Bririno Software\MediPaq 2014\config.xml")
        Run(Sub()
                ' BaseExistente comes before Nuevo, and the config folder is created after it,
                ' because Nuevo deletes the program's folder tree.
                BaseExistente(rfc)
                Nuevo()
                Directory.CreateDirectory(Path.GetDirectoryName(config))
                W.txtRFC.Text = rfc
                W.txtbdd.Text = rfc
                ' The connection fields are set directly, so step 9 writes the licence against the
                ' local server.
                W.TextBox1.Text = "127.0.0.1"
                W.txtusuario.Text = "instaluser"
                W.txtcontra.Text = "<password>"
                W.mistep = 9
                Siguiente()
                Assert.Equal("pnlLicencia", Visibles())
                W.ComboBox3.SelectedItem = "Demo"
                ' Demo sets the expiry 30 days from today. The decrypted licence begins with the
                ' RFC, today's date and the type.
                Assert.Equal(Date.Today.AddDays(30), CDate(W.lblfecha.Text))
                Assert.StartsWith(rfc & "|" & CStr(Date.Today) & "|Demo|", cifrado.Decrypt(W.txtlic.Text))
                Siguiente()
                W.ComboBox3.SelectedItem = "Ya tengo mi Licencia comprada"
                ' Switching to a bought licence looks it up on the server and reports that it was
                ' not found.
                Assert.Contains("No hemos encontrado su Licencia en nuestro Servidor. Descargan por favor su Licencia local", Mensajes)
            End Sub)
        Assert.Equal("Demo", Consulta("select tipouso from `" & rfc & "`.u_lic where rfc = '" & rfc & "'"))
        Dim cliente = XElement.Load(config).Element("Cliente")
        Assert.Equal("Demo", cliente.Element("tipolicencia").Value)
        Assert.Equal("127.0.0.1", cifrado.Decrypt(cliente.Element("host").Value))
        Assert.Equal("instaluser", cifrado.Decrypt(cliente.Element("usuario").Value))
        Assert.Equal("<password>", cifrado.Decrypt(cliente.Element("pwdmysql").Value))
        ' The uploaded copy, named after the RFC, must match config.xml character for character.
        Assert.Equal(File.ReadAllText(config), File.ReadAllText(Path.Combine(Estado, "ftp", "Mivilio SA DE CV", rfc & ".xml")))

        File.Copy(config, Inicio("config.xml"), True)
        Run(Sub()
                ' Nuevo(False) skips the cleanup, so the config.xml copied beside the wizard
                ' survives for Button6 to read back.
                Nuevo(False)
                W.mistep = 9
                Siguiente()
                W.Button6.PerformClick()
                Assert.Equal("Demo", W.lbltipo.Text)
                Assert.Equal(rfc, W.lblrfc.Text)
                Assert.Equal(cliente.Element("lic").Value, W.txtlic.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub FinishStartsTheProgramAndSendsTheRegistrationMail()
        Run(Sub()
                Nuevo()
                ' siinstalar is true after Nuevo, so dl runs the fetched stub, which installs
                ' itself under both spellings.
                instalador.GetUpdateHistory.dl("setup.msi")
                W.txtRFC.Text = "FINA010101AB1"
                DatosPersonales()
                ' Step 12 up to its End.
                Dim proceso = Process.Start(Programa("\Bririno Software\MediPaq 2014\medipaq.exe"))
                proceso.WaitForExit()
                Assert.Equal(0, proceso.ExitCode)
                ' The private mailer is called by reflection. The empty message list shows it
                ' raised no dialog, and exactly one mail file must result.
                Privado("mandarmailregistro")
                Assert.Empty(Mensajes)
            End Sub)
        Dim correo = File.ReadAllText(Directory.GetFiles(Path.Combine(Estado, "mail")).Single())
        Assert.Contains("FINA010101AB1", correo)
        Assert.Contains("Consultorio O'Brien", correo)
    End Sub

    <Fact>
    Public Sub ServerOnlyInstallsMySqlThenCreatesTheDatabaseOnLocalhost()
        Const rfc As String = "SERV010101AB1"
        Borrar(rfc)
        Run(Sub()
                Nuevo()
                Siguiente()
                W.RadioButton2.PerformClick()
                Siguiente()
                Assert.True(File.Exists(Programa("\MySQL\MySQL Server 5.6\bin\mysql.exe")))
                ' Nuevo(False) restarts the wizard but keeps the installed server files. Respuesta
                ' is what Contestar types into the input box that this path opens.
                Nuevo(False)
                Respuesta = rfc
                Siguiente()
                W.RadioButton2.PerformClick()
                Siguiente()
                Assert.Equal("pnlDB", Visibles())
                ' The answered input box fills the database name field.
                Assert.Equal(rfc, W.txtbdd.Text)
                W.txtusuario.Text = "instaluser"
                W.txtcontra.Text = "<password>"
                W.Button4.PerformClick()
                Assert.Contains("Su Configuracion se realizo con exito", Mensajes)
                Siguiente()
                Assert.Equal("pnlUserMediPaq", Visibles())
                ' Only the user name is filled here, and that is enough to reach step 63.
                W.txtMP_Usuario.Text = "admin"
                Siguiente()
                Assert.Equal(63, W.mistep)
            End Sub)
        Assert.Equal("admin", Consulta("select nombre from `" & rfc & "`.u_user"))
    End Sub

    <Fact>
    Public Sub SoftwareOnlyInstallsAndAsksForTheLicence()
        Run(Sub()
                Nuevo()
                Siguiente()
                W.RadioButton3.PerformClick()
                Siguiente()
                ' These two Nexts install the program and fetch the support tool before the RFC
                ' screen appears.
                Siguiente()
                Assert.True(File.Exists(Programa("\Bririno Software\MediPaq 2014\MediPaq.exe")))
                Assert.True(File.Exists(Inicio("TeamviewerQS_es.exe")))
                Siguiente()
                Assert.Equal("pnlMiRFC", Visibles())
                W.txtMIRFC.Text = "SOFT010101AB1"
                Siguiente()
                ' A missing server licence is reported, and the step counter still moves on to 34.
                Assert.Equal(34, W.mistep)
                Assert.Contains("No hemos encontrado su Licencia en nuestro Servidor. Descargan por favor su Licencia local", Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub RemoteSupportFetchesTheToolAndReturnsToTheStart()
        Run(Sub()
                Nuevo()
                Siguiente()
                W.RadioButton4.PerformClick()
                Siguiente()
                Assert.Equal("pnlTV", Visibles())
                Assert.True(File.Exists(Inicio("TeamviewerQS_es.exe")))
                ' The support message includes a phone number, and the wizard sits on step 20.
                Assert.Contains(Mensajes, Function(m) m.Contains("Tel: 01 33 5550 0100"))
                Assert.Equal(20, W.mistep)
                Siguiente()
                Assert.Equal("pnltipoinst", Visibles())
                ' Next from the support panel goes back to step 1, the install-type choice.
                Assert.Equal(1, W.mistep)
            End Sub)
    End Sub

    <Fact>
    Public Sub DownloadDialogFetchesTheFileAndHandsItOn()
        Run(Sub()
                Nuevo()
                instalador.GetUpdateHistory.siinstalar = False
                ' Install type 2 here, against type 0 in the rule test with siinstalar off, makes
                ' inst.instdif run the saved installer.
                instalador.inst.tipoinst = 2
                instalador.GetUpdateHistory.dl("mysql-installer-community-5.6.10.1.msi")
            End Sub)
        ' The saved file must match the served file byte for byte.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Estado, "www/soporte/medipaq/mysql-installer-community-5.6.10.1.msi")),
                     File.ReadAllBytes(Inicio("mysql-installer-community-5.6.10.1.msi")))
        Assert.True(File.Exists(Programa("\MySQL\MySQL Server 5.6\bin\mysql.exe")))
    End Sub

End Class
