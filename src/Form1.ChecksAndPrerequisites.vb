' Drives part of an installer wizard whose current page is held in the shared field mistep:
' Button2 moves mistep backwards and re-runs Button1_Click, and the check functions return False
' after sending the wizard back to the page with the bad field. On a failed check, the picture
' boxes are reset and the panels helper hides every other panel and shows the one that needs
' correcting. installPreReq and installMySQL install runtime and database prerequisites, and both
' handle each package the same way through GetUpdateHistory: run a local installer and wait for
' it, or request a download when the file is absent. The two combo box handlers choose the cloud,
' this-computer or other-computer database mode, which sets tipomysqlinstal, the inst and dbmysql
' flags and which controls are shown.
Imports System.Data.OleDb, System.Drawing.Drawing2D
Imports System.IO.File

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Back handler: maps the current step to an earlier one (1→0, 2→1, 3→1, 4→2, 5→3, 6→5, 7→6)
    ''' and re-runs Button1_Click so that handler lays out the earlier page; step 20 is passed back
    ''' unchanged, and any other value does nothing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            ' At the first page there is nothing to go back to, so End terminates the whole
            ' application immediately.
            If mistep = 0 Then
                End

            ElseIf mistep = 1 Then
                mistep = 0
                Call Button1_Click(sender, e)

            ElseIf mistep = 2 Then
                mistep = 1
                Call Button1_Click(sender, e)

            ElseIf mistep = 3 Then
                mistep = 1
                Call Button1_Click(sender, e)

            ElseIf mistep = 4 Then
                mistep = 2
                Call Button1_Click(sender, e)

            ElseIf mistep = 5 Then
                mistep = 3
                Call Button1_Click(sender, e)

            ElseIf mistep = 6 Then
                mistep = 5
                Call Button1_Click(sender, e)

            ElseIf mistep = 7 Then
                mistep = 6
                Call Button1_Click(sender, e)

            ElseIf mistep = 20 Then
                ' Step 20 is re-entered at the same value, so Back here only repeats Button1_Click
                ' for that step.
                mistep = 20
                Call Button1_Click(sender, e)

            End If

        Catch ex As Exception
            ' Any exception from Button1_Click is swallowed, so a failing page leaves mistep at
            ' the value already assigned above.
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Accepts the txtbdd text only at 12 or 13 characters, e.g. 13 passes and 11 or 14 fails; on
    ''' failure it puts the wizard on step 3 with panel 3 visible and returns False.
    ''' </summary>
    Private Function checkcamposDB() As Boolean
        Try
            ' Only the length is checked, not the characters, so 12 spaces pass; Or evaluates both
            ' comparisons, which is harmless here.
            If (txtbdd.Text.Length = 12 Or txtbdd.Text.Length = 13) Then
                Return True
            Else
                MsgBox("Su RFC debe de contar con 12 o 13 digitos!")
                ' Setting mistep before showing panel 3 keeps the step counter and the visible
                ' page in step, so Back and Next act on the page the user now sees.
                mistep = 3
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal3
                Me.PictureBox4.Image = My.Resources.instal21
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl4()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl3()
                Return False
            End If
        Catch ex As Exception
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Validates the personal-data page in a fixed order: RFC present, RFC of 12 or 13 characters,
    ''' name, phone, email, numeric phone, valid email, then especialidad. Only the first failure is
    ''' reported; each one puts the wizard on step 4 with panel 4 shown and returns False.
    ''' </summary>
    Private Function checkcamposMisDatos() As Boolean
        Dim MiReds As instalador.MiRed
        Try
            ' An RFC of length 12 or 13 falls into the empty ElseIf branch and continues; any
            ' other non-empty length is rejected by the Else that follows.
            If (txtRFC.Text = "") Then
                MsgBox("Usted no se ingresaron su RFC. Su RFC es nececario como nombre de su base de datos")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            ElseIf txtRFC.Text.Length = 12 Or txtRFC.Text.Length = 13 Then
            Else
                MsgBox("Su RFC debe de contar con 12 o 13 digitos!")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            End If

            ' Emptiness of name, phone and email is tested in one chain before format checks, so a
            ' blank email is reported before a non-numeric phone.
            If (txtnombre.Text = "") Then
                MsgBox("Usted no se ingresaron su Nombre. Su Nombre es nececario")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            ElseIf (txtTelefono.Text = "") Then
                MsgBox("Usted no se ingresaron su Telefono. Su Telefono es un requisito!")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            ElseIf (txtemail.Text = "") Then
                MsgBox("Usted no se ingresaron su email. Su email es un requisito! A su email mandamos sus Licencias!")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            ElseIf Not (IsNumeric(txtTelefono.Text)) Then
                MsgBox("El Campo del Telefono debe de ser numerico!")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            Else
                ' The email format check is reached only when every earlier field in the chain
                ' passed; its rules live in MiRed.ValidateEmail, and a False result sends the user
                ' back to step 4.
                MiReds = New instalador.MiRed
                If Not (MiReds.ValidateEmail(txtemail.Text)) Then
                    MsgBox("Su email ingresado no es valido!")
                    mistep = 4
                    Me.PictureBox2.Image = My.Resources.instal3
                    Me.PictureBox3.Image = My.Resources.instal11
                    Me.PictureBox4.Image = My.Resources.instal3
                    panels.hd_pnl1()
                    panels.hd_pnl2()
                    panels.hd_pnl3()
                    panels.hd_pnl5()
                    panels.hd_pnl6()
                    panels.hd_pnl7()
                    panels.hd_pnl8()
                    panels.sh_pnl4()
                    Return False
                End If
            End If
            ' The especialidad check runs last, so it is reported only when all the contact fields
            ' are already acceptable.
            If (cmbespecialidad.Text = "") Then
                MsgBox("Usted no se ingresaron su Especialidad. Su Especialidad es un Pre Requisito.")
                mistep = 4
                Me.PictureBox2.Image = My.Resources.instal3
                Me.PictureBox3.Image = My.Resources.instal11
                Me.PictureBox4.Image = My.Resources.instal3
                panels.hd_pnl1()
                panels.hd_pnl2()
                panels.hd_pnl3()
                panels.hd_pnl5()
                panels.hd_pnl6()
                panels.hd_pnl7()
                panels.hd_pnl8()
                panels.sh_pnl4()
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Any exception, including one from ValidateEmail, makes the page fail validation
            ' without a message and without changing mistep or the panels.
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Warns when the available virtual memory, converted to KB, is below the given requirement; it
    ''' only informs and never stops the caller. Example: 2,147,483,648 bytes / 1024 = 2,097,152 KB,
    ''' which is above 100000, so no message appears.
    ''' </summary>
    Private Sub checkmemoria(ByVal nececidad As Long)
        Dim hd As Long

        Try
            ' AvailableVirtualMemory is in bytes; dividing by 1024 and rounding gives whole KB to
            ' match the nececidad argument, which callers pass in KB.
            hd = Math.Round(My.Computer.Info.AvailableVirtualMemory / 1024)
            If (hd < nececidad) Then
                MsgBox("Usted cuentan actualmente con menos de memoria nececaria " & Math.Round(My.Computer.Info.AvailableVirtualMemory / 1024) & " Kb" & vbNewLine & _
                       "Memoria Recomendada libre es : " & nececidad & " Kb")
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Installs the framework 4 full package and its language pack when NetVersion4full is False,
    ''' then the client package and its language pack when NetVersion4client is False. For each file
    ''' it either runs the local copy and waits, or, when the file is absent, requests a download
    ''' and moves on without waiting. It ends by re-enabling Button1 and showing the form.
    ''' </summary>
    Private Sub installPreReq()
        Dim proc1 As System.Diagnostics.Process
        Dim proc2 As System.Diagnostics.Process

        Try
            ' siinstalar is set before any download request, and installMySQL later sets it back
            ' to False.
            GetUpdateHistory.siinstalar = True
            ' ProgressBar2 counts the four sub-steps (1 to 4); when the full framework is already
            ' present it jumps straight to 2.
            If Not GetUpdateHistory.NetVersion4full Then
                miproc = "dotNetFx40_Full_x86_x64"
                If Not GetUpdateHistory.checkfileexist("dotNetFx40_Full_x86_x64.exe") Then
                    GetUpdateHistory.dlinstance = True
                    ' A value outside the bar's Minimum to Maximum range throws. The outer Catch
                    ' then shows the error, skips every remaining step of this method and
                    ' re-enables Button1.
                    ProgressBar1.Value = 25
                    Label9.Text = "Processo: Instalacion del .NET 4"
                    ProgressBar2.Value = 1
                    GetUpdateHistory.dl("dotNetFx40_Full_x86_x64.exe")
                    mainact1.Hide()
                Else
                    ' Installers are started from Application.StartupPath, the folder the wizard
                    ' runs from, and checkfileexist is what decides whether that copy is used.
                    proc1 = Process.Start(Application.StartupPath & "\dotNetFx40_Full_x86_x64.exe")
                    ' miproc holds the installer's process name without .exe, and p receives the
                    ' matching running processes found at this moment.
                    p = System.Diagnostics.Process.GetProcessesByName(miproc)
                    ProgressBar1.Value = 50
                    Label9.Text = "Processo: Instalacion del .NET 4"
                    ProgressBar2.Value = 1
                    proc1.WaitForExit()
                End If

                ' The language pack is handled only after the main full package, because
                ' WaitForExit on the local branch blocks until the first installer's process ends.
                miproc = "dotNetFx40LP_Full_x86_x64es"
                If Not GetUpdateHistory.checkfileexist("dotNetFx40LP_Full_x86_x64es.exe") Then
                    GetUpdateHistory.dlinstance = True
                    ProgressBar1.Value = 75
                    Label9.Text = "Processo: Instalacion del .NET 4"
                    ProgressBar2.Value = 2
                    GetUpdateHistory.dl("dotNetFx40LP_Full_x86_x64es.exe")
                    mainact1.Hide()
                Else
                    proc1 = Process.Start(Application.StartupPath & "\dotNetFx40LP_Full_x86_x64es.exe")
                    p = System.Diagnostics.Process.GetProcessesByName(miproc)
                    ProgressBar1.Value = 100
                    Label9.Text = "Processo: Instalacion del .NET 4 Paquete de Lenguaje"
                    ProgressBar2.Value = 2
                    proc1.WaitForExit()
                End If
            Else
                ProgressBar2.Value = 2
            End If

            ' The client check runs whether or not the full block ran, so with neither version
            ' present all four installers are handled in order.
            If Not GetUpdateHistory.NetVersion4client Then
                miproc = "dotNetFx40_Client_x86_x64"
                If Not GetUpdateHistory.checkfileexist("dotNetFx40_Client_x86_x64.exe") Then
                    GetUpdateHistory.dlinstance = True
                    Label9.Text = "Processo: Instalacion del .NET 4 Cliente"
                    ProgressBar1.Value = 75
                    ProgressBar2.Value = 3
                    GetUpdateHistory.dl("dotNetFx40_Client_x86_x64.exe")
                    mainact1.Hide()
                Else
                    proc2 = Process.Start(Application.StartupPath & "\dotNetFx40_Client_x86_x64.exe")
                    p = System.Diagnostics.Process.GetProcessesByName(miproc)
                    Label9.Text = "Processo: Instalacion del .NET 4 Cliente"
                    ProgressBar1.Value = 75
                    ProgressBar2.Value = 3
                    proc2.WaitForExit()
                End If

                miproc = "dotNetFx40LP_Client_x86_x64es"
                If Not GetUpdateHistory.checkfileexist("dotNetFx40LP_Client_x86_x64es.exe") Then
                    GetUpdateHistory.dlinstance = True
                    Label9.Text = "Processo: Instalacion del .NET 4 Cliente Paquete de Lenguaje"
                    ProgressBar1.Value = 100
                    ProgressBar2.Value = 4
                    GetUpdateHistory.dl("dotNetFx40LP_Client_x86_x64es.exe")
                    mainact1.Hide()
                Else
                    proc2 = Process.Start(Application.StartupPath & "\dotNetFx40LP_Client_x86_x64es.exe")
                    p = System.Diagnostics.Process.GetProcessesByName(miproc)
                    Label9.Text = "Processo: Instalacion del .NET 4 Cliente Paquete de Lenguaje"
                    ProgressBar1.Value = 100
                    ProgressBar2.Value = 4
                    proc2.WaitForExit()
                End If
                ' mistep is set to 3 only when the client block ran; when the client is already
                ' present mistep keeps its earlier value.
                mistep = 3
                ProgressBar1.Value = 0
                Label9.Text = "Processo: Uso de su base de datos"
            Else
                PictureBox2.Image = My.Resources.instal11
                ProgressBar2.Value = 4
                ProgressBar1.Value = 0
                Label9.Text = "Processo: Uso de su base de datos"
            End If
            ' This closing block runs after either branch and sets the same values, so on normal
            ' completion the bars always end at 0 and 4 and Button1 is usable again.
            PictureBox2.Image = My.Resources.instal11
            ProgressBar1.Value = 0
            ProgressBar2.Value = 4
            Button1.Enabled = True
            Label9.Text = "Processo: Uso de su base de datos"

            Me.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
            Button1.Enabled = True
            Me.Show()
        End Try
    End Sub
    ''' <summary>
    ''' Acts on the ComboBox1 choice. The placeholder returns the wizard to step 1. On the local
    ''' network with the database on this computer, it installs the runtime redistributable and then
    ''' the database installer if mysql.exe is missing. The cloud choice only moves to step 3, and
    ''' the other-computer choice only gets the controls hidden.
    ''' </summary>
    Private Sub installMySQL()
        Dim dbsetup As String
        Dim proc1, proc2 As System.Diagnostics.Process
        Try
            ' The host and credential controls are hidden first, so every branch, including an
            ' unmatched one, leaves them hidden.
            Label14.Visible = False
            ComboBox2.Visible = False
            Label15.Visible = False
            Label16.Visible = False
            TextBox1.Visible = False
            Button3.Visible = False

            Label17.Visible = False
            Label18.Visible = False
            Label19.Visible = False
            txtbdd.Visible = False
            txtcontra.Visible = False
            txtusuario.Visible = False
            Button4.Visible = False


            ProgressBar1.Value = 0
            ' The comparison uses the combo's exact display text, so the placeholder is detected
            ' only if the item reads exactly this way.
            If ComboBox1.Text = "Seleccionan por favor" Then
                PictureBox3.Image = My.Resources.instal21

                MsgBox("Usted deben de seleccionar el uso de su base de datos adecuado")
                mistep = 1
                ProgressBar2.Value = 4
            ElseIf ComboBox1.Text = "Uso en mi Red local" Then
                If (ComboBox2.Text = "Si, la base de datos se instala en esta Computadora") Then

                    ' SpecialFolder.ProgramFiles resolves to the x86 folder for a 32-bit process
                    ' on 64-bit Windows, so the presence check looks under whichever folder that
                    ' process sees.
                    dbsetup = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\MySQL\MySQL Server 5.6\bin\mysql.exe"

                    System.Diagnostics.Debug.Print(dbsetup)
                    If Not System.IO.File.Exists(dbsetup) Then
                        GetUpdateHistory.siinstalar = True
                        ' The runtime redistributable is handled before the database installer,
                        ' with the same choice between a local run with a wait and a download
                        ' request.
                        If Not GetUpdateHistory.checkfileexist("vcredist_x86.exe") Then
                            miproc = "vcredist_x86"
                            GetUpdateHistory.dlinstance = True
                            Label9.Text = "Processo: Instalacion del VC x86 C++ 2010"
                            ProgressBar1.Value = 50
                            ProgressBar2.Value = 4
                            GetUpdateHistory.dl("vcredist_x86.exe")
                            mainact1.Hide()
                        Else
                            miproc = "vcredist_x86"
                            proc2 = Process.Start(Application.StartupPath & "\vcredist_x86.exe")
                            p = System.Diagnostics.Process.GetProcessesByName(miproc)
                            Label9.Text = "Processo: Instalacion del VC x86 C++ 2010"
                            ProgressBar1.Value = 50
                            ProgressBar2.Value = 4
                            proc2.WaitForExit()
                        End If

                        ' siinstalar is cleared and inst.tipoinst set to 2 before the database
                        ' installer is handled.
                        GetUpdateHistory.siinstalar = False
                        inst.tipoinst = 2
                        If Not GetUpdateHistory.checkfileexist("mysql-installer-community-5.6.10.1.msi") Then
                            miproc = "MySQLInstaller"
                            GetUpdateHistory.dlinstance = True
                            Label9.Text = "Processo: Instalacion del MySQL Server"
                            ProgressBar1.Value = 100
                            ProgressBar2.Value = 4
                            GetUpdateHistory.dl("mysql-installer-community-5.6.10.1.msi")
                            mainact1.Hide()
                        Else
                            miproc = "MySQLInstaller"
                            ' Process.Start on an .msi path opens it through the shell's file
                            ' association, and WaitForExit waits on the process that was started.
                            proc1 = Process.Start(Application.StartupPath & "\mysql-installer-community-5.6.10.1.msi")
                            p = System.Diagnostics.Process.GetProcessesByName(miproc)
                            Label9.Text = "Processo: Instalacion del MySQL Server"
                            ProgressBar1.Value = 100
                            ProgressBar2.Value = 4
                            proc1.WaitForExit()
                        End If
                    End If
                    ' Reached whenever the this-computer option is selected, whether or not
                    ' anything was installed, so the wizard advances to step 3 and ProgressBar2 to
                    ' 5.
                    PictureBox3.Image = My.Resources.instal11
                    mistep = 3
                    ProgressBar2.Value = 5
                    ProgressBar1.Value = 0
                    Label9.Text = "Processo: Sus datos Personales"
                End If
            ElseIf ComboBox1.Text = "Uso en la Nube" Then
                ' The cloud choice needs nothing installed locally; it only marks the database
                ' step done and advances.
                PictureBox3.Image = My.Resources.instal11
                mistep = 3
                ProgressBar2.Value = 5
                ProgressBar1.Value = 0
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Checks after setup that mysql.exe exists for the this-computer option; if it is missing it
    ''' shows a message, moves the wizard to step 4 and re-runs Button1_Click with the caller's
    ''' sender and e.
    ''' </summary>
    Private Sub checkDB(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dbsetup As String

        Try
            If (ComboBox2.Text = "Si, la base de datos se instala en esta Computadora") Then

                dbsetup = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\MySQL\MySQL Server 5.6\bin\mysql.exe"
                System.Diagnostics.Debug.Print(dbsetup)
                ' This is the same path installMySQL checks, so a database installed to a
                ' different folder is treated as missing.
                If Not System.IO.File.Exists(dbsetup) Then
                    MsgBox("Usted no se instalaron en la manera correcta el MySQL Server. Instalan correctamente el MySQL Server o usan el MySQL Server en la Nube!")
                    PictureBox3.Image = My.Resources.instal21
                    mistep = 4
                    ProgressBar2.Value = 4
                    Button1_Click(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Branches compare against the exact item text, so renaming an item in the designer makes its
    ''' branch never run. The cloud choice takes the host from My.Settings.HostMivilio, fills fixed
    ''' credentials, disables editing them and sets tipomysqlinstal to 1. Next stays disabled; this
    ''' handler never enables it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If (ComboBox1.Text = "Uso en la Nube") Then
                ' Both database holders get instNube set before the controls change.
                dbmysql.instNube = True
                dbmysqllocal.instNube = True
                Label45.Visible = True
                Label14.Visible = False
                ComboBox2.Visible = False
                Label15.Visible = False
                Label16.Visible = False
                TextBox1.Visible = False
                Button3.Visible = False
                Label17.Visible = False
                Label18.Visible = False
                Label19.Visible = True
                Label39.Visible = True
                txtbdd.Visible = True
                txtcontra.Enabled = False
                txtusuario.Enabled = False
                TextBox1.Enabled = False
                TextBox1.Text = My.Settings.HostMivilio
                txtcontra.Text = "<password>"
                txtusuario.Text = "instaluser"

                ' The dbmysql connection fields are filled here directly, with the same values
                ' shown in the text boxes, so they are set even though the credential boxes are
                ' disabled and hidden.
                dbmysql.dbdb_mivilio = "mivilio"
                dbmysql.dbhost_mivilio = My.Settings.HostMivilio
                dbmysql.dbpwd_mivilio = "<password>"
                dbmysql.dbuser_mivilio = "instaluser"

                txtcontra.Visible = False
                txtusuario.Visible = False
                Button4.Visible = True
                Button1.Enabled = False

                mistep = 3
                tipomysqlinstal = 1
                inst.instMySQL = False
            ElseIf (ComboBox1.Text = "Uso en mi Red local") Then
                ' No branch of ComboBox2_SelectedIndexChanged matches this text, so if that
                ' handler runs for the reset it changes nothing.
                ComboBox2.Text = "seleccionar"
                Label45.Visible = False
                txtcontra.Text = ""
                txtusuario.Text = ""
                Label14.Visible = True
                ComboBox2.Visible = True

                Button1.Enabled = False
                mistep = 3
                inst.instMySQL = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        Try

            ' Setting up the database on this computer reveals the credential fields with default
            ' values and hides the remote host controls.
            If (ComboBox2.Text = "Si, la base de datos se instala en esta Computadora") Then
                ' The requirement is in KB: 100000 here for a local database server, 50000 for the
                ' remote case below.
                checkmemoria(100000)
                ' instNube is set True for both holders in this local branch as well, the same as
                ' for the cloud choice.
                dbmysql.instNube = True
                dbmysqllocal.instNube = True
                Label45.Visible = False
                Label15.Visible = False
                Label16.Visible = False
                TextBox1.Visible = False
                Button3.Visible = False
                Label17.Visible = True
                Label18.Visible = True
                Label19.Visible = True
                Label39.Visible = True
                txtbdd.Visible = True
                txtcontra.Visible = True
                txtusuario.Visible = True
                Button4.Visible = True
                Button1.Enabled = False
                txtusuario.Text = "instaluser"
                txtcontra.Text = "<password>"
                txtcontra.Enabled = True
                txtusuario.Enabled = True


                tipomysqlinstal = 2
                inst.instMySQL = True
                ' instSoloMySQL is called only after tipomysqlinstal and inst.instMySQL are set,
                ' so it runs with the this-computer mode already recorded.
                instSoloMySQL()
            ElseIf (ComboBox2.Text = "No, la base de datos se encuentra en otra Computadora en mi Red local.") Then
                ' Button4 is disabled first so the user cannot continue until Button3 has checked
                ' a host address.
                Button4.Enabled = False
                ' The memory requirement is lower when the server runs on another computer: 50000
                ' KB.
                checkmemoria(50000)
                dbmysql.instNube = False
                dbmysqllocal.instNube = False
                Label45.Visible = True
                Label16.Text = ""
                Label15.Visible = True
                Label16.Visible = True
                TextBox1.Text = ""
                TextBox1.Enabled = True
                TextBox1.Visible = True
                Button3.Visible = True
                Label17.Visible = True
                Label18.Visible = True
                Label19.Visible = True
                Label39.Visible = True
                txtbdd.Visible = True
                txtcontra.Visible = True
                txtusuario.Visible = True
                Button4.Visible = True
                Button1.Enabled = False
                txtusuario.Text = "instaluser"
                txtcontra.Text = "<password>"
                txtcontra.Enabled = True
                txtusuario.Enabled = True


                ' tipomysqlinstal values used in this file: 1 for cloud, 2 for this computer, 3
                ' for another computer on the local network.
                tipomysqlinstal = 3
                inst.instMySQL = False
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Gates Button4 for the remote-host option: with no address entered both navigation buttons
    ''' are disabled; otherwise the address is pinged through MiRed and Button4 is enabled.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim MiReds As instalador.MiRed
        Try
            If (TextBox1.Text = "") Then
                MsgBox("Promueven por favor la IP de la Computadora en cual nos encontraremos la base de datos!")
                Button4.Enabled = False
                Button1.Enabled = False
                Exit Sub
            Else
                MiReds = New instalador.MiRed
                ' Button4 is enabled as soon as Ping returns, whatever it reports. If Ping throws,
                ' the Catch skips the enable line and Button4 keeps its earlier state.
                MiReds.Ping(TextBox1.Text)
                Button4.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' checkcamposMisDatos reads this control's Text as the last required field; if no control is
    ''' assigned, reading Text throws and that function returns False through its Catch.
    ''' </summary>
    Private WithEvents cmbespecialidad As System.Windows.Forms.ComboBox
End Class
