Imports MySql.Data.MySqlClient

''' <summary>
''' Holds the shared MySQL helpers that build the connection string from the four dbxxx_mivilio
''' fields, run single non-query batches, and create and fill a new database for a given rfc. Every
''' helper is Shared, so callers use the class name without creating an instance. createdb must run
''' before createtables, because createtables issues USE on the database that createdb creates. Both
''' read gCnnString on every call, so the host and credential fields must be set first.
''' </summary>
Public Class dbmysqllocal

#Region "Sistema"

    Dim cnmysql As MySqlConnection


    Public Shared lineaavanze As Integer = 0
    Public Shared usuario As String = ""
    Public Shared pwd As String = ""

    '   Tipo de instalacion Nube-True PcLocal-False
    Public Shared instNube As Boolean = True

    ''' <summary>
    ''' These four shared values are the only inputs gCnnString reads. They are read again on every
    ''' call, so setting them before createdb or createtables sends every later statement to that
    ''' server with those credentials.
    ''' </summary>
    Public Shared dbhost_mivilio As String = ""
    Public Shared dbdb_mivilio As String = ""
    Public Shared dbuser_mivilio As String = ""
    Public Shared dbpwd_mivilio As String = ""

    ''' <summary>
    ''' Builds the string in the order server, user, password, database, each as "Key =value;". For
    ''' example, with host h, user u, password p and database d it returns "Server =h;Uid
    ''' =u;Password =p;Database =d;". Because the values are joined as given, a value containing ';'
    ''' would be read by the connector as the start of another key.
    ''' </summary>
    Public Shared Function gCnnString() As String
        ' The local pwd hides the Shared field pwd inside this function, so the password part
        ' comes only from dbpwd_mivilio.
        Dim svr As String, db As String, pwd As String, usr As String
        Dim strCon As String
        '' Informacion
        svr = "Server =" & dbhost_mivilio & ";"
        db = "Database =" & dbdb_mivilio & ";"
        usr = "Uid =" & dbuser_mivilio & ";"
        pwd = "Password =" & dbpwd_mivilio & ";"

        ' The order of the pieces does not matter to the connector, since it parses the keys by
        ' name.
        strCon = svr & usr & pwd & db
        Return strCon
    End Function

    ''' <summary>
    ''' Runs one command text on a fresh connection and then discards that connection. Session
    ''' state, such as the database chosen by USE, therefore lasts only for that one call. This is
    ''' why every call from createtables puts "USE &lt;db&gt;;" in front of its own statement.
    ''' </summary>
    Public Shared Sub mysqlcom(ByVal cadena As String, ByVal cnn As String)
        Try
            ' Using disposes the connection even when Open or ExecuteNonQuery throws, so a failed
            ' statement does not leave a connection open.
            Using cn As New MySqlConnection(cnn)
                Dim sql As New MySqlCommand

                sql.Connection = cn
                sql.CommandText = cadena
                cn.Open()
                ' ExecuteNonQuery sends the whole text as one batch. In a text such as "USE x;
                ' CREATE TABLE ..." both statements run in order on this same connection, and the
                ' returned row count is ignored.
                sql.ExecuteNonQuery()
                cn.Close()
            End Using
        Catch ex As Exception
            ' Throw with no argument passes the original exception up with its stack trace
            ' unchanged, so a failing statement stops the caller at that point.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns a text command bound to a new, unopened connection built from cnstr. The caller must
    ''' open the connection through the command's Connection property before it executes, and must
    ''' close it afterwards. cnstr is taken ByRef but is only read.
    ''' </summary>
    Public Shared Function CrearComando(ByRef cnstr As String) As MySqlCommand
        Try
            Dim DbConn As New MySqlConnection
            Dim DbCmd As MySqlCommand

            ' Setting ConnectionString parses the string at once. A malformed string throws here,
            ' and the Catch below turns that failure into a Nothing result instead of an
            ' exception.
            DbConn.ConnectionString = cnstr
            DbCmd = DbConn.CreateCommand
            DbCmd.CommandType = CommandType.Text

            Return DbCmd

        Catch ex As Exception
            ' Callers get Nothing rather than an exception when the command cannot be built, so
            ' they must test the result before using it.
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Creates an empty database named after rfc. This must happen before createtables, which
    ''' selects that name with USE. If a database with that name already exists, MySQL raises an
    ''' error, which is rethrown to the caller. rfc is ByRef but is not changed.
    ''' </summary>
    Public Shared Sub createdb(ByRef rfc As String)

        Try
            ' The name is placed inside backticks, and each backtick in it is doubled so it stays
            ' part of the identifier. For example, rfc AB`C becomes `AB``C`. The connection opens
            ' with the Database from gCnnString, so that login must succeed before CREATE DATABASE
            ' runs.
            mysqlcom("CREATE DATABASE `" & Replace(rfc, "`", "``") & "`;", gCnnString)
        Catch ex As Exception
            Throw
        End Try
    End Sub


#End Region

#Region "Funciones Sql"

    ''' <summary>
    ''' Builds the full schema inside the database named rfc, stores the first user, and gives that
    ''' user rights to every module. It sends 81 separate mysqlcom calls and reports progress in 36
    ''' steps on Form1.ProgressBar1. MySQL commits each DDL statement on its own, so if a step
    ''' fails, the earlier tables stay in place. No CREATE TABLE uses IF NOT EXISTS, so this must
    ''' run on a database that createdb has just made. The parameters usuario and pwd hide the
    ''' Shared fields of the same names.
    ''' </summary>
    Public Shared Sub createtables(ByRef rfc As String, ByRef usuario As String, ByRef pwd As String)
        Try
            ' The name is quoted once, with the same backtick doubling as in createdb, and reused
            ' in every USE below. As a result, the tables land in the same database that createdb
            ' created for the same rfc.
            Dim nombredb As String = "`" & Replace(rfc, "`", "``") & "`"

            ' Step numbers 1 to 36 are written straight to Value, and Maximum is fixed at 36.
            ' Adding a step means raising Maximum as well, because setting Value above Maximum
            ' throws ArgumentOutOfRangeException. The code runs on the calling thread, so the bar
            ' repaints only when the UI gets a chance to.
            Form1.ProgressBar1.Minimum = 0
            Form1.ProgressBar1.Maximum = 36
            Form1.ProgressBar1.Value = 1
            ' ag_base is first created with varchar time columns. Steps 29 and 30 then retype and
            ' rename them into appointment fields, so the final layout is the one after step 30,
            ' not the one here.
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE ag_base (" & _
                     " idag_base int(11) NOT NULL AUTO_INCREMENT," & _
                     " fecha varchar(45) DEFAULT NULL," & _
                     " horaini varchar(45) DEFAULT NULL," & _
                     " horafin varchar(45) DEFAULT NULL," & _
                     " fid_paciente varchar(45) DEFAULT NULL," & _
                     " nombre varchar(45) DEFAULT NULL," & _
                     " tipo varchar(45) DEFAULT NULL," & _
                     " confirma varchar(45) DEFAULT NULL," & _
                     " activo tinyint(4) DEFAULT NULL," & _
                     " cobrado tinyint(4) DEFAULT NULL," & _
                     " PRIMARY KEY (idag_base) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 2
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE cat_doctores (" & _
                     " idcat_doctores int(11) NOT NULL AUTO_INCREMENT," & _
                     " nombre varchar(150) DEFAULT NULL," & _
                     " especial varchar(150) DEFAULT NULL," & _
                     " PRIMARY KEY (idcat_doctores) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 3
            ' The weekday columns created here are only placeholders. Step 32 drops tiempo and
            ' domingo and renames the others into calendar settings.
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE cat_horario (" & _
                     " idcat_horario int(11) NOT NULL AUTO_INCREMENT," & _
                     " lunes varchar(45) DEFAULT NULL," & _
                     " martes varchar(45) DEFAULT NULL," & _
                     " miercoles varchar(45) DEFAULT NULL," & _
                     " jueves varchar(45) DEFAULT NULL," & _
                     " viernes varchar(45) DEFAULT NULL," & _
                     " sabado varchar(45) DEFAULT NULL," & _
                     " domingo varchar(45) DEFAULT NULL," & _
                     " tiempo varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idcat_horario) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 4
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE cat_minfo (" & _
                     " idcat_minfo int(11) NOT NULL AUTO_INCREMENT," & _
                     " nombre varchar(255) DEFAULT NULL," & _
                     " calle varchar(150) DEFAULT NULL," & _
                     " numext varchar(45) DEFAULT NULL," & _
                     " numint varchar(45) DEFAULT NULL," & _
                     " cp varchar(5) DEFAULT NULL," & _
                     " col varchar(150) DEFAULT NULL," & _
                     " cd varchar(150) DEFAULT NULL," & _
                     " estd varchar(150) DEFAULT NULL," & _
                     " pais varchar(45) DEFAULT NULL," & _
                     " Telefono varchar(45) DEFAULT NULL," & _
                     " email varchar(255) DEFAULT NULL," & _
                     " website varchar(255) DEFAULT NULL," & _
                     " logo mediumblob," & _
                     " cedula varchar(255) DEFAULT NULL," & _
                     " rfc varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idcat_minfo) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 5
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE cat_salas (" & _
                     " idcat_salas int(11) NOT NULL AUTO_INCREMENT," & _
                     " sala varchar(45) DEFAULT NULL," & _
                     " tipo varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idcat_salas) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            Form1.ProgressBar1.Value = 6
            ' fid_paciente here is an int. Step 33 renames it to paciente and turns it into
            ' varchar(255), and step 34 adds cita after suma.
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE fin_paciente (" & _
                     " idfin_paciente int(11) NOT NULL AUTO_INCREMENT," & _
                     " fid_paciente int(11) DEFAULT NULL," & _
                     " servicio text," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " pagado tinyint(4) DEFAULT NULL," & _
                     " suma double DEFAULT NULL," & _
                     " PRIMARY KEY (idfin_paciente) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 7
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE mt_tipouso (" & _
                     " idmt_tipouso int(11) NOT NULL AUTO_INCREMENT," & _
                     " tipouso varchar(45) DEFAULT NULL," & _
                     " licencia text," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " fini DATE NULL DEFAULT NULL," & _
                     " ffin DATE NULL DEFAULT NULL," & _
                     " modadd text," & _
                     " PRIMARY KEY (idmt_tipouso) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 8
            mysqlcom("USE " & nombredb & ";" & _
                     " CREATE TABLE p_antecedentes (" & _
                     " idantecedentes int(11) unsigned NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " npat text," & _
                     " pat text," & _
                     " fam text," & _
                     " qui text," & _
                     " gineco text," & _
                     " alergico text," & _
                     " perina text," & _
                     " notas text," & _
                     " PRIMARY KEY (idantecedentes) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 9
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_doc (" & _
                     " iddoc int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " decripcion varchar(45) DEFAULT NULL," & _
                     " doc longblob," & _
                     " tipodoc varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (iddoc) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 10
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_domicilio (" & _
                     " iddomicilio int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " calle varchar(255) DEFAULT NULL," & _
                     " numext varchar(45) DEFAULT NULL," & _
                     " numint varchar(45) DEFAULT NULL," & _
                     " cp varchar(5) DEFAULT NULL," & _
                     " col varchar(150) DEFAULT NULL," & _
                     " cd varchar(150) DEFAULT NULL," & _
                     " estd varchar(150) DEFAULT NULL," & _
                     " pais varchar(45) DEFAULT NULL," & _
                     " telecasa varchar(45) DEFAULT NULL," & _
                     " cel varchar(45) DEFAULT NULL," & _
                     " nextel varchar(45) DEFAULT NULL," & _
                     " teletrab varchar(45) DEFAULT NULL," & _
                     " email varchar(255) DEFAULT NULL," & _
                     " PRIMARY KEY (iddomicilio) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 11
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_emergencia ( " & _
                     " idemergencia int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " nombre varchar(100) DEFAULT NULL," & _
                     " telefono varchar(15) DEFAULT NULL," & _
                     " PRIMARY KEY (idemergencia) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 12
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_exp1 (" & _
                     " idexp1 int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " ta varchar(45) DEFAULT NULL," & _
                     " fc varchar(45) DEFAULT NULL," & _
                     " fr varchar(45) DEFAULT NULL," & _
                     " he text," & _
                     " temp varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idexp1) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 13
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_exp2 ( " & _
                     " idexp2 int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " peso varchar(45) DEFAULT NULL," & _
                     " segsup varchar(45) DEFAULT NULL," & _
                     " perisural varchar(45) DEFAULT NULL," & _
                     " estatura varchar(45) DEFAULT NULL," & _
                     " seginf varchar(45) DEFAULT NULL," & _
                     " peribraq varchar(45) DEFAULT NULL," & _
                     " braza varchar(45) DEFAULT NULL," & _
                     " extreminf varchar(45) DEFAULT NULL," & _
                     " periantero varchar(45) DEFAULT NULL," & _
                     " supercorp varchar(45) DEFAULT NULL," & _
                     " brazada varchar(45) DEFAULT NULL," & _
                     " periabdom varchar(45) DEFAULT NULL," & _
                     " peritorac varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idexp2) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 14
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_exp3 ( " & _
                     " idexp3 int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " sintoma text," & _
                     " observacion text," & _
                     " cie10 text," & _
                     " detdiag text," & _
                     " anota text," & _
                     " trata text," & _
                     " cirurgia tinyint(4) DEFAULT NULL," & _
                     " PRIMARY KEY (idexp3) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 15
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_imagen (" & _
                     " idimagen int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " decripcion varchar(45) DEFAULT NULL," & _
                     " imagen longblob," & _
                     " tipoimagen varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idimagen) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 16
            ' The two date columns are restated at step 24. Step 25 adds rfc after cbb. Step 26
            ' makes fechareg NOT NULL with now() as its default, so rows inserted without it get
            ' the insert time.
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_pacientes (" & _
                     " idpacientes int(11) NOT NULL AUTO_INCREMENT," & _
                     " nombre varchar(100) DEFAULT NULL," & _
                     " apmat varchar(45) DEFAULT NULL," & _
                     " appat varchar(45) DEFAULT NULL," & _
                     " ocupacion varchar(45) DEFAULT NULL," & _
                     " religion varchar(45) DEFAULT NULL," & _
                     " fechanac DATE NULL DEFAULT NULL," & _
                     " sexo varchar(45) DEFAULT NULL," & _
                     " tipopaciente varchar(45) DEFAULT NULL," & _
                     " altura varchar(45) DEFAULT NULL," & _
                     " peso varchar(45) DEFAULT NULL," & _
                     " estdcivil varchar(45) DEFAULT NULL," & _
                     " sangre varchar(45) DEFAULT NULL," & _
                     " aseguradora varchar(45) DEFAULT NULL," & _
                     " imagen longblob," & _
                     " fechareg TIMESTAMP NULL DEFAULT NULL," & _
                     " cbb blob," & _
                     " PRIMARY KEY (idpacientes) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 17
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE p_recetas (" & _
                     " idrecetas int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidpaciente int(11) DEFAULT NULL," & _
                     " medicamento text," & _
                     " dosis text," & _
                     " cantidad double DEFAULT NULL," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " PRIMARY KEY (idrecetas) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 18
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE u_derecho (" & _
                     " idu_derecho int(11) NOT NULL AUTO_INCREMENT," & _
                     " fidu_user int(11) DEFAULT NULL," & _
                     " modulo varchar(45) DEFAULT NULL," & _
                     " ag tinyint(4) DEFAULT NULL," & _
                     " gd tinyint(4) DEFAULT NULL," & _
                     " el tinyint(4) DEFAULT NULL," & _
                     " ed tinyint(4) DEFAULT NULL," & _
                     " abr tinyint(4) DEFAULT NULL," & _
                     " ficha varchar(45) DEFAULT NULL," & _
                     " tipo varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idu_derecho) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 19
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE u_lic (" & _
                     " idu_lic int(11) NOT NULL AUTO_INCREMENT," & _
                     " fecha DATE NULL DEFAULT NULL," & _
                     " tipouso varchar(45) DEFAULT NULL," & _
                     " rfc varchar(13) DEFAULT NULL," & _
                     " PRIMARY KEY (idu_lic) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 20
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE u_user (" & _
                     " idu_user int(11) NOT NULL AUTO_INCREMENT," & _
                     " nombre varchar(45) DEFAULT NULL," & _
                     " pwd varchar(45) DEFAULT NULL," & _
                     " tipo varchar(45) DEFAULT NULL," & _
                     " PRIMARY KEY (idu_user) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 21
            ' Like every table here, postales uses InnoDB with utf8 as the default character set.
            ' It stays as created, and no later step alters it.
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE postales ( id INT NOT NULL AUTO_INCREMENT," & _
                     " cp VARCHAR(5) NULL, col VARCHAR(255) NULL, cd VARCHAR(255) NULL," & _
                     " estd VARCHAR(100) NULL, pais VARCHAR(100) NULL," & _
                     " PRIMARY KEY (id) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            Form1.ProgressBar1.Value = 22
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE cat_medicamentos ( idmedicamento INT NOT NULL AUTO_INCREMENT," & _
                     " medicamento TEXT NULL," & _
                     " descripcion TEXT NULL, dosis TEXT NULL," & _
                     " cantidad DOUBLE NULL, " & _
                     " PRIMARY KEY (idmedicamento) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)

            '   *** Portar el administrador
            Form1.ProgressBar1.Value = 23
            ' Stores the first user as Administrador. Both values pass through
            ' MySqlHelper.EscapeString, so quotes or backslashes in them cannot end the SQL string
            ' literals. On the freshly created u_user table, this row takes the first
            ' AUTO_INCREMENT value. The rights rows at step 31 refer to that value as fidu_user 1.
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_user(nombre,pwd,tipo) values('" & MySqlHelper.EscapeString(usuario) & "','" & MySqlHelper.EscapeString(pwd) & "','Administrador') ", gCnnString)

            Form1.ProgressBar1.Value = 24
            ' Restates fechanac and fechareg with the same DATE and TIMESTAMP NULL definitions
            ' they were created with. Step 26 then redefines fechareg again.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE p_pacientes " & _
                     " CHANGE COLUMN fechanac fechanac DATE NULL DEFAULT NULL ," & _
                     " CHANGE COLUMN fechareg fechareg TIMESTAMP NULL DEFAULT NULL ;", gCnnString)

            Form1.ProgressBar1.Value = 25
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE p_pacientes " & _
                     " ADD COLUMN rfc VARCHAR(13) NULL AFTER cbb;", gCnnString)

            Form1.ProgressBar1.Value = 26
            ' The table is still empty at this point, so changing fechareg to NOT NULL has no
            ' existing NULL values to reject.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE p_pacientes " & _
                     " CHANGE COLUMN fechareg fechareg TIMESTAMP NOT NULL DEFAULT now() ;", gCnnString)

            Form1.ProgressBar1.Value = 27
            ' AFTER places pericefalico right behind peritorac, and pericrural right behind
            ' pericefalico. The second clause can refer to pericefalico because MySQL applies the
            ' ADD clauses of one ALTER in order.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE p_exp2 " & _
                     "  ADD COLUMN pericefalico VARCHAR(45) NULL AFTER peritorac, " & _
                     " ADD COLUMN pericrural VARCHAR(45) NULL AFTER pericefalico;", gCnnString)
            Form1.ProgressBar1.Value = 28
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE p_recetas " & _
                     " ADD COLUMN folio VARCHAR(45) NULL AFTER fecha;", gCnnString)

            Form1.ProgressBar1.Value = 29
            ' This retyping must come before step 30, which renames these same columns. Without
            ' it, step 30 would look for the original names in a different state. With an empty
            ' table, the type changes move no data.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE ag_base " & _
                     " CHANGE COLUMN fecha fecha DATE NULL DEFAULT NULL ," & _
                     " CHANGE COLUMN horaini horaini TIME NULL DEFAULT NULL ," & _
                     " CHANGE COLUMN horafin horafin TIME NULL DEFAULT NULL ," & _
                     " CHANGE COLUMN fid_paciente fid_paciente INT NULL DEFAULT NULL ;", gCnnString)

            Form1.ProgressBar1.Value = 30
            ' Drops three columns and renames the rest into id, Body, End, Location, Start,
            ' Subject and Properties. id becomes VARCHAR(50) NOT NULL. Because CHANGE COLUMN
            ' redefines the column without AUTO_INCREMENT, the key stays the primary key but is no
            ' longer auto-numbered, so callers must supply id values.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE ag_base " & _
                     " DROP COLUMN `cobrado`, " & _
                     " DROP COLUMN `activo`," & _
                     " DROP COLUMN `confirma`," & _
                     " CHANGE COLUMN `idag_base` `id` VARCHAR(50) NOT NULL , " & _
                     " CHANGE COLUMN `fecha` `Body` VARCHAR(255) NULL , " & _
                     " CHANGE COLUMN `horaini` `End` DATETIME NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `horafin` `Location` VARCHAR(255) NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `fid_paciente` `Start` DATETIME NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `nombre` `Subject` VARCHAR(255) NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `tipo` `Properties` VARCHAR(255) NULL DEFAULT NULL ;", gCnnString)

            Form1.ProgressBar1.Value = 31
            ' This is the first of 45 rights rows, all written while the bar shows step 31. Each
            ' row sets -1 in ag, gd, el, ed and abr, which is the integer VB gives True and fits
            ' the signed tinyint columns. fidu_user is 1 throughout, which ties every row to the
            ' user inserted at step 23.
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Usuarios','Usuarios',-1,-1,-1,-1,-1) ", gCnnString)
            ' For the Pacientes module, one row is stored per tipo. Each tab or area (Pacientes,
            ' Domicilio, Antecedentes, Expediente and so on) gets its own row, while other modules
            ' repeat the module name as tipo.
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Pacientes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Domicilio',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Antecedentes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Expediente',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Documentos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Imagenes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Contactos_Emergencia',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Citas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Recetas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Especialidad',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Pacientes','Impresiones',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Agenda','Agenda',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Cobros','Cobros',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Citas','Citas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Almacen','Almacen',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Compras','Compras',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Facturacion','Facturacion',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Recibos','Recibos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Reportes','Reportes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'EmailMarketing','EmailMarketing',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Agenda','Configuraciones_Agenda',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_MiInfo','Configuraciones_MiInfo',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Doctores','Configuraciones_Doctores',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Asistentes','Configuraciones_Asistentes',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Configuraciones_Salas','Configuraciones_Salas',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Medicamentos','Catalogos_Medicamentos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Enfermedades','Catalogos_Enfermedades',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Laboratorios','Catalogos_Laboratorios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_Aseguradoras','Catalogos_Aseguradoras',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Catalogos_CodigosPostales','Catalogos_CodigosPostales',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Compras_Proveedores','Compras_Proveedores',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Compras_Almacen','Compras_Almacen',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Pisos','Clinica_Pisos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Cuartos','Clinica_Cuartos',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Consultorios','Clinica_Consultorios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Laboratorios','Clinica_Laboratorios',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Therapias','Clinica_Therapias',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Farmacias','Clinica_Farmacias',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Clinica_Cirujias','Clinica_Cirujias',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Tablet_Android','Movil_Tablet_Android',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Tablet_Ipad','Movil_Tablet_Ipad',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Celular_Android','Movil_Celular_Android',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Celular_IPhone','Movil_Celular_IPhone',-1,-1,-1,-1,-1) ", gCnnString)
            mysqlcom("USE " & nombredb & ";" & _
                     "insert into u_derecho(fidu_user,modulo,tipo,ag,gd,el,ed,abr) values(1,'Movil_Celular_WindowsPhone','Movil_Celular_WindowsPhone',-1,-1,-1,-1,-1) ", gCnnString)

            Form1.ProgressBar1.Value = 32
            ' Drops tiempo and domingo, then renames the remaining weekday columns into
            ' HoraInicial, HoraFinal, CalInterval, PrimerHoraVisible, Recordar and Recordatorio
            ' with new types. The table has no rows, so turning varchar into DATETIME or TINYINT
            ' converts nothing.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE cat_horario " & _
                     " DROP COLUMN `tiempo`, " & _
                     " DROP COLUMN `domingo`," & _
                     " CHANGE COLUMN `lunes` `HoraInicial` DATETIME NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `martes` `HoraFinal` DATETIME NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `miercoles` `CalInterval` VARCHAR(45) NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `jueves` `PrimerHoraVisible` DATETIME NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `viernes` `Recordar` TINYINT NULL DEFAULT NULL , " & _
                     " CHANGE COLUMN `sabado` `Recordatorio` DATETIME NULL DEFAULT NULL ;", gCnnString)

            Form1.ProgressBar1.Value = 33
            ' Renames fid_paciente to paciente and widens it from int to VARCHAR(255). Any code
            ' reading this table after setup must use the new name.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE fin_paciente " & _
                     " CHANGE COLUMN `fid_paciente` `paciente` VARCHAR(255) NULL DEFAULT NULL ;", gCnnString)
            Form1.ProgressBar1.Value = 34
            ' This runs after step 33 but does not depend on it, because AFTER only places cita
            ' relative to suma.
            mysqlcom("USE " & nombredb & ";" & _
                     " ALTER TABLE fin_paciente " & _
                     " ADD COLUMN `cita` VARCHAR(100) NULL AFTER `suma`;", gCnnString)
            Form1.ProgressBar1.Value = 35
            ' cat_especial is created last, after all the alterations. It is not referenced by any
            ' step above.
            mysqlcom("USE " & nombredb & ";" & _
                     "CREATE TABLE cat_especial ( idcat_especial INT NOT NULL AUTO_INCREMENT," & _
                     " rfc VARCHAR(45) NULL, especialidad VARCHAR(255) NULL," & _
                     " PRIMARY KEY (idcat_especial) " & _
                     " ) ENGINE=InnoDB DEFAULT CHARSET=utf8;", gCnnString)
            ' This final step fills the bar to its Maximum of 36, and it is reached only if every
            ' earlier statement succeeded.
            Form1.ProgressBar1.Value = 36

        Catch ex As MySqlException
            ' Only MySqlException is caught, and it is rethrown unchanged. Other exceptions,
            ' including a ProgressBar range error, pass up without stopping here. In both cases
            ' the bar stays on the step where the failure happened.
            Throw
        End Try

    End Sub


#End Region

End Class
