Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ProgressBar3 = New System.Windows.Forms.ProgressBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.pnlDB = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtcontra = New System.Windows.Forms.TextBox()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.txtbdd = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.pnl1 = New System.Windows.Forms.Panel()
        Me.pnltipoinst = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlTV = New System.Windows.Forms.Panel()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.pnlDP = New System.Windows.Forms.Panel()
        Me.txtestd = New System.Windows.Forms.TextBox()
        Me.cmbespecialidad = New System.Windows.Forms.ComboBox()
        Me.lblesp = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.txtcedula = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtweb = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtCiudad = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtcp = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtint = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtext = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtRFC = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlInstDB = New System.Windows.Forms.Panel()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.pnlECE = New System.Windows.Forms.Panel()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.pnlUserMediPaq = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtMP_Contra = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtMP_Usuario = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.pnlMiRFC = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtMIRFC = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.pnlLicencia = New System.Windows.Forms.Panel()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblsoft = New System.Windows.Forms.Label()
        Me.lblrfc = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtlic = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlDB.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl1.SuspendLayout()
        Me.pnltipoinst.SuspendLayout()
        Me.pnlTV.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDP.SuspendLayout()
        Me.pnlInstDB.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlECE.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUserMediPaq.SuspendLayout()
        Me.pnlMiRFC.SuspendLayout()
        Me.pnlLicencia.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.ProgressBar2)
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(219, 471)
        Me.Panel1.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Silver
        Me.Label48.Location = New System.Drawing.Point(6, 399)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(170, 13)
        Me.Label48.TabIndex = 21
        Me.Label48.Text = "Internacional: +52 1 55 5000 1234"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(6, 384)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(176, 13)
        Me.Label47.TabIndex = 20
        Me.Label47.Text = "dentro de Mexico: 01 55 5000 1234"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(6, 367)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(146, 13)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "Soporte en linea al Telefono::"
        '
        'Button5
        '
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = My.Resources.Resources.ayuda_en_linea
        Me.Button5.Location = New System.Drawing.Point(4, 335)
        Me.Button5.Margin = New System.Windows.Forms.Padding(0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 30)
        Me.Button5.TabIndex = 18
        Me.Button5.TabStop = False
        Me.Button5.Tag = "XC"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 426)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Estado de la instalacion"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.ForeColor = System.Drawing.Color.White
        Me.ProgressBar2.Location = New System.Drawing.Point(3, 442)
        Me.ProgressBar2.Maximum = 8
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(212, 16)
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar2.TabIndex = 16
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.instal21
        Me.PictureBox8.InitialImage = CType(resources.GetObject("PictureBox8.InitialImage"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(4, 298)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox8.TabIndex = 15
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Tag = "XC"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.instal21
        Me.PictureBox7.InitialImage = CType(resources.GetObject("PictureBox7.InitialImage"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(4, 252)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox7.TabIndex = 14
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Tag = "XC"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.instal21
        Me.PictureBox6.InitialImage = CType(resources.GetObject("PictureBox6.InitialImage"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(4, 208)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox6.TabIndex = 13
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Tag = "XC"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.instal21
        Me.PictureBox5.InitialImage = CType(resources.GetObject("PictureBox5.InitialImage"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(4, 165)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox5.TabIndex = 12
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Tag = "XC"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.instal21
        Me.PictureBox4.InitialImage = CType(resources.GetObject("PictureBox4.InitialImage"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(4, 123)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox4.TabIndex = 11
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Tag = "XC"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.instal21
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(4, 81)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox3.TabIndex = 10
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "XC"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.instal21
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 41)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Tag = "XC"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.instal11
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(21, 19)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "XC"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(34, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Sus datos personales"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(34, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Preparacion de su Licencia"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(33, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Preparacion de su Base de datos"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(35, 301)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Terminado"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(34, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Requisitos Previos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(34, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Instalacion de MediPaq"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(34, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Uso de su base de datos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(34, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bienvenido a MediPaq"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.ProgressBar3)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.ForeColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(222, 384)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(631, 86)
        Me.Panel2.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(43, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Descarga"
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Location = New System.Drawing.Point(46, 58)
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.Size = New System.Drawing.Size(538, 17)
        Me.ProgressBar3.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Label9"
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(11, 49)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 29)
        Me.Button2.TabIndex = 2
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(590, 49)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.White
        Me.ProgressBar1.Location = New System.Drawing.Point(11, 23)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(612, 16)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 0
        '
        'pnlDB
        '
        Me.pnlDB.Controls.Add(Me.Label45)
        Me.pnlDB.Controls.Add(Me.Label39)
        Me.pnlDB.Controls.Add(Me.Button4)
        Me.pnlDB.Controls.Add(Me.txtcontra)
        Me.pnlDB.Controls.Add(Me.txtusuario)
        Me.pnlDB.Controls.Add(Me.txtbdd)
        Me.pnlDB.Controls.Add(Me.Label17)
        Me.pnlDB.Controls.Add(Me.Label18)
        Me.pnlDB.Controls.Add(Me.Label19)
        Me.pnlDB.Controls.Add(Me.Label16)
        Me.pnlDB.Controls.Add(Me.Button3)
        Me.pnlDB.Controls.Add(Me.TextBox1)
        Me.pnlDB.Controls.Add(Me.Label15)
        Me.pnlDB.Controls.Add(Me.ComboBox2)
        Me.pnlDB.Controls.Add(Me.Label14)
        Me.pnlDB.Controls.Add(Me.ComboBox1)
        Me.pnlDB.Controls.Add(Me.Label13)
        Me.pnlDB.Controls.Add(Me.Label12)
        Me.pnlDB.Location = New System.Drawing.Point(855, 12)
        Me.pnlDB.Name = "pnlDB"
        Me.pnlDB.Size = New System.Drawing.Size(50, 13)
        Me.pnlDB.TabIndex = 14
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(456, 263)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(138, 13)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "Prueba de su Configuracion"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(414, 196)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(202, 13)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "Seria el RFC del Medico o del Consultorio"
        '
        'Button4
        '
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = My.Resources.Resources.red
        Me.Button4.Location = New System.Drawing.Point(419, 253)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(31, 31)
        Me.Button4.TabIndex = 15
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtcontra
        '
        Me.txtcontra.Location = New System.Drawing.Point(189, 253)
        Me.txtcontra.Name = "txtcontra"
        Me.txtcontra.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtcontra.Size = New System.Drawing.Size(224, 20)
        Me.txtcontra.TabIndex = 14
        '
        'txtusuario
        '
        Me.txtusuario.Location = New System.Drawing.Point(189, 222)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtusuario.Size = New System.Drawing.Size(224, 20)
        Me.txtusuario.TabIndex = 13
        '
        'txtbdd
        '
        Me.txtbdd.Location = New System.Drawing.Point(189, 193)
        Me.txtbdd.Name = "txtbdd"
        Me.txtbdd.Size = New System.Drawing.Size(224, 20)
        Me.txtbdd.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 256)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Contraseña del Usuario"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 225)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(142, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Usuario de la Base de Datos"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 196)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "Su RFC"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 169)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Label16"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.Image = My.Resources.Resources.db1
        Me.Button3.Location = New System.Drawing.Point(154, 143)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(33, 35)
        Me.Button3.TabIndex = 7
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(11, 143)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(137, 20)
        Me.TextBox1.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(403, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Prueban la IP de la Computadora en cual se encuentran el MySQL Server instalado!"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"Si, la base de datos se instala en esta Computadora", "No, la base de datos se encuentra en otra Computadora en mi Red local."})
        Me.ComboBox2.Location = New System.Drawing.Point(11, 101)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(402, 21)
        Me.ComboBox2.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(423, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "La Base de datos se instala en esta Computadora o se encuentra en otra Computador" & _
            "a?"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Seleccionan por favor", "Uso en la Nube", "Uso en mi Red local"})
        Me.ComboBox1.Location = New System.Drawing.Point(11, 58)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(401, 21)
        Me.ComboBox1.TabIndex = 2
        Me.ComboBox1.Text = "Seleccionan por favor"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(405, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "El MediPaq se pueden usar por la Nube, o se usan MediPaq dentro de su Red local."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(8, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(259, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Como quieren usar su base de datos por el MediPaq?"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.mp1
        Me.PictureBox9.Location = New System.Drawing.Point(4, 0)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(620, 378)
        Me.PictureBox9.TabIndex = 15
        Me.PictureBox9.TabStop = False
        '
        'pnl1
        '
        Me.pnl1.Controls.Add(Me.PictureBox9)
        Me.pnl1.Location = New System.Drawing.Point(222, 6)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(630, 378)
        Me.pnl1.TabIndex = 15
        '
        'pnltipoinst
        '
        Me.pnltipoinst.Controls.Add(Me.RadioButton4)
        Me.pnltipoinst.Controls.Add(Me.Label24)
        Me.pnltipoinst.Controls.Add(Me.Label23)
        Me.pnltipoinst.Controls.Add(Me.Label22)
        Me.pnltipoinst.Controls.Add(Me.Label21)
        Me.pnltipoinst.Controls.Add(Me.RadioButton3)
        Me.pnltipoinst.Controls.Add(Me.RadioButton2)
        Me.pnltipoinst.Controls.Add(Me.RadioButton1)
        Me.pnltipoinst.Controls.Add(Me.Label20)
        Me.pnltipoinst.Location = New System.Drawing.Point(855, 114)
        Me.pnltipoinst.Name = "pnltipoinst"
        Me.pnltipoinst.Size = New System.Drawing.Size(74, 35)
        Me.pnltipoinst.TabIndex = 16
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Red
        Me.RadioButton4.Location = New System.Drawing.Point(4, 309)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(233, 17)
        Me.RadioButton4.TabIndex = 28
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Nececitan ayuda por la instalacion ?"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(1, 329)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(451, 52)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Activan la casilla y marcan por favor a nosotros. Los telefonos son de Mexico:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tel: 01 55 5000 1234" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cel: 55 5000 567" & _
            "8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nos apoyaremos a ustedes en linea."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(2, 242)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(596, 39)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = resources.GetString("Label23.Text")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(4, 158)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(576, 26)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(4, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(624, 65)
        Me.Label21.TabIndex = 24
        Me.Label21.Text = resources.GetString("Label21.Text")
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.White
        Me.RadioButton3.Location = New System.Drawing.Point(5, 209)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(405, 30)
        Me.RadioButton3.TabIndex = 23
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Esta Computadora es una Computadora adicional. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ya el MediPaq se encuentra instalada en otras o ot" & _
            "ra Computadora"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.White
        Me.RadioButton2.Location = New System.Drawing.Point(7, 138)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(499, 17)
        Me.RadioButton2.TabIndex = 22
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Esta Computadora cuenta como Servidor y se instala unicamente la base de datos !"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.White
        Me.RadioButton1.Location = New System.Drawing.Point(5, 28)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(140, 17)
        Me.RadioButton1.TabIndex = 21
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Primera instalacion !"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(4, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(123, 13)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Tipo de instalacion !"
        '
        'pnlTV
        '
        Me.pnlTV.Controls.Add(Me.PictureBox10)
        Me.pnlTV.Location = New System.Drawing.Point(856, 356)
        Me.pnlTV.Name = "pnlTV"
        Me.pnlTV.Size = New System.Drawing.Size(42, 32)
        Me.pnlTV.TabIndex = 19
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.mpTV
        Me.PictureBox10.Location = New System.Drawing.Point(11, 5)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(617, 383)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 0
        Me.PictureBox10.TabStop = False
        '
        'pnlDP
        '
        Me.pnlDP.Controls.Add(Me.txtestd)
        Me.pnlDP.Controls.Add(Me.cmbespecialidad)
        Me.pnlDP.Controls.Add(Me.lblesp)
        Me.pnlDP.Controls.Add(Me.lbl24)
        Me.pnlDP.Controls.Add(Me.txtcedula)
        Me.pnlDP.Controls.Add(Me.Label26)
        Me.pnlDP.Controls.Add(Me.txtweb)
        Me.pnlDP.Controls.Add(Me.Label27)
        Me.pnlDP.Controls.Add(Me.txtemail)
        Me.pnlDP.Controls.Add(Me.Label28)
        Me.pnlDP.Controls.Add(Me.txtTelefono)
        Me.pnlDP.Controls.Add(Me.Label29)
        Me.pnlDP.Controls.Add(Me.txtPais)
        Me.pnlDP.Controls.Add(Me.Label30)
        Me.pnlDP.Controls.Add(Me.txtCiudad)
        Me.pnlDP.Controls.Add(Me.Label31)
        Me.pnlDP.Controls.Add(Me.txtColonia)
        Me.pnlDP.Controls.Add(Me.Label32)
        Me.pnlDP.Controls.Add(Me.txtcp)
        Me.pnlDP.Controls.Add(Me.Label33)
        Me.pnlDP.Controls.Add(Me.txtint)
        Me.pnlDP.Controls.Add(Me.Label34)
        Me.pnlDP.Controls.Add(Me.txtext)
        Me.pnlDP.Controls.Add(Me.Label35)
        Me.pnlDP.Controls.Add(Me.txtCalle)
        Me.pnlDP.Controls.Add(Me.Label36)
        Me.pnlDP.Controls.Add(Me.txtnombre)
        Me.pnlDP.Controls.Add(Me.Label37)
        Me.pnlDP.Controls.Add(Me.txtRFC)
        Me.pnlDP.Controls.Add(Me.Label38)
        Me.pnlDP.Controls.Add(Me.Label25)
        Me.pnlDP.Location = New System.Drawing.Point(856, 85)
        Me.pnlDP.Name = "pnlDP"
        Me.pnlDP.Size = New System.Drawing.Size(95, 23)
        Me.pnlDP.TabIndex = 18
        '
        'txtestd
        '
        Me.txtestd.Location = New System.Drawing.Point(397, 177)
        Me.txtestd.Name = "txtestd"
        Me.txtestd.Size = New System.Drawing.Size(219, 20)
        Me.txtestd.TabIndex = 97
        '
        'cmbespecialidad
        '
        Me.cmbespecialidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbespecialidad.FormattingEnabled = True
        Me.cmbespecialidad.Items.AddRange(New Object() {"Medico en General", "Anatomia Patologica", "Alergologia", "Cardiologia", "Cirugia Cardiaca", "Cirugia General", "Cirugia Plastica", "Cirugia de Mama", "Cirugia Maxilofacial", "Cirugia Vascular", "Dermatologia", "Endocrinologia y Nutricion", "Gastroenterologia- Digestivo", "Genetica", "Geriatria", "Ginecologia", "Hematologia", "Enfermedades del Higado (Hepatologia)", "Enfermedades Infecciosas", "Medicina Interna", "Nefrologia", "Neumologia", "Neurologia", "Neurocirugia", "Oftalmologia", "Otorrinolaringologia", "Oncologia", "Pediatria", "Proctologia", "Psiquiatria", "Rehabilitacion y M. Deportiva", "Reumatologia", "Traumatologia", "Urologia"})
        Me.cmbespecialidad.Location = New System.Drawing.Point(92, 344)
        Me.cmbespecialidad.Name = "cmbespecialidad"
        Me.cmbespecialidad.Size = New System.Drawing.Size(303, 21)
        Me.cmbespecialidad.TabIndex = 96
        '
        'lblesp
        '
        Me.lblesp.ForeColor = System.Drawing.Color.White
        Me.lblesp.Location = New System.Drawing.Point(14, 347)
        Me.lblesp.Name = "lblesp"
        Me.lblesp.Size = New System.Drawing.Size(73, 16)
        Me.lblesp.TabIndex = 95
        Me.lblesp.Text = "Especialidad"
        '
        'lbl24
        '
        Me.lbl24.ForeColor = System.Drawing.Color.White
        Me.lbl24.Location = New System.Drawing.Point(353, 177)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(44, 16)
        Me.lbl24.TabIndex = 84
        Me.lbl24.Text = "Estado"
        '
        'txtcedula
        '
        Me.txtcedula.Location = New System.Drawing.Point(92, 307)
        Me.txtcedula.Name = "txtcedula"
        Me.txtcedula.Size = New System.Drawing.Size(304, 20)
        Me.txtcedula.TabIndex = 94
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(15, 307)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 13)
        Me.Label26.TabIndex = 93
        Me.Label26.Text = "Cedula"
        '
        'txtweb
        '
        Me.txtweb.Location = New System.Drawing.Point(92, 282)
        Me.txtweb.Name = "txtweb"
        Me.txtweb.Size = New System.Drawing.Size(305, 20)
        Me.txtweb.TabIndex = 92
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(15, 282)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 13)
        Me.Label27.TabIndex = 91
        Me.Label27.Text = "website"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(92, 256)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(305, 20)
        Me.txtemail.TabIndex = 90
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(14, 259)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 13)
        Me.Label28.TabIndex = 89
        Me.Label28.Text = "email"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(92, 230)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(197, 20)
        Me.txtTelefono.TabIndex = 88
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(14, 230)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 13)
        Me.Label29.TabIndex = 87
        Me.Label29.Text = "Telefono"
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(92, 203)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(256, 20)
        Me.txtPais.TabIndex = 86
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(14, 203)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 85
        Me.Label30.Text = "Pais"
        '
        'txtCiudad
        '
        Me.txtCiudad.Location = New System.Drawing.Point(92, 177)
        Me.txtCiudad.Name = "txtCiudad"
        Me.txtCiudad.Size = New System.Drawing.Size(256, 20)
        Me.txtCiudad.TabIndex = 83
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(14, 177)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 13)
        Me.Label31.TabIndex = 82
        Me.Label31.Text = "Ciudad"
        '
        'txtColonia
        '
        Me.txtColonia.Location = New System.Drawing.Point(92, 151)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(524, 20)
        Me.txtColonia.TabIndex = 81
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(14, 151)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 13)
        Me.Label32.TabIndex = 80
        Me.Label32.Text = "Colonia"
        '
        'txtcp
        '
        Me.txtcp.Location = New System.Drawing.Point(343, 125)
        Me.txtcp.Name = "txtcp"
        Me.txtcp.Size = New System.Drawing.Size(54, 20)
        Me.txtcp.TabIndex = 79
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(310, 125)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 78
        Me.Label33.Text = "C.P."
        '
        'txtint
        '
        Me.txtint.Location = New System.Drawing.Point(233, 125)
        Me.txtint.Name = "txtint"
        Me.txtint.Size = New System.Drawing.Size(56, 20)
        Me.txtint.TabIndex = 77
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(165, 125)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 13)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "Numero Int."
        '
        'txtext
        '
        Me.txtext.Location = New System.Drawing.Point(92, 125)
        Me.txtext.Name = "txtext"
        Me.txtext.Size = New System.Drawing.Size(56, 20)
        Me.txtext.TabIndex = 75
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(14, 125)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 13)
        Me.Label35.TabIndex = 74
        Me.Label35.Text = "Numero Ext."
        '
        'txtCalle
        '
        Me.txtCalle.Location = New System.Drawing.Point(92, 99)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(524, 20)
        Me.txtCalle.TabIndex = 73
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(14, 99)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 72
        Me.Label36.Text = "Calle"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(92, 51)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(524, 20)
        Me.txtnombre.TabIndex = 71
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(14, 51)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(44, 13)
        Me.Label37.TabIndex = 70
        Me.Label37.Text = "Nombre"
        '
        'txtRFC
        '
        Me.txtRFC.Location = New System.Drawing.Point(92, 25)
        Me.txtRFC.Name = "txtRFC"
        Me.txtRFC.Size = New System.Drawing.Size(173, 20)
        Me.txtRFC.TabIndex = 69
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(14, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(28, 13)
        Me.Label38.TabIndex = 68
        Me.Label38.Text = "RFC"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(15, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(164, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Mis Datos de mi Consultorio"
        '
        'pnlInstDB
        '
        Me.pnlInstDB.Controls.Add(Me.PictureBox11)
        Me.pnlInstDB.Location = New System.Drawing.Point(855, 155)
        Me.pnlInstDB.Name = "pnlInstDB"
        Me.pnlInstDB.Size = New System.Drawing.Size(73, 27)
        Me.pnlInstDB.TabIndex = 20
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.mpDB
        Me.PictureBox11.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(630, 381)
        Me.PictureBox11.TabIndex = 0
        Me.PictureBox11.TabStop = False
        '
        'pnlECE
        '
        Me.pnlECE.Controls.Add(Me.PictureBox12)
        Me.pnlECE.Location = New System.Drawing.Point(855, 49)
        Me.pnlECE.Name = "pnlECE"
        Me.pnlECE.Size = New System.Drawing.Size(43, 30)
        Me.pnlECE.TabIndex = 21
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = My.Resources.Resources.mpECE
        Me.PictureBox12.Location = New System.Drawing.Point(11, 0)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(612, 375)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 0
        Me.PictureBox12.TabStop = False
        '
        'pnlUserMediPaq
        '
        Me.pnlUserMediPaq.Controls.Add(Me.Label44)
        Me.pnlUserMediPaq.Controls.Add(Me.Label43)
        Me.pnlUserMediPaq.Controls.Add(Me.txtMP_Contra)
        Me.pnlUserMediPaq.Controls.Add(Me.Label42)
        Me.pnlUserMediPaq.Controls.Add(Me.Label41)
        Me.pnlUserMediPaq.Controls.Add(Me.txtMP_Usuario)
        Me.pnlUserMediPaq.Controls.Add(Me.Label40)
        Me.pnlUserMediPaq.Location = New System.Drawing.Point(852, 208)
        Me.pnlUserMediPaq.Name = "pnlUserMediPaq"
        Me.pnlUserMediPaq.Size = New System.Drawing.Size(65, 19)
        Me.pnlUserMediPaq.TabIndex = 22
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(39, 120)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(467, 78)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = resources.GetString("Label44.Text")
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(4, 3)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(288, 13)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Sus Datos de Ingresos a su Software de MediPaq"
        '
        'txtMP_Contra
        '
        Me.txtMP_Contra.Location = New System.Drawing.Point(166, 75)
        Me.txtMP_Contra.Name = "txtMP_Contra"
        Me.txtMP_Contra.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMP_Contra.Size = New System.Drawing.Size(226, 20)
        Me.txtMP_Contra.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(39, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Su Contraseña"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(402, 38)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(136, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Cuenta como Administrador"
        '
        'txtMP_Usuario
        '
        Me.txtMP_Usuario.Location = New System.Drawing.Point(166, 35)
        Me.txtMP_Usuario.Name = "txtMP_Usuario"
        Me.txtMP_Usuario.Size = New System.Drawing.Size(226, 20)
        Me.txtMP_Usuario.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(39, 38)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(121, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Su Usuario del MediPaq"
        '
        'pnlMiRFC
        '
        Me.pnlMiRFC.Controls.Add(Me.Label50)
        Me.pnlMiRFC.Controls.Add(Me.txtMIRFC)
        Me.pnlMiRFC.Controls.Add(Me.Label49)
        Me.pnlMiRFC.Location = New System.Drawing.Point(854, 233)
        Me.pnlMiRFC.Name = "pnlMiRFC"
        Me.pnlMiRFC.Size = New System.Drawing.Size(57, 26)
        Me.pnlMiRFC.TabIndex = 23
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(5, 38)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(447, 117)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = resources.GetString("Label50.Text")
        '
        'txtMIRFC
        '
        Me.txtMIRFC.Location = New System.Drawing.Point(166, 10)
        Me.txtMIRFC.Name = "txtMIRFC"
        Me.txtMIRFC.Size = New System.Drawing.Size(136, 20)
        Me.txtMIRFC.TabIndex = 1
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(5, 13)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(155, 13)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "Cual es el RFC de su Licencia?"
        '
        'pnlLicencia
        '
        Me.pnlLicencia.Controls.Add(Me.ComboBox3)
        Me.pnlLicencia.Controls.Add(Me.Label57)
        Me.pnlLicencia.Controls.Add(Me.lblVersion)
        Me.pnlLicencia.Controls.Add(Me.lblsoft)
        Me.pnlLicencia.Controls.Add(Me.lblrfc)
        Me.pnlLicencia.Controls.Add(Me.lbltipo)
        Me.pnlLicencia.Controls.Add(Me.lblfecha)
        Me.pnlLicencia.Controls.Add(Me.Label51)
        Me.pnlLicencia.Controls.Add(Me.Label52)
        Me.pnlLicencia.Controls.Add(Me.Label53)
        Me.pnlLicencia.Controls.Add(Me.Label54)
        Me.pnlLicencia.Controls.Add(Me.Label55)
        Me.pnlLicencia.Controls.Add(Me.Button6)
        Me.pnlLicencia.Controls.Add(Me.txtlic)
        Me.pnlLicencia.Controls.Add(Me.Label56)
        Me.pnlLicencia.Location = New System.Drawing.Point(852, 266)
        Me.pnlLicencia.Name = "pnlLicencia"
        Me.pnlLicencia.Size = New System.Drawing.Size(42, 22)
        Me.pnlLicencia.TabIndex = 22
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"Demo", "Ya tengo mi Licencia comprada"})
        Me.ComboBox3.Location = New System.Drawing.Point(144, 10)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(431, 21)
        Me.ComboBox3.TabIndex = 26
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(52, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(86, 13)
        Me.Label57.TabIndex = 25
        Me.Label57.Text = "Tipo de Licencia"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(155, 318)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(0, 13)
        Me.lblVersion.TabIndex = 24
        '
        'lblsoft
        '
        Me.lblsoft.AutoSize = True
        Me.lblsoft.Location = New System.Drawing.Point(155, 296)
        Me.lblsoft.Name = "lblsoft"
        Me.lblsoft.Size = New System.Drawing.Size(0, 13)
        Me.lblsoft.TabIndex = 23
        '
        'lblrfc
        '
        Me.lblrfc.AutoSize = True
        Me.lblrfc.Location = New System.Drawing.Point(155, 274)
        Me.lblrfc.Name = "lblrfc"
        Me.lblrfc.Size = New System.Drawing.Size(0, 13)
        Me.lblrfc.TabIndex = 22
        '
        'lbltipo
        '
        Me.lbltipo.AutoSize = True
        Me.lbltipo.Location = New System.Drawing.Point(155, 253)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(0, 13)
        Me.lbltipo.TabIndex = 21
        '
        'lblfecha
        '
        Me.lblfecha.AutoSize = True
        Me.lblfecha.Location = New System.Drawing.Point(155, 231)
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.Size = New System.Drawing.Size(0, 13)
        Me.lblfecha.TabIndex = 20
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(59, 318)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(45, 13)
        Me.Label51.TabIndex = 19
        Me.Label51.Text = "Version:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(59, 296)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(52, 13)
        Me.Label52.TabIndex = 18
        Me.Label52.Text = "Software:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(59, 274)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(31, 13)
        Me.Label53.TabIndex = 17
        Me.Label53.Text = "RFC:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(59, 253)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(74, 13)
        Me.Label54.TabIndex = 16
        Me.Label54.Text = "Tipo Licencia:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(59, 231)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(68, 13)
        Me.Label55.TabIndex = 15
        Me.Label55.Text = "Valido hasta:"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button6.Location = New System.Drawing.Point(349, 170)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(226, 42)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "Agregar su Licencia"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtlic
        '
        Me.txtlic.Location = New System.Drawing.Point(55, 63)
        Me.txtlic.Multiline = True
        Me.txtlic.Name = "txtlic"
        Me.txtlic.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtlic.Size = New System.Drawing.Size(520, 101)
        Me.txtlic.TabIndex = 13
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(51, 47)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(63, 13)
        Me.Label56.TabIndex = 12
        Me.Label56.Text = "Su Licencia"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(861, 470)
        Me.Controls.Add(Me.pnlLicencia)
        Me.Controls.Add(Me.pnlMiRFC)
        Me.Controls.Add(Me.pnlDB)
        Me.Controls.Add(Me.pnlUserMediPaq)
        Me.Controls.Add(Me.pnlInstDB)
        Me.Controls.Add(Me.pnltipoinst)
        Me.Controls.Add(Me.pnlDP)
        Me.Controls.Add(Me.pnlECE)
        Me.Controls.Add(Me.pnlTV)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instalacion de MediPaq"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlDB.ResumeLayout(False)
        Me.pnlDB.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl1.ResumeLayout(False)
        Me.pnltipoinst.ResumeLayout(False)
        Me.pnltipoinst.PerformLayout()
        Me.pnlTV.ResumeLayout(False)
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDP.ResumeLayout(False)
        Me.pnlDP.PerformLayout()
        Me.pnlInstDB.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlECE.ResumeLayout(False)
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUserMediPaq.ResumeLayout(False)
        Me.pnlUserMediPaq.PerformLayout()
        Me.pnlMiRFC.ResumeLayout(False)
        Me.pnlMiRFC.PerformLayout()
        Me.pnlLicencia.ResumeLayout(False)
        Me.pnlLicencia.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
