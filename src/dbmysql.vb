Imports System.Data
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports System
Imports MySql.Data
Imports MySql.Data.MySqlClient


''' <summary>
''' Builds and seeds a per-client MySQL database. gCnnString turns the shared properties into a
''' connection string, and mysqlcom runs one command batch on a fresh connection. createdb makes a
''' database named by the rfc value, and createtables then fills it with tables and seed rows, in
''' that order.
''' </summary>
Public Class dbmysql
    ''' <summary>
    ''' Instance field of the class. mysqlcom declares its own local with the same name inside its
    ''' Using block, so that method never reads or sets this field.
    ''' </summary>
    Dim cnmysql As MySqlConnection
    ''' <summary>
    ''' Shared, so every instance and every caller sees the same value; it starts as True.
    ''' </summary>
    Public Shared instNube As Boolean = True
    Public lineaavanze As Integer = 0
    ''' <summary>
    ''' createtables takes parameters also named usuario and pwd, and inside that method those
    ''' parameters hide these two fields, so the fields play no part in the seeded administrator
    ''' row.
    ''' </summary>
    Public usuario As String = ""
    Public pwd As String = ""

    ''' <summary>
    ''' These four shared properties are read again on every gCnnString call, so a change made at
    ''' run time affects every connection opened after it, across all instances.
    ''' </summary>
    Public Shared Property dbhost_mivilio As String = "db.example"
    Public Shared Property dbdb_mivilio As String = "mivilio"
    Public Shared Property dbuser_mivilio As String = "appuser"
    Public Shared Property dbpwd_mivilio As String = "YOUR_DB_PASSWORD"

    ''' <summary>
    ''' Joins the four shared properties into a key=value connection string, with each pair ending
    ''' in ';'. The values are put in as they are, so none of them may contain ';', or the text
    ''' after it would be read as another keyword.
    ''' </summary>
    Public Shared Function gCnnString() As String
        Dim gCnn, strdb, strpwd As String
        gCnn = "Server =" & dbhost_mivilio & ";"
        strdb = "Database =" & dbdb_mivilio & ";"
        Dim struser As String = "Uid =" & dbuser_mivilio & ";"
        strpwd = "Password =" & dbpwd_mivilio & ";"
        ' Trace with host h, database d, user u and password p: the result is "Server =h;Uid
        ' =u;Password =p;Database =d;". The pairs go in server, user, password, database order,
        ' which differs from the order they were built in.
        Return gCnn & struser & strpwd & strdb
    End Function


    ''' <summary>
    ''' Runs cadena as a non-query on a new connection built from cnn, then closes it. No result set
    ''' or affected-row count reaches the caller; the only signal is whether an exception is thrown.
    ''' </summary>
    Public Shared Sub mysqlcom(ByVal cadena As String, ByVal cnn As String)
        Try
            ' This local cnmysql hides the class field of the same name. The Using block disposes
            ' the connection even when Open or ExecuteNonQuery throws.
            Using cnmysql As New MySqlConnection(cnn) ' Conexión
                Dim commysql As New MySqlCommand ' Definimos el comando
                commysql.Connection = cnmysql 'Definimos la conexión
                ' cadena may hold several statements separated by ';', and createtables relies on
                ' this to send "USE `db`; ..." in one call. Each call opens a new connection, so a
                ' USE never carries over to the next call.
                commysql.CommandText = cadena 'Definimos el comando a ejecutar en la base de datos
                cnmysql.Open()
                ' ExecuteNonQuery returns the number of affected rows, and that value is dropped
                ' here.
                commysql.ExecuteNonQuery()
                cnmysql.Close()
            End Using
        Catch ex As Exception
            ' A bare Throw passes the original exception on with its stack trace intact, so
            ' mysqlcom never hides a failure from its caller.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns a text command bound to a new connection made from cnstr, but the connection is not
    ''' opened. The caller must open ocmd.Connection before executing the command and must close or
    ''' dispose it afterwards. cnstr is passed ByRef but never changed.
    ''' </summary>
    Public Shared Function CrearComando(ByRef cnstr As String) As MySqlCommand
        Try
            Dim ocnn As New MySqlConnection
            ' Setting ConnectionString parses the string, so a badly formed string fails here and
            ' the method then returns Nothing.
            ocnn.ConnectionString = cnstr
            Dim ocmd As MySqlCommand
            ' CreateCommand ties the command to ocnn, so the caller reaches the connection through
            ' ocmd.Connection.
            ocmd = ocnn.CreateCommand
            ocmd.CommandType = CommandType.Text
            Return ocmd
        Catch ex As Exception
            ' Any failure turns into Nothing rather than an exception, so callers must check for
            ' Nothing before using the result.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates an empty database named after rfc on the server given by gCnnString. The database's
    ''' tables come from createtables, which must be called afterwards with the same rfc.
    ''' </summary>
    Sub createdb(ByRef rfc As String)
        Try
            ' Only word characters and '&' may appear, because rfc is put straight into a
            ' backtick-quoted identifier. For example, "ABC&123" passes, while "AB-1" or a name
            ' containing a backtick makes the method return without doing anything. An empty or
            ' Nothing rfc skips the check and goes on to the server.
            If Not String.IsNullOrEmpty(rfc) AndAlso Not Regex.IsMatch(rfc, "^[\w&]+$") Then Exit Sub
            ' The connection string names the shared default database. CREATE DATABASE works
            ' without switching to another database first, and it fails if a database named rfc
            ' already exists.
            mysqlcom("CREATE DATABASE `" & rfc & "`", gCnnString)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full schema inside database rfc, seeds one administrator user with rights on
    ''' every module, and reports progress through Form1.ProgressBar1. Each step is a separate
    ''' mysqlcom call with no transaction around them. If one step fails, the earlier tables stay,
    ''' and running the method again fails at the first CREATE TABLE because that table already
    ''' exists.
    ''' </summary>
    Sub createtables(ByRef rfc As String, ByRef usuario As String, ByRef pwd As String)

        ' The check runs before any statement or progress update, so a rejected rfc leaves both
        ' the database and the progress bar untouched.
        If Not String.IsNullOrEmpty(rfc) AndAlso Not Regex.IsMatch(rfc, "^[\w&]+$") Then Exit Sub
        Try
            ' The progress bar's Value runs from 1 to 36 across the steps. Setting Value above the
            ' bar's Maximum raises an exception that is not a MySqlException, so the bar's Maximum
            ' must be at least 36.
            Form1.ProgressBar1.Value = 1
            ' Every statement starts with USE `rfc`, because gCnnString connects to the shared
            ' default database and each mysqlcom call opens a new connection. ag_base is created
            ' in its first form here and reshaped at later steps.
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE ag_base (" & "  idag_base int(11) NOT NULL AUTO_INCREMENT," & "  fecha varchar(45) DEFAULT NULL," & "  horaini varchar(45) DEFAULT NULL," & "  horafin varchar(45) DEFAULT NULL," & "  fid_paciente varchar(45) DEFAULT NULL," & "  nombre varchar(45) DEFAULT NULL," & "  tipo varchar(45) DEFAULT NULL," & "  confirma varchar(45) DEFAULT NULL," & "  activo tinyint(4) DEFAULT NULL," & "  cobrado tinyint(4) DEFAULT NULL," & "  PRIMARY KEY (idag_base) " & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 2
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE cat_doctores (" & "  idcat_doctores int(11) NOT NULL AUTO_INCREMENT," & "  nombre varchar(150) DEFAULT NULL," & "  especial varchar(150) DEFAULT NULL," & "  PRIMARY KEY (idcat_doctores) " & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 3
            ' cat_horario starts with one column per weekday; a later step drops domingo and
            ' tiempo and renames the rest.
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE cat_horario (" & "  idcat_horario int(11) NOT NULL AUTO_INCREMENT," & "  lunes varchar(45) DEFAULT NULL," & "  martes varchar(45) DEFAULT NULL," & "  miercoles varchar(45) DEFAULT NULL," & "  jueves varchar(45) DEFAULT NULL," & "  viernes varchar(45) DEFAULT NULL," & "  sabado varchar(45) DEFAULT NULL," & "  domingo varchar(45) DEFAULT NULL," & "  tiempo varchar(45) DEFAULT NULL," & "  PRIMARY KEY (idcat_horario) " & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 4
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE cat_minfo (" & "  idcat_minfo int(11) NOT NULL AUTO_INCREMENT," & "  nombre varchar(255) DEFAULT NULL," & "  calle varchar(150) DEFAULT NULL," & "  numext varchar(45) DEFAULT NULL," & "  numint varchar(45) DEFAULT NULL," & "  cp varchar(5) DEFAULT NULL," & "  col varchar(150) DEFAULT NULL," & "  cd varchar(150) DEFAULT NULL," & "  estd varchar(150) DEFAULT NULL," & "  pais varchar(45) DEFAULT NULL," & "  Telefono varchar(45) DEFAULT NULL," & "  email varchar(255) DEFAULT NULL," & "  website varchar(255) DEFAULT NULL," & "  logo mediumblob," & "  cedula varchar(255) DEFAULT NULL," & "  rfc varchar(45) DEFAULT NULL," & "  PRIMARY KEY (idcat_minfo) " & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 5
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE cat_salas (" & "  idcat_salas int(11) NOT NULL AUTO_INCREMENT," & "  sala varchar(45) DEFAULT NULL," & "  tipo varchar(45) DEFAULT NULL," & "  PRIMARY KEY (idcat_salas) " & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 6
            ' fid_paciente starts here as int and is later renamed paciente with type
            ' VARCHAR(255), and a cita column is added after suma.
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE fin_paciente (" & "  idfin_paciente int(11) NOT NULL AUTO_INCREMENT," & "  fid_paciente int(11) DEFAULT NULL," & "  servicio text," & "  fecha DATE NULL DEFAULT NULL," & "  pagado tinyint(4) DEFAULT NULL," & "  suma double DEFAULT NULL," & "  PRIMARY KEY (idfin_paciente) " & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 7
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE mt_tipouso (" & " idmt_tipouso int(11) NOT NULL AUTO_INCREMENT," & " tipouso varchar(45) DEFAULT NULL," & " licencia text," & " fecha DATE NULL DEFAULT NULL," & " fini DATE NULL DEFAULT NULL," & " ffin DATE NULL DEFAULT NULL," & " modadd text," & " PRIMARY KEY (idmt_tipouso)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 8
            mysqlcom("USE `" & rfc & "`;  CREATE TABLE p_antecedentes (" & " idantecedentes int(11) unsigned NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " npat text," & " pat text," & " fam text," & " qui text," & " gineco text," & " alergico text," & " perina text," & " notas text," & " PRIMARY KEY (idantecedentes)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 9
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_doc (" & " iddoc int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " fecha DATE NULL DEFAULT NULL," & " decripcion varchar(45) DEFAULT NULL," & " doc longblob," & " tipodoc varchar(45) DEFAULT NULL," & " PRIMARY KEY (iddoc)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 10
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_domicilio (" & " iddomicilio int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " calle varchar(255) DEFAULT NULL," & " numext varchar(45) DEFAULT NULL," & " numint varchar(45) DEFAULT NULL," & " cp varchar(5) DEFAULT NULL," & " col varchar(150) DEFAULT NULL," & " cd varchar(150) DEFAULT NULL," & " estd varchar(150) DEFAULT NULL," & " pais varchar(45) DEFAULT NULL," & " telecasa varchar(45) DEFAULT NULL," & " cel varchar(45) DEFAULT NULL," & " nextel varchar(45) DEFAULT NULL," & " teletrab varchar(45) DEFAULT NULL," & " email varchar(255) DEFAULT NULL," & " PRIMARY KEY (iddomicilio)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 11
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_emergencia (" & " idemergencia int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " nombre varchar(100) DEFAULT NULL," & " telefono varchar(15) DEFAULT NULL," & " PRIMARY KEY (idemergencia)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 12
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_exp1 (" & " idexp1 int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " fecha DATE NULL DEFAULT NULL," & " ta varchar(45) DEFAULT NULL," & " fc varchar(45) DEFAULT NULL," & " fr varchar(45) DEFAULT NULL," & " he text," & " temp varchar(45) DEFAULT NULL," & " PRIMARY KEY (idexp1)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 13
            ' The later ALTER on p_exp2 places its new columns after peritorac, so peritorac must
            ' keep existing under that exact name.
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_exp2 (" & " idexp2 int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " fecha DATE NULL DEFAULT NULL," & " peso varchar(45) DEFAULT NULL," & " segsup varchar(45) DEFAULT NULL," & " perisural varchar(45) DEFAULT NULL," & " estatura varchar(45) DEFAULT NULL," & " seginf varchar(45) DEFAULT NULL," & " peribraq varchar(45) DEFAULT NULL," & " braza varchar(45) DEFAULT NULL," & " extreminf varchar(45) DEFAULT NULL," & " periantero varchar(45) DEFAULT NULL," & " supercorp varchar(45) DEFAULT NULL," & " brazada varchar(45) DEFAULT NULL," & " periabdom varchar(45) DEFAULT NULL," & " peritorac varchar(45) DEFAULT NULL," & " PRIMARY KEY (idexp2)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 14
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_exp3 (" & " idexp3 int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " fecha DATE NULL DEFAULT NULL," & " sintoma text," & " observacion text," & " cie10 text," & " detdiag text," & " anota text," & " trata text," & " cirurgia tinyint(4) DEFAULT NULL," & " PRIMARY KEY (idexp3)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 15
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_imagen (" & " idimagen int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " fecha DATE NULL DEFAULT NULL," & " decripcion varchar(45) DEFAULT NULL," & " imagen longblob," & " tipoimagen varchar(45) DEFAULT NULL," & " PRIMARY KEY (idimagen)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 16
            ' Created with fechanac and fechareg as nullable dates. Three later ALTERs add rfc
            ' after cbb and make fechareg NOT NULL with a default of now().
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_pacientes (" & " idpacientes int(11) NOT NULL AUTO_INCREMENT," & " nombre varchar(100) DEFAULT NULL," & " apmat varchar(45) DEFAULT NULL," & " appat varchar(45) DEFAULT NULL," & " ocupacion varchar(45) DEFAULT NULL," & " religion varchar(45) DEFAULT NULL," & " fechanac DATE NULL DEFAULT NULL," & " sexo varchar(45) DEFAULT NULL," & " tipopaciente varchar(45) DEFAULT NULL," & " altura varchar(45) DEFAULT NULL," & " peso varchar(45) DEFAULT NULL," & " estdcivil varchar(45) DEFAULT NULL," & " sangre varchar(45) DEFAULT NULL," & " aseguradora varchar(45) DEFAULT NULL," & " imagen longblob," & " fechareg TIMESTAMP NULL DEFAULT NULL," & " cbb blob," & " PRIMARY KEY (idpacientes)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 17
            mysqlcom("USE `" & rfc & "`; CREATE TABLE p_recetas (" & " idrecetas int(11) NOT NULL AUTO_INCREMENT," & " fidpaciente int(11) DEFAULT NULL," & " medicamento text," & " dosis text," & " cantidad double DEFAULT NULL," & " fecha DATE NULL DEFAULT NULL," & " PRIMARY KEY (idrecetas)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 18
            ' ag, gd, el, ed and abr are per-module tinyint flags that the seed rows below all set
            ' to -1.
            mysqlcom("USE `" & rfc & "`; CREATE TABLE u_derecho (" & " idu_derecho int(11) NOT NULL AUTO_INCREMENT," & " fidu_user int(11) DEFAULT NULL," & " modulo varchar(45) DEFAULT NULL," & " ag tinyint(4) DEFAULT NULL," & " gd tinyint(4) DEFAULT NULL," & " el tinyint(4) DEFAULT NULL," & " ed tinyint(4) DEFAULT NULL," & " abr tinyint(4) DEFAULT NULL," & " ficha varchar(45) DEFAULT NULL," & " tipo varchar(45) DEFAULT NULL," & " PRIMARY KEY (idu_derecho)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 19
            mysqlcom("USE `" & rfc & "`; CREATE TABLE u_lic (" & " idu_lic int(11) NOT NULL AUTO_INCREMENT," & " fecha DATE NULL DEFAULT NULL," & " tipouso varchar(45) DEFAULT NULL," & " rfc varchar(13) DEFAULT NULL," & " PRIMARY KEY (idu_lic)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 20
            ' The first row inserted into this new table gets idu_user 1, and the rights rows
            ' below hard-code fidu_user = 1 for that row.
            mysqlcom("USE `" & rfc & "`; CREATE TABLE u_user (" & " idu_user int(11) NOT NULL AUTO_INCREMENT," & " nombre varchar(45) DEFAULT NULL," & " pwd varchar(45) DEFAULT NULL," & " tipo varchar(45) DEFAULT NULL," & " PRIMARY KEY (idu_user)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 21
            mysqlcom("USE `" & rfc & "`; CREATE TABLE postales (" & " id INT NOT NULL AUTO_INCREMENT, cp VARCHAR(5) NULL, col VARCHAR(255) NULL, cd VARCHAR(255) NULL, estd VARCHAR(100) NULL, pais VARCHAR(100) NULL, PRIMARY KEY (id)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 22
            mysqlcom("USE `" & rfc & "`; CREATE TABLE cat_medicamentos (" & " idmedicamento INT NOT NULL AUTO_INCREMENT, medicamento TEXT NULL, descripcion TEXT NULL, dosis TEXT NULL, cantidad DOUBLE NULL, PRIMARY KEY (idmedicamento)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 23
            ' The user name and password go through MySqlHelper.EscapeString before being placed
            ' inside quotes, so a quote in either value cannot end the string literal. The
            ' password is stored exactly as passed, in a varchar(45) column. The role is always
            ' 'Administrador'.
            mysqlcom("USE `" & rfc & "`; insert into u_user(nombre,pwd,tipo) values('" & MySqlHelper.EscapeString(usuario) & "','" & MySqlHelper.EscapeString(pwd) & "','Administrador') ", gCnnString)
            Form1.ProgressBar1.Value = 24
            ' Both columns are redefined with the same definitions used when the table was
            ' created, so this step changes nothing in a newly built database.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE p_pacientes " & " CHANGE COLUMN fechanac fechanac DATE NULL DEFAULT NULL ," & " CHANGE COLUMN fechareg fechareg TIMESTAMP NULL DEFAULT NULL ;", gCnnString)
            Form1.ProgressBar1.Value = 25
            ' AFTER cbb needs cbb to exist, which the p_pacientes CREATE ensures.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE p_pacientes " & " ADD COLUMN rfc VARCHAR(13) NULL AFTER cbb;", gCnnString)
            Form1.ProgressBar1.Value = 26
            ' From here on, an insert that leaves fechareg out gets the current time instead of
            ' NULL.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE p_pacientes " & " CHANGE COLUMN fechareg fechareg TIMESTAMP NOT NULL DEFAULT now() ;", gCnnString)
            Form1.ProgressBar1.Value = 27
            mysqlcom("USE `" & rfc & "`; ALTER TABLE p_exp2  " & " ADD COLUMN pericefalico VARCHAR(45) NULL AFTER peritorac, " & " ADD COLUMN pericrural VARCHAR(45) NULL AFTER pericefalico;", gCnnString)
            Form1.ProgressBar1.Value = 28
            ' folio is placed right after fecha in p_recetas.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE p_recetas  " & " ADD COLUMN folio VARCHAR(45) NULL AFTER fecha;", gCnnString)
            Form1.ProgressBar1.Value = 29
            ' Retypes ag_base's columns. The next step redefines horaini and fid_paciente again as
            ' DATETIME, so the TIME and INT types set here do not last. No rows exist yet, so no
            ' data is converted.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE ag_base " & " CHANGE COLUMN fecha fecha DATE NULL DEFAULT NULL ," & " CHANGE COLUMN horaini horaini TIME NULL DEFAULT NULL ," & " CHANGE COLUMN horafin horafin TIME NULL DEFAULT NULL ," & " CHANGE COLUMN fid_paciente fid_paciente INT NULL DEFAULT NULL ;", gCnnString)
            Form1.ProgressBar1.Value = 30
            ' Trace of the final ag_base: idag_base becomes id VARCHAR(50), fecha becomes Body,
            ' horaini becomes End, horafin becomes Location, fid_paciente becomes Start, nombre
            ' becomes Subject and tipo becomes Properties. cobrado, activo and confirma are
            ' dropped. CHANGE COLUMN replaces the whole column definition, so id keeps its primary
            ' key but loses AUTO_INCREMENT.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE ag_base " & " DROP COLUMN `cobrado`," & " DROP COLUMN `activo`," & " DROP COLUMN `confirma`," & " CHANGE COLUMN `idag_base` `id` VARCHAR(50) NOT NULL ," & " CHANGE COLUMN `fecha` `Body` VARCHAR(255) NULL ," & " CHANGE COLUMN `horaini` `End` DATETIME NULL DEFAULT NULL ," & " CHANGE COLUMN `horafin` `Location` VARCHAR(255) NULL DEFAULT NULL ," & " CHANGE COLUMN `fid_paciente` `Start` DATETIME NULL DEFAULT NULL ," & " CHANGE COLUMN `nombre` `Subject` VARCHAR(255) NULL DEFAULT NULL ," & " CHANGE COLUMN `tipo` `Properties` VARCHAR(255) NULL DEFAULT NULL ;", gCnnString)
            Form1.ProgressBar1.Value = 31
            ' Each of these 45 rows gives user 1 every flag on one modulo/tipo pair. In VB, any
            ' nonzero number converts to True, and True converts to -1, so each flag holds VB's
            ' value for True.
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Usuarios','Usuarios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Pacientes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Domicilio',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Antecedentes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Expediente',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Documentos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Imagenes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Contactos_Emergencia',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Citas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Recetas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Especialidad',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Impresiones',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Agenda','Agenda',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Cobros','Cobros',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Citas','Citas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Almacen','Almacen',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Compras','Compras',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Facturacion','Facturacion',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Recibos','Recibos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Reportes','Reportes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'EmailMarketing','EmailMarketing',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Agenda','Configuraciones_Agenda',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_MiInfo','Configuraciones_MiInfo',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Doctores','Configuraciones_Doctores',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Asistentes','Configuraciones_Asistentes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Salas','Configuraciones_Salas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Medicamentos','Catalogos_Medicamentos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Enfermedades','Catalogos_Enfermedades',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Laboratorios','Catalogos_Laboratorios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Aseguradoras','Catalogos_Aseguradoras',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_CodigosPostales','Catalogos_CodigosPostales',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Compras_Proveedores','Compras_Proveedores',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Compras_Almacen','Compras_Almacen',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Pisos','Clinica_Pisos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Cuartos','Clinica_Cuartos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Consultorios','Clinica_Consultorios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Laboratorios','Clinica_Laboratorios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Therapias','Clinica_Therapias',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Farmacias','Clinica_Farmacias',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Cirujias','Clinica_Cirujias',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Tablet_Android','Movil_Tablet_Android',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Tablet_Ipad','Movil_Tablet_Ipad',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Celular_Android','Movil_Celular_Android',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Celular_IPhone','Movil_Celular_IPhone',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE `" & rfc & "`; insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Celular_WindowsPhone','Movil_Celular_WindowsPhone',-1,-1,-1,-1,-1) ", gCnnString)
            ' The progress bar moves from 31 to 32 only after all 45 inserts, so it stays still
            ' during that stretch.
            Form1.ProgressBar1.Value = 32
            ' Reuses the weekday columns as settings fields. Trace: lunes becomes HoraInicial,
            ' martes becomes HoraFinal, miercoles becomes CalInterval, jueves becomes
            ' PrimerHoraVisible, viernes becomes Recordar (TINYINT) and sabado becomes
            ' Recordatorio. tiempo and domingo are dropped.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE cat_horario  DROP COLUMN `tiempo`, DROP COLUMN `domingo`," & " CHANGE COLUMN `lunes` `HoraInicial` DATETIME NULL DEFAULT NULL ," & " CHANGE COLUMN `martes` `HoraFinal` DATETIME NULL DEFAULT NULL ," & " CHANGE COLUMN `miercoles` `CalInterval` VARCHAR(45) NULL DEFAULT NULL ," & " CHANGE COLUMN `jueves` `PrimerHoraVisible` DATETIME NULL DEFAULT NULL ," & " CHANGE COLUMN `viernes` `Recordar` TINYINT NULL DEFAULT NULL ," & " CHANGE COLUMN `sabado` `Recordatorio` DATETIME NULL DEFAULT NULL ;", gCnnString)
            Form1.ProgressBar1.Value = 33
            ' The type changes from int to VARCHAR(255) along with the name, so this column now
            ' holds text.
            mysqlcom("USE `" & rfc & "`; ALTER TABLE fin_paciente " & " CHANGE COLUMN `fid_paciente` `paciente` VARCHAR(255) NULL DEFAULT NULL ;", gCnnString)
            Form1.ProgressBar1.Value = 34
            mysqlcom("USE `" & rfc & "`; ALTER TABLE fin_paciente " & " ADD COLUMN `cita` VARCHAR(100) NULL AFTER `suma`;", gCnnString)
            Form1.ProgressBar1.Value = 35
            ' cat_especial is the last table created, and reaching Value 36 means every step
            ' finished.
            mysqlcom("USE `" & rfc & "`; CREATE TABLE cat_especial (" & " idcat_especial INT NOT NULL AUTO_INCREMENT, rfc VARCHAR(45) NULL, especialidad VARCHAR(255) NULL, PRIMARY KEY (idcat_especial)" & " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 36
        Catch ex As MySqlException
            Throw
        End Try
    End Sub


End Class
