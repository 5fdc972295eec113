' Declares the controls and starting state of a Windows Forms window: labels, text boxes, combo
' boxes, radio buttons, picture boxes and progress bars grouped on several panels. The control
' fields are filled in by InitializeComponent, which the constructor calls first, so every control
' is Nothing until the form is constructed. Alongside the controls the class keeps counters, flags
' and a MySQL connection object that other members of the partial class can read and change.
' Dispose releases the designer component container before handing off to the base Form cleanup.
Imports MySql.Data.MySqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally pair guarantees that base cleanup runs even if disposing the component
        ' container throws an exception.
        Try
            ' disposing is True only when the form is closed or disposed from code rather than
            ' finalized, and only then may other managed objects be touched; components stays
            ' Nothing when the designer created nothing that needs the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window handle and disposes child controls, so it
            ' must run on every path, including after a failure above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach to these controls;
    ''' each handler binds when InitializeComponent assigns the field, so reassigning a field later
    ''' moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDB As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtcontra As System.Windows.Forms.TextBox
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents txtbdd As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents pnltipoinst As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pnlDP As System.Windows.Forms.Panel
    Friend WithEvents Label25 As Label
    Friend WithEvents lblesp As Label
    Friend WithEvents lbl24 As Label
    Friend WithEvents txtcedula As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtweb As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtemail As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtTelefono As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents txtPais As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtCiudad As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txtColonia As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtcp As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtint As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txtext As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents txtCalle As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents txtnombre As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents txtRFC As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents pnlTV As Panel
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents pnlInstDB As Panel
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents pnlECE As Panel
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents pnlUserMediPaq As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents txtMP_Contra As TextBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents txtMP_Usuario As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Label48 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents pnlMiRFC As Panel
    Friend WithEvents Label50 As Label
    Friend WithEvents txtMIRFC As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents pnlLicencia As Panel
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label57 As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblsoft As Label
    Friend WithEvents lblrfc As Label
    Friend WithEvents lbltipo As Label
    Friend WithEvents lblfecha As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents Button6 As Button
    Friend WithEvents txtlic As TextBox
    Friend WithEvents Label56 As Label

    ''' <summary>
    ''' Public, so code outside the class can read or move this integer; it starts at 0 for every
    ''' new form.
    ''' </summary>
    Public mistep As Integer = 0
    ''' <summary>
    ''' Starts empty, so code that compares it against a name sees no match until something assigns
    ''' it.
    ''' </summary>
    Dim miproc As String = ""
    ''' <summary>
    ''' Integer counter that begins at 0 on each new form instance.
    ''' </summary>
    Dim miprocrun As Integer = 0
    Dim x As Integer = 0
    Private p As System.Diagnostics.Process()
    ''' <summary>
    ''' A connection object is created with each form but is not opened here; its connection string
    ''' stays empty until assigned, so calling Open before that would fail.
    ''' </summary>
    Private db_con As New MySqlConnection()
    ''' <summary>
    ''' No initializer is given, so the language default of 0 applies until it is assigned.
    ''' </summary>
    Dim tinstal As Integer
    ''' <summary>
    ''' Defaults to False; code that relies on it must set it to True explicitly before reading it
    ''' as a positive result.
    ''' </summary>
    Dim siexistemysql As Boolean = False
    ''' <summary>
    ''' Integer selector that starts at 0, which is distinct from any nonzero value other code may
    ''' assign.
    ''' </summary>
    Dim tipomysqlinstal As Integer = 0

    ''' <summary>
    ''' InitializeComponent has to run before any code touches the controls, because it creates them
    ''' and wires their events; without it every control field would remain Nothing and the first
    ''' access would raise NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
