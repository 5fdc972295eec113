''' <summary>
''' Drives the wizard as the program runs it: the default Form1 instance, shown, on one UI thread
''' with its own message loop (the default instance belongs to the thread that made it). A timer
''' on that thread answers the modal dialogs that the code opens and keeps what they said.
''' </summary>
Module Ui
    Public ReadOnly Estado As String = If(Environment.GetEnvironmentVariable("STUBS_STATE"), "/var/tmp/instalador-stubs")
    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>What an InputBox is answered with.</summary>
    Public Respuesta As String = ""
    Private ancla As Control
    Private vistos As New List(Of Form)

    Public ReadOnly Property W As instalador.Form1
        Get
            Return instalador.My.MyProject.Forms.Form1
        End Get
    End Property

    Public Sub Run(ByVal accion As Action)
        If ancla Is Nothing Then Arrancar()
        Dim fallo As Exception = Nothing
        ancla.Invoke(New MethodInvoker(Sub()
                                           Try
                                               accion()
                                           Catch ex As Exception
                                               fallo = ex
                                           End Try
                                       End Sub))
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    Private Sub Arrancar()
        Dim listo As New Threading.ManualResetEvent(False)
        Dim hilo As New Threading.Thread(Sub()
                                             Environment.CurrentDirectory = Application.StartupPath
                                             ancla = New Control()
                                             ancla.CreateControl()
                                             Dim respuestas As New Timer With {.Interval = 100}
                                             AddHandler respuestas.Tick, AddressOf Contestar
                                             respuestas.Start()
                                             listo.Set()
                                             Application.Run()
                                         End Sub)
        hilo.IsBackground = True
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.Start()
        listo.WaitOne()
    End Sub

    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf f Is instalador.Form1 OrElse TypeOf f Is instalador.mainact1 OrElse vistos.Contains(f) Then Continue For
            vistos.Add(f)
            Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then
                Mensajes.Add(CStr(texto.GetValue(f)))
                f.Close()
            Else
                Mensajes.Add(f.Text)
                f.Controls.OfType(Of TextBox).First().Text = Respuesta
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>A fresh wizard, shown as the program starts it, on a machine where nothing is installed yet.</summary>
    Public Sub Nuevo(Optional ByVal limpiar As Boolean = True)
        instalador.My.MyProject.Forms.Form1 = Nothing
        If limpiar Then
            For Each carpeta In {Programa("\MySQL"), Programa("\Bririno Software"), Path.Combine(Estado, "ftp"), Path.Combine(Estado, "mail")}
                If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
            Next
            Directory.CreateDirectory(Path.Combine(Estado, "ftp", "Mivilio SA DE CV"))
            Directory.CreateDirectory(Path.Combine(Estado, "mail"))
            For Each f In Directory.GetFiles(Application.StartupPath).Where(Function(n) n.EndsWith(".msi") OrElse Path.GetFileName(n).StartsWith("dotNetFx") OrElse n.EndsWith("_x86.exe") OrElse n.EndsWith("_es.exe") OrElse n.EndsWith("config.xml"))
                File.Delete(f)
            Next
        End If
        instalador.GetUpdateHistory.siinstalar = True
        instalador.inst.tipoinst = 0
        instalador.inst.instMySQL = False
        Mensajes.Clear()
        W.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>A fresh wizard on the database screen of a first install, with the database's use chosen.</summary>
    Public Sub PantallaBaseDeDatos(ByVal uso As String)
        Nuevo()
        Siguiente()
        W.RadioButton1.PerformClick()
        Siguiente()
        W.ComboBox1.SelectedItem = uso
    End Sub

    ''' <summary>A path under Program Files, as the code writes it.</summary>
    Public Function Programa(ByVal ruta As String) As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & ruta
    End Function

    Public Function Inicio(ByVal archivo As String) As String
        Return Path.Combine(Application.StartupPath, archivo)
    End Function

    Public Sub Siguiente()
        W.Button1.PerformClick()
    End Sub

    ''' <summary>The names of the step panels that are visible.</summary>
    Public Function Visibles() As String
        Dim pasos = {W.pnl1, W.pnltipoinst, W.pnlDB, W.pnlDP, W.pnlTV, W.pnlInstDB, W.pnlECE, W.pnlUserMediPaq, W.pnlMiRFC, W.pnlLicencia}
        Return String.Join(",", pasos.Where(Function(p) p.Visible).Select(Function(p) p.Name))
    End Function

    Public Sub DatosPersonales()
        W.txtnombre.Text = "Consultorio O'Brien \ Centro"
        W.txtCalle.Text = "Av. Juarez"
        W.txtTelefono.Text = "3355500100"
        W.txtemail.Text = "doctor@example.com"
        CType(W.pnlDP.Controls("cmbespecialidad"), ComboBox).SelectedIndex = 0
    End Sub

    ''' <summary>Fills the personal data, then the program's user on its own screen, and goes on.</summary>
    Public Sub DatosYUsuario()
        DatosPersonales()
        Siguiente()
        Siguiente()
        Assert.Equal("pnlUserMediPaq", Visibles())
        W.txtMP_Usuario.Text = "admin"
        W.txtMP_Contra.Text = "secreto"
        Siguiente()
    End Sub

    ''' <summary>The first value that a query gives, read from MariaDB on this machine.</summary>
    Public Function Consulta(ByVal sql As String) As String
        Using cn As New MySqlConnection("server=127.0.0.1;user id=instaluser;password=<password>;database=mysql")
            cn.Open()
            Return Convert.ToString(New MySqlCommand(sql, cn).ExecuteScalar())
        End Using
    End Function

    Public Sub Borrar(ByVal rfc As String)
        Consulta("DROP DATABASE IF EXISTS `" & rfc & "`")
    End Sub

    ''' <summary>A practice database made by the program's own createdb and createtables, on this machine.</summary>
    Public Sub BaseExistente(ByVal rfc As String)
        Borrar(rfc)
        instalador.dbmysqllocal.dbhost_mivilio = "127.0.0.1"
        instalador.dbmysqllocal.dbdb_mivilio = "mysql"
        instalador.dbmysqllocal.dbuser_mivilio = "instaluser"
        instalador.dbmysqllocal.dbpwd_mivilio = "<password>"
        instalador.dbmysqllocal.createdb(rfc)
        instalador.dbmysqllocal.createtables(rfc, "admin", "secreto")
    End Sub

    Public Function Privado(ByVal nombre As String) As Object
        Return GetType(instalador.Form1).GetMethod(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(W, Nothing)
    End Function
End Module
