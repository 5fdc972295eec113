' Advances an installation wizard one screen per click of Button1, keeping its state in the form
' field mistep. Each branch sets the label, progress bar and step pictures. Most branches call
' sh_pnl for one panel number and hd_pnl for the other nine, and store the step the next click
' will run. Steps 3, 5 and 20 jump to another step by setting mistep and calling the handler
' again. From steps 3 to 5 the flow splits into the ranges 5 to 12, 30 to 34, 50 to 55, 60 to 63
' and 70 to 73. Each range calls its own set of the form's helpers and ends the process in its
' last step.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports System.ServiceProcess
Imports System.Security.Principal
Imports System.Xml.XPath


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs one branch for the current mistep per click. Where a branch sets mistep and calls
    ''' itself, the nested call runs the target branch inside the same click, under its own Try. A
    ''' mistep with no branch, such as 10, 13 or 35, makes the click do nothing. Steps 12, 34, 55,
    ''' 63 and 73 stop the whole process with End, so no later click happens after them.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try

            ' Step 0 resets the four step pictures to one image, disables Button1 and shows panel
            ' 2. It is also the target of step 20, which enables Button1 only for this branch to
            ' disable it again.
            If mistep = 0 Then '------------- inicio primer pantalla
                Label9.Text = "Processo: Tipo de su instalacion"
                ' ProgressBar2.Value runs from 0 to 4 on the early screens and up to 8 in later
                ' branches. A value above the bar's Maximum throws ArgumentOutOfRangeException,
                ' which the catch reports.
                ProgressBar2.Value = 0
                Button1.Enabled = False
                mistep = 1
                ' The step pictures take one of three resource images, chosen per step.
                ' PictureBox6 to PictureBox8 are set only in some later steps.
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal21
                hd_pnl1()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl7()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl2()
            ElseIf mistep = 1 Then
                Label9.Text = "Processo: Uso de la Base de datos"
                ' Step 1 redraws the screen of step 0 and enables Button2. It stores step 2 before
                ' calling tipoInstalacion, so an exception there still lets the next click run
                ' step 2.
                ProgressBar2.Value = 1
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal21
                Button1.Enabled = False
                hd_pnl1()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl7()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl2()
                Button2.Enabled = True
                mistep = 2
                ' tinstal is passed in here, and step 3 later branches on its values 1 and 3.
                tipoInstalacion(tinstal)   '------  condicionales
                ' This text replaces the label set at the top of the branch, so step 1 ends
                ' showing the same text as step 0.
                Label9.Text = "Processo: Tipo de su instalacion"
            ElseIf mistep = 2 Then  '--2 pantallita           
                ' Step 2 shows panel 3 with the server, user, password and database fields and
                ' Button4 hidden, and disables Button1. No branch stores step 3, so mistep stays 2
                ' and another click repeats this screen until mistep is set to 3 outside this
                ' handler.
                Label9.Text = "Processo: Uso de su base de datos"
                ' The combo box gets the prompt text each time this step runs, so any earlier
                ' choice must be made again.
                ComboBox1.Text = "Seleccionan por favor"
                Label45.Visible = False
                ProgressBar2.Value = 2
                Button2.Enabled = True
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal3
                Label14.Visible = False
                ComboBox2.Visible = False
                Label15.Visible = False
                Label16.Visible = False
                TextBox1.Visible = False
                Button3.Visible = False
                Label17.Visible = False
                Label18.Visible = False
                Label19.Visible = False
                Label39.Visible = False
                txtbdd.Visible = False
                txtcontra.Visible = False
                txtusuario.Visible = False
                Button4.Visible = False
                Button1.Enabled = False
                hd_pnl1()
                hd_pnl2()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl7()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl3()
            ElseIf mistep = 3 Then  '--  3 PANTALLA
                Label9.Text = "Processo: Sus datos personales"
                ProgressBar2.Value = 3
                ' instSoloMySQL runs before the tinstal check. It therefore runs even when tinstal
                ' is neither 1 nor 3, and again on each click that repeats step 3.
                If tipomysqlinstal = 2 Then
                    instSoloMySQL()
                End If
                ' With tinstal 1 the branch shows panel 4. With tinstal 3 it jumps to step 30. Any
                ' other tinstal only updates the label and progress bar and keeps mistep at 3.
                If tinstal = 1 Then
                    PictureBox2.Image = My.Resources.instal3
                    PictureBox3.Image = My.Resources.instal11
                    PictureBox4.Image = My.Resources.instal3
                    PictureBox5.Image = My.Resources.instal21
                    hd_pnl1()
                    hd_pnl2()
                    hd_pnl3()
                    hd_pnl5()
                    hd_pnl6()
                    hd_pnl7()
                    hd_pnl8()
                    hd_pnl9()
                    hd_pnl10()
                    sh_pnl4()
                    ' The database name is copied into the locked txtRFC field. The practice and
                    ' specialty inserts later pass txtRFC, so they receive the same text as the
                    ' database name.
                    txtRFC.Text = txtbdd.Text
                    txtRFC.Enabled = False
                    ' Panel 4 is already shown when checkcamposDB runs. A failed check leaves it
                    ' on screen with mistep at 3, and the next click copies txtbdd again and
                    ' rechecks before moving on.
                    If checkcamposDB() Then
                        mistep = 4
                    Else
                        mistep = 3
                    End If
                ElseIf tinstal = 3 Then
                    ' mistep is set to 30 before the nested call so that call runs the step 30
                    ' branch. The outer branch has no code after the call.
                    mistep = 30
                    Button1_Click(sender, e)
                End If
            ElseIf mistep = 4 Then
                ' Step 4 does nothing when checkcamposMisDatos fails, leaving mistep at 4. On
                ' success it shows panel 6 and picks the next path from inst.instMySQL and
                ' tipomysqlinstal.
                If checkcamposMisDatos() Then
                    MsgBox("Con el click en el Boton se instala su base de datos")
                    Label9.Text = "Processo: Preparacion de su base de datos"
                    ProgressBar2.Value = 4
                    PictureBox2.Image = My.Resources.instal3
                    PictureBox3.Image = My.Resources.instal11
                    PictureBox4.Image = My.Resources.instal11
                    PictureBox5.Image = My.Resources.instal3
                    hd_pnl1()
                    hd_pnl2()
                    hd_pnl3()
                    hd_pnl4()
                    hd_pnl5()
                    hd_pnl7()
                    hd_pnl8()
                    hd_pnl9()
                    hd_pnl10()
                    sh_pnl6()
                    'ver si se instalo el MySQL 
                    If inst.instMySQL = False Then
                        If tipomysqlinstal = 1 Then
                            mistep = 50
                        ElseIf tipomysqlinstal = 3 Then
                            mistep = 70
                        End If
                    ElseIf inst.instMySQL = True Then
                        If tipomysqlinstal = 2 Then
                            mistep = 5
                        End If
                    End If
                Else
                    mistep = 4
                End If
            ElseIf mistep = 5 Then
                ' Step 5 stores 6 and shows panel 8 before reading the radio buttons. When none is
                ' checked, that 6 stands and the next click runs step 6 as usual.
                PictureBox2.Image = My.Resources.instal11
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal3
                Button2.Enabled = True
                mistep = 6
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl7()
                hd_pnl6()
                hd_pnl9()
                hd_pnl10()
                sh_pnl8()

                ' Each of the three options runs its target step at once by calling this handler
                ' again; RadioButton3, the software-only install, starts at step 30.
                If RadioButton1.Checked = True Then
                    mistep = 6
                    Button1_Click(sender, e)
                ElseIf RadioButton2.Checked = True Then
                    mistep = 60
                    Button1_Click(sender, e)
                ElseIf RadioButton3.Checked = True Then
                    mistep = 30
                    Button1_Click(sender, e)
                End If

            ElseIf mistep = 6 Then
                ' Step 6 only redraws the step 5 screen and stores 7, so the database work of step
                ' 7 waits for one more click.
                PictureBox2.Image = My.Resources.instal11
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal3
                Button2.Enabled = True
                mistep = 7
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl7()
                hd_pnl6()
                hd_pnl9()
                hd_pnl10()
                sh_pnl8()
            ElseIf mistep = 7 Then
                PictureBox2.Image = My.Resources.instal11
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal3
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl9()
                hd_pnl7()
                hd_pnl10()
                sh_pnl8()
                ' mistep is advanced only after the database work below. If createdb or
                ' createtables throws, the next click repeats this step instead of going on to step 8.
                Dim Host As String = System.Net.Dns.GetHostName()
                ' The host is the first IPv4 address DNS returns for this machine, not localhost.
                ' The server must accept connections on that address for the typed user.
                Dim IP As String = System.Net.Dns.GetHostEntry(Host).AddressList.First(Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork).ToString()
                ' Connecting to the server's built-in mysql database lets createdb run before the
                ' database named in txtbdd exists.
                dbmysqllocal.dbdb_mivilio = "mysql"
                dbmysqllocal.dbhost_mivilio = IP
                dbmysqllocal.dbpwd_mivilio = txtcontra.Text
                dbmysqllocal.dbuser_mivilio = txtusuario.Text
                ' createtables works on the database createdb has just made under the name in
                ' txtbdd. The two calls must stay in this order, and both must come before the
                ' inserts below.
                dbmysqllocal.createdb(txtbdd.Text)
                dbmysqllocal.createtables(txtbdd.Text, txtMP_Usuario.Text, txtMP_Contra.Text)
                ' Here dbdb_mivilio still holds mysql when insertsDB is created, whereas step 70
                ' sets it to the txtbdd name first.
                Dim insertsbd As New insertsDB
                insertsbd.regconsultorio(txtnombre.Text, txtCalle.Text, txtext.Text, txtint.Text, txtcp.Text, txtColonia.Text, txtCiudad.Text, txtestd.Text, txtPais.Text, txtTelefono.Text, txtemail.Text, txtweb.Text, "", txtcedula.Text, txtRFC.Text)
                insertsbd.regespecialidad(cmbespecialidad.Text, txtRFC.Text)
                mistep = 8
            ElseIf mistep = 8 Then
                ' Step 8 shows panel 7 and stores 9 before calling the helper below. If that call
                ' throws, the next click moves on to step 9 rather than repeating it.
                PictureBox2.Image = My.Resources.instal11
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal3
                PictureBox7.Image = My.Resources.instal3
                Button2.Enabled = True
                mistep = 9
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl7()
                instMediPaq()
            ElseIf mistep = 9 Then
                ' Step 9 shows panel 10 and goes straight to 11. No branch handles 10, and no
                ' assignment here stores it.
                PictureBox2.Image = My.Resources.instal11    '--------------1 cuadro
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal3
                PictureBox7.Image = My.Resources.instal3
                Button2.Enabled = True
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl10()
                mistep = 11
            ElseIf mistep = 11 Then
                PictureBox2.Image = My.Resources.instal11    '---------------inst2 cuadro Checking
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 12
                hd_pnl10()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl1()
                prepararLic()
            ElseIf mistep = 12 Then
                ' Step 12 keeps mistep at 12. If starting the program or sending the mail throws,
                ' the catch reports it and the next click runs this whole step again, starting the
                ' program a second time when only the mail failed.
                PictureBox2.Image = My.Resources.instal11    '---------------inst2 cuadro Checking 2
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                PictureBox8.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 12
                hd_pnl10()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl1()
                ' The path is built under the Program Files folder that Environment reports for
                ' this process; for a 32-bit process on 64-bit Windows that is the x86 folder.
                ' Process.Start throws when the file is missing.
                Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Bririno Software\MediPaq 2014\medipaq.exe")
                ' The mail helper runs last, after the program has started. End then stops the
                ' installer process itself.
                mandarmailregistro()
                End
            ElseIf mistep = 20 Then      '----- empecemos con MediPaq
                ' Step 20 shows panel 1, resets mistep to 0 and runs step 0 inside the same click.
                ' The user therefore ends on the panel 2 screen of step 0 with Button1 disabled
                ' again, even though this branch enables it first.
                Button1.Enabled = True
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl7()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl1()
                Button2.Enabled = False
                Label9.Text = "Processo: "
                mistep = 0
                Button1_Click(sender, e)
            ElseIf mistep = 30 Then
                ' Step 30 enables Button1, disables Button2, shows panel 7 and stores 31. It is
                ' entered through a nested call from step 3 when tinstal is 3.
                ProgressBar2.Value = 4
                Button1.Enabled = True
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl1()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl7()
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal21
                PictureBox6.Image = My.Resources.instal21
                PictureBox7.Image = My.Resources.instal3
                Button2.Enabled = False
                Label9.Text = "Processo: Instalacion de MediPaq"
                mistep = 31
            ElseIf mistep = 31 Then
                ' Step 31 changes only the pictures and progress bar, then stores 32 before
                ' instSoft, so a failing instSoft is not retried by the next click.
                ProgressBar2.Value = 5
                mistep = 32
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal3
                PictureBox4.Image = My.Resources.instal3
                PictureBox5.Image = My.Resources.instal3
                PictureBox6.Image = My.Resources.instal3
                PictureBox7.Image = My.Resources.instal3
                instSoft()
            ElseIf mistep = 32 Then
                ' Step 32 shows panel 9 and stores 33. It does no other work.
                ProgressBar2.Value = 6
                Button1.Enabled = True
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl1()
                hd_pnl8()
                hd_pnl7()
                hd_pnl10()
                sh_pnl9()
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal3
                PictureBox4.Image = My.Resources.instal3
                PictureBox5.Image = My.Resources.instal3
                PictureBox6.Image = My.Resources.instal3
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = False
                Label9.Text = "Processo: Instalacion de MediPaq"
                mistep = 33
            ElseIf mistep = 33 Then
                ' Step 33 shows panel 7 again and stores 34 before bajarLicencia, so a failed
                ' licence call is reported but the next click still reaches step 34. The value
                ' passed comes from txtMIRFC, not from the txtRFC field the database paths use.
                ProgressBar2.Value = 7
                Button1.Enabled = True
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl1()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl7()
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal3
                PictureBox4.Image = My.Resources.instal3
                PictureBox5.Image = My.Resources.instal3
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                PictureBox8.Image = My.Resources.instal11
                Button2.Enabled = False
                Label9.Text = "Processo: Terminado su instalacion"
                mistep = 34
                bajarLicencia(txtMIRFC.Text)
            ElseIf mistep = 34 Then
                Label9.Text = "Processo: Terminado su instalacion"

                ' Step 34 needs ProgressBar2 to allow 8. Otherwise the assignment throws before
                ' End, and mistep stays 34.
                ProgressBar2.Value = 8
                End
            ElseIf mistep = 40 Then
                ' Step 40 calls instSoft without changing mistep or the screen, so every click at
                ' this step calls it again.
                instSoft()
            ElseIf mistep = 50 Then
                ' Step 50 only shows panel 8 and stores 51, so the database is created on the
                ' click after.
                Label9.Text = "Processo: Preparacion de su base de datos"
                ProgressBar2.Value = 5
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal3
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl9()
                hd_pnl7()
                hd_pnl10()
                sh_pnl8()
                mistep = 51
            ElseIf mistep = 51 Then   '--------- creamos las bases de datos
                ' Step 51 repeats the step 50 screen and then does the same creation and inserts
                ' as step 7. Here it targets the server named in TextBox1 rather than an address
                ' found through DNS.
                Label9.Text = "Processo: Preparacion de su base de datos"
                ProgressBar2.Value = 5
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal3
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl7()
                hd_pnl9()
                hd_pnl10()
                sh_pnl8()
                dbmysqllocal.dbdb_mivilio = "mysql"
                ' The server, user and password are those of the database screen, which Button4
                ' tested and createNode writes into the licence file.
                dbmysqllocal.dbhost_mivilio = TextBox1.Text
                dbmysqllocal.dbpwd_mivilio = txtcontra.Text
                dbmysqllocal.dbuser_mivilio = txtusuario.Text
                dbmysqllocal.createdb(txtbdd.Text)
                dbmysqllocal.createtables(txtbdd.Text, txtMP_Usuario.Text, txtMP_Contra.Text)
                Dim insertsbd As New insertsDB
                insertsbd.regconsultorio(txtnombre.Text, txtCalle.Text, txtext.Text, txtint.Text, txtcp.Text, txtColonia.Text, txtCiudad.Text, txtestd.Text, txtPais.Text, txtTelefono.Text, txtemail.Text, txtweb.Text, "", txtcedula.Text, txtRFC.Text)
                insertsbd.regespecialidad(cmbespecialidad.Text, txtRFC.Text)
                mistep = 52
            ElseIf mistep = 52 Then
                ' Step 52 shows panel 7 and stores 53 before calling the helper below, matching
                ' step 8 of the other path.
                PictureBox2.Image = My.Resources.instal11
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 53
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl7()
                instMediPaq()
            ElseIf mistep = 53 Then
                ' Step 53 shows panel 10 and stores 54, like step 9.
                PictureBox2.Image = My.Resources.instal11    '--------------1 cuadro
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 54
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl10()
            ElseIf mistep = 54 Then
                ' Step 54 mirrors step 11: it shows panel 1 and stores 55 before prepararLic runs.
                PictureBox2.Image = My.Resources.instal11    '---------------inst2 cuadro
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 55
                hd_pnl10()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl1()
                prepararLic()
            ElseIf mistep = 55 Then
                ' Step 55 ends this path as step 12 does. mistep stays 55, so a failure in
                ' starting the program or sending the mail makes the next click repeat both.
                PictureBox2.Image = My.Resources.instal11    '---------------inst2 cuadro
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                PictureBox8.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 55
                hd_pnl10()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl1()
                Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Bririno Software\MediPaq 2014\medipaq.exe")
                mandarmailregistro()
                End
            ElseIf mistep = 60 Then   '-----------SoloMySQL
                ' Step 60 shows panel 6, disables Button1 and stores 61 before soloMySQL. An
                ' exception from soloMySQL therefore does not stop a later click from reaching
                ' step 61.
                Label9.Text = "Processo: Instalacion del MySQL Server"
                ProgressBar2.Value = 5
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal3
                Button2.Enabled = True
                mistep = 61
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl7()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl6()
                Button1.Enabled = False
                soloMySQL()
            ElseIf mistep = 61 Then  ' inst soft base de datos 
                ' Step 61 only shows panel 8 and stores 62.
                Label9.Text = "Processo: Instalacion de su base de datos"
                ProgressBar2.Value = 5
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal3
                Button2.Enabled = True
                mistep = 62
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl7()
                hd_pnl6()
                hd_pnl9()
                hd_pnl10()
                sh_pnl8()
            ElseIf mistep = 62 Then
                ' Step 62 creates the database and tables as the typed user on localhost. Unlike
                ' steps 7 and 51, it writes no rows through insertsDB.
                Label9.Text = "Processo: Instalacion de su base de datos"
                ProgressBar2.Value = 5
                PictureBox2.Image = My.Resources.instal21
                PictureBox3.Image = My.Resources.instal21
                PictureBox4.Image = My.Resources.instal21
                PictureBox5.Image = My.Resources.instal3
                Button2.Enabled = True
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl7()
                hd_pnl8()
                hd_pnl9()
                hd_pnl10()
                sh_pnl6()

                '---- intalacion de la nueva base de datos con el password y usuario local
                dbmysqllocal.dbdb_mivilio = "mysql"
                dbmysqllocal.dbhost_mivilio = "localhost"
                dbmysqllocal.dbpwd_mivilio = txtcontra.Text
                dbmysqllocal.dbuser_mivilio = txtusuario.Text
                dbmysqllocal.createdb(txtbdd.Text)
                dbmysqllocal.createtables(txtbdd.Text, txtMP_Usuario.Text, txtMP_Contra.Text)
                mistep = 63
            ElseIf mistep = 63 Then
                ' Step 63 shows its message and ends the process. This path never calls
                ' instMediPaq, prepararLic or mandarmailregistro.
                MsgBox("Su instalacion del MySQL Server se termino! Instalan ahorita el Software en sus otras Computadoras")
                End
            ElseIf mistep = 70 Then
                ' Step 70 creates no database or tables. It sets dbdb_mivilio to the database name
                ' in txtbdd instead of mysql, takes the server from TextBox1 as step 51 does, and
                ' then writes the practice and specialty rows.
                Label9.Text = "Processo: Preparacion de su base de datos"
                ProgressBar2.Value = 5
                PictureBox2.Image = My.Resources.instal3
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal3
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl7()
                hd_pnl9()
                hd_pnl10()
                sh_pnl8()
                dbmysqllocal.dbdb_mivilio = txtbdd.Text
                dbmysqllocal.dbhost_mivilio = TextBox1.Text
                dbmysqllocal.dbpwd_mivilio = txtcontra.Text
                dbmysqllocal.dbuser_mivilio = txtusuario.Text
                Dim insertsbd As New insertsDB
                insertsbd.regconsultorio(txtnombre.Text, txtCalle.Text, txtext.Text, txtint.Text, txtcp.Text, txtColonia.Text, txtCiudad.Text, txtestd.Text, txtPais.Text, txtTelefono.Text, txtemail.Text, txtweb.Text, "", txtcedula.Text, txtRFC.Text)
                insertsbd.regespecialidad(cmbespecialidad.Text, txtRFC.Text)

                mistep = 71
            ElseIf mistep = 71 Then
                ' Step 71 stores 72 and shows panel 10 before calling the helper below, while
                ' steps 8 and 52 show panel 7 for the same call.
                PictureBox2.Image = My.Resources.instal11
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 72
                hd_pnl1()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl10()
                instMediPaq()
            ElseIf mistep = 72 Then
                ' Step 72 shows panel 1 and stores 73 before prepararLic, as steps 11 and 54 do.
                PictureBox2.Image = My.Resources.instal11    '--------------1 cuadro
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 73
                hd_pnl10()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl1()
                prepararLic()
            ElseIf mistep = 73 Then
                ' Step 73 ends this path like steps 12 and 55. It keeps mistep at 73, so a failure
                ' repeats both the program start and the mail on the next click.
                PictureBox2.Image = My.Resources.instal11    '---------------inst2 cuadro
                PictureBox3.Image = My.Resources.instal11
                PictureBox4.Image = My.Resources.instal11
                PictureBox5.Image = My.Resources.instal11
                PictureBox6.Image = My.Resources.instal11
                PictureBox7.Image = My.Resources.instal11
                PictureBox8.Image = My.Resources.instal11
                Button2.Enabled = True
                mistep = 73
                hd_pnl10()
                hd_pnl2()
                hd_pnl3()
                hd_pnl4()
                hd_pnl5()
                hd_pnl6()
                hd_pnl8()
                hd_pnl9()
                hd_pnl7()
                sh_pnl1()
                Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Bririno Software\MediPaq 2014\medipaq.exe")
                mandarmailregistro()
                End
            End If
        Catch ep As Exception
            ' Any exception is shown with its stack trace and ends the click, while mistep keeps
            ' whatever the branch stored before the failure. Step 11 stores the next step before
            ' its licence call, so a failed call is skipped on the next click. Steps 7, 51, 62
            ' and 70 store it last, so those steps are retried.
            MsgBox(ep.Message & "  " & ep.StackTrace)
        End Try

    End Sub

End Class
