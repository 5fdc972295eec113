''' <summary>The rules, branches and error paths that the wizard's steps rest on.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Settings.Default is shared by every test in the run, so the Finally block puts back the pair
    ''' the other tests expect (first flag off, second on). It does so even when an assertion inside
    ''' Run fails, because Run rethrows on this thread after the UI thread returns.
    ''' </summary>
    <Fact>
    Public Sub Branding_FirstTrueSettingPicksLogoAndTitle()
        Dim ajustes = instalador.My.MySettings.Default
        Try
            Run(Sub()
                    ajustes.Galteza = True
                    ' Nuevo follows each settings change because the asserted title comes from a
                    ' freshly built default form. A form already open would keep the title it had.
                    Nuevo()
                    Assert.Equal("Instalador de MediPaq de Grupo Ixvorix", W.Text)
                    ajustes.Galteza = False
                    ajustes.Mivilio = False
                    ' With both flags false the plain title is expected, so a title is chosen even
                    ' when no flag is set.
                    Nuevo()
                    Assert.Equal("Instalacion de MediPaq", W.Text)
                End Sub)
        Finally
            ajustes.Galteza = False
            ajustes.Mivilio = True
        End Try
    End Sub

    <Fact>
    Public Sub PersonalDataChecksStopAtTheFirstFailureInOrder()
        ' Each pair sets one field and names the single message the next click should give. The
        ' fields accumulate, so the list also fixes the order of the checks. For example, the
        ' phone is only reported as non-numeric once an email is present, and that is before the
        ' email's format is checked.
        Dim pasos As New List(Of KeyValuePair(Of Action, String)) From {
            New KeyValuePair(Of Action, String)(Sub() W.txtRFC.Text = "", "Usted no se ingresaron su RFC. Su RFC es nececario como nombre de su base de datos"),
            New KeyValuePair(Of Action, String)(Sub() W.txtRFC.Text = "ABCD010101A", "Su RFC debe de contar con 12 o 13 digitos!"),
            New KeyValuePair(Of Action, String)(Sub() W.txtRFC.Text = "ABCD010101AB", "Usted no se ingresaron su Nombre. Su Nombre es nececario"),
            New KeyValuePair(Of Action, String)(Sub() W.txtnombre.Text = "Consultorio", "Usted no se ingresaron su Telefono. Su Telefono es un requisito!"),
            New KeyValuePair(Of Action, String)(Sub() W.txtTelefono.Text = "tel", "Usted no se ingresaron su email. Su email es un requisito! A su email mandamos sus Licencias!"),
            New KeyValuePair(Of Action, String)(Sub() W.txtemail.Text = "malo", "El Campo del Telefono debe de ser numerico!"),
            New KeyValuePair(Of Action, String)(Sub() W.txtTelefono.Text = "3355500100", "Su email ingresado no es valido!"),
            New KeyValuePair(Of Action, String)(Sub() W.txtemail.Text = "doctor@example.com", "Usted no se ingresaron su Especialidad. Su Especialidad es un Pre Requisito.")}
        Run(Sub()
                Nuevo()
                For Each paso In pasos
                    paso.Key.Invoke()
                    ' The list is cleared and the step is set back to 4 before every click. Each
                    ' assertion then sees only that click's dialog and proves that a failed check
                    ' leaves the wizard on step 4.
                    Mensajes.Clear()
                    W.mistep = 4
                    Siguiente()
                    ' Comparing with a one-element array proves exactly one dialog was shown, so
                    ' validation stops at the first failure.
                    Assert.Equal({paso.Value}, Mensajes)
                    Assert.Equal(4, W.mistep)
                    Assert.Equal("pnlDP", Visibles())
                Next
                ' The combo is reached through the panel's Controls by name. Choosing its first
                ' item satisfies the last check.
                CType(W.pnlDP.Controls("cmbespecialidad"), ComboBox).SelectedIndex = 0
                Mensajes.Clear()
                Siguiente()
                Assert.Equal({"Con el click en el Boton se instala su base de datos"}, Mensajes)
                Assert.Equal("pnlInstDB", Visibles())
            End Sub)
    End Sub

    <Fact>
    Public Sub RfcOfTheDatabaseMustHave12Or13Characters()
        ' The first Next and RadioButton1 put the wizard on the first-install path. The step is
        ' then forced back to 3 in every pass, so each length is checked from the database screen.
        Run(Sub()
                Nuevo()
                Siguiente()
                W.RadioButton1.PerformClick()
                For Each largo In {11, 12, 13, 14}
                    Mensajes.Clear()
                    W.txtbdd.Text = New String("A"c, largo)
                    W.mistep = 3
                    Siguiente()
                    ' Tracing the loop: 11 gives the length message and stays on 3 with pnlDB
                    ' shown, 12 and 13 advance silently to 4 with pnlDP shown, and 14 fails like
                    ' 11.
                    If largo = 12 OrElse largo = 13 Then
                        Assert.Empty(Mensajes)
                        Assert.Equal(4, W.mistep)
                        Assert.Equal("pnlDP", Visibles())
                    Else
                        Assert.Equal({"Su RFC debe de contar con 12 o 13 digitos!"}, Mensajes)
                        Assert.Equal(3, W.mistep)
                        Assert.Equal("pnlDB", Visibles())
                    End If
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub BackJumpsToTheStepsThatItsSummaryNames()
        ' Back from a step, then the step and screen that Next's replay leaves.
        Dim saltos = {({2, 2}, "pnltipoinst"), ({3, 2}, "pnltipoinst"), ({4, 2}, "pnlDB"),
                      ({5, 4}, "pnlDP"), ({6, 7}, "pnlUserMediPaq"), ({7, 7}, "pnlUserMediPaq")}
        ' Each salto holds the step to start from, the expected step after Back, and the expected
        ' visible panel. For example, {6, 7} leaves step 7 showing pnlUserMediPaq.
        Run(Sub()
                Nuevo()
                Siguiente()
                W.RadioButton1.PerformClick()
                ' A 13-character value satisfies the length check, so going back past step 3 is
                ' not held up by validation.
                W.txtbdd.Text = "ABCD010101AB1"
                For Each salto In saltos
                    W.mistep = salto.Item1(0)
                    ' Back is enabled by hand because the step is assigned directly, not reached
                    ' by clicking Next.
                    W.Button2.Enabled = True
                    W.Button2.PerformClick()
                    Assert.Equal(salto.Item1(1), W.mistep)
                    Assert.Equal(salto.Item2, Visibles())
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub HostAndPasswordMistakesKeepTheWizardOnTheDatabaseScreen()
        Run(Sub()
                PantallaBaseDeDatos("Uso en mi Red local")
                W.ComboBox2.SelectedItem = "No, la base de datos se encuentra en otra Computadora en mi Red local."
                ' With the other-computer option and no address, Button3 only prompts for the IP,
                ' and both the create button and Next stay disabled.
                W.Button3.PerformClick()
                Assert.Equal({"Promueven por favor la IP de la Computadora en cual nos encontraremos la base de datos!"}, Mensajes)
                Assert.False(W.Button4.Enabled)
                Assert.False(W.Button1.Enabled)
                W.TextBox1.Text = "127.0.0.1"
                W.Button3.PerformClick()
                W.txtbdd.Text = "mysql"
                W.txtcontra.Text = "mala"
                ' Messages are cleared only here, so Single() proves that the failed connection
                ' produced exactly one dialog.
                Mensajes.Clear()
                W.Button4.PerformClick()
                Assert.StartsWith("Database Error:[", Mensajes.Single())
                Assert.False(W.Button1.Enabled)
                Assert.Equal("pnlDB", Visibles())
            End Sub)
    End Sub

    <Fact>
    Public Sub CreatetablesLeavesTheAlteredColumnsTheAdminAndItsRights()
        Const rfc As String = "TABL010101AB1"
        Run(Sub() BaseExistente(rfc))
        ' group_concat with an ordered column list gives one comparable string per table. Consulta
        ' returns only the first value of its result.
        Dim columnas = Function(tabla As String) Consulta("select group_concat(column_name order by column_name) from information_schema.columns where table_schema = '" & rfc & "' and table_name = '" & tabla & "'")
        Assert.Equal("Body,End,id,Location,Properties,Start,Subject", columnas("ag_base"))
        Assert.Equal("CalInterval,HoraFinal,HoraInicial,idcat_horario,PrimerHoraVisible,Recordar,Recordatorio", columnas("cat_horario"))
        Assert.Equal("cita,fecha,idfin_paciente,paciente,pagado,servicio,suma", columnas("fin_paciente"))
        Assert.Contains("pericrural", columnas("p_exp2"))
        Assert.Equal("admin|secreto", Consulta("select concat(nombre, '|', pwd) from `" & rfc & "`.u_user where tipo = 'Administrador'"))
        ' Forty-five rights rows are expected for the user with id 1.
        Assert.Equal("45", Consulta("select count(*) from `" & rfc & "`.u_derecho where fidu_user = 1"))
    End Sub

    <Fact>
    Public Sub CryptGivesTheTextBack()
        Dim cifrado As New instalador.crypt
        Const texto As String = "ABCD010101AB1|15/12/2026|Demo|MediPaq 2015|1.2.1.0"
        ' The inequality proves Encrypt actually changes the text, not just that the round trip
        ' returns it.
        Assert.NotEqual(texto, cifrado.Encrypt(texto))
        Assert.Equal(texto, cifrado.Decrypt(cifrado.Encrypt(texto)))
    End Sub

    <Fact>
    Public Sub SetupIsLookedForBesideTheWizardNotInTheWorkingFolder()
        Dim antes As New Date(2000, 1, 1)
        Run(Sub()
                ' Nuevo deletes any .msi beside the wizard first, so the copy is placed afterwards
                ' and given an old timestamp as a marker.
                Nuevo()
                File.Copy(Path.Combine(Estado, "www/soporte/medipaq/setup.msi"), Inicio("setup.msi"))
                File.SetLastWriteTime(Inicio("setup.msi"), antes)
                W.mistep = 8
                Siguiente()
            End Sub)
        ' The unchanged timestamp shows the existing file was not fetched again. The program still
        ' gets installed because the stub run as setup.msi copies itself there.
        Assert.Equal(antes, File.GetLastWriteTime(Inicio("setup.msi")))
        Assert.True(File.Exists(Programa("\Bririno Software\MediPaq 2014\MediPaq.exe")))
        Run(Sub()
                Nuevo()
                ' Nuevo has just removed the copy beside the wizard, so the only setup.msi is in
                ' the working folder. The Finally restores the folder that Arrancar set, since
                ' later tests depend on it.
                Environment.CurrentDirectory = Path.Combine(Estado, "www/soporte/medipaq")
                Try
                    W.mistep = 8
                    Siguiente()
                Finally
                    Environment.CurrentDirectory = Application.StartupPath
                End Try
            End Sub)
        ' A new copy appears beside the wizard, so the file in the working folder was not taken as
        ' present.
        Assert.True(File.Exists(Inicio("setup.msi")))
    End Sub

    <Fact>
    Public Sub DownloadWithNothingToHandOnOnlySavesTheFile()
        Run(Sub()
                Nuevo()
                ' Nuevo left the install type at 0. With siinstalar off, the dialog passes the
                ' file to inst.instdif with that type.
                instalador.GetUpdateHistory.siinstalar = False
                instalador.GetUpdateHistory.dl("mysql-installer-community-5.6.10.1.msi")
            End Sub)
        Assert.True(File.Exists(Inicio("mysql-installer-community-5.6.10.1.msi")))
        ' The missing mysql.exe shows that install type 0 did not run the saved installer.
        Assert.False(File.Exists(Programa("\MySQL\MySQL Server 5.6\bin\mysql.exe")))
    End Sub

End Class
