' Inserts clinic details, a specialty and a licence row into a MySQL schema named by the rfc
' value. Each method builds one SQL string that starts with a USE statement and then an INSERT,
' and passes it to mysqlcom with gCnnString. The rfc value is quoted as an identifier, and every
' value is escaped with MySqlHelper.EscapeString.
Imports MySql.Data.MySqlClient
Public Class insertsDB

    Public Function regconsultorio(ByRef nombre As String, ByRef calle As String, ByRef ext As String, ByRef int As String, _
                                  ByRef cp As String, ByRef col As String, ByRef cd As String, ByRef estd As String, _
                                  ByRef pais As String, ByRef tele As String, ByRef mail As String, ByRef web As String, _
                                  ByRef logo As String, ByRef cedula As String, ByRef rfc As String) As Boolean
        Try
            ' Doubling backticks keeps the schema name quoted, so an rfc of a`b becomes `a``b`.
            mysqlcom("use `" & rfc.Replace("`", "``") & "`; insert into cat_minfo(nombre,calle,numext,numint,cp,col,cd,estd,pais,telefono,email,website, cedula,rfc) values('" & MySqlHelper.EscapeString(nombre) & "', '" & MySqlHelper.EscapeString(calle) & "', '" & MySqlHelper.EscapeString(ext) & "','" & MySqlHelper.EscapeString(int) & "', '" & MySqlHelper.EscapeString(cp) & "','" & MySqlHelper.EscapeString(col) & "', '" & MySqlHelper.EscapeString(cd) & "','" & MySqlHelper.EscapeString(estd) & "', '" & MySqlHelper.EscapeString(pais) & "','" & MySqlHelper.EscapeString(tele) & "', '" & MySqlHelper.EscapeString(mail) & "','" & MySqlHelper.EscapeString(web) & "', '" & MySqlHelper.EscapeString(cedula) & "', '" & MySqlHelper.EscapeString(rfc) & "') ", gCnnString)
            Return True
        Catch ex As Exception
            ' The exception detail is discarded, so callers only see False.
            Return False
        End Try

    End Function
    Public Function regespecialidad(ByRef especialidad As String, ByRef rfc As String) As Boolean
        Try
            ' The rfc is both the schema name and a stored column value.
            mysqlcom("use `" & rfc.Replace("`", "``") & "`;insert into cat_especial(rfc,especialidad) values('" & MySqlHelper.EscapeString(rfc) & "', '" & MySqlHelper.EscapeString(especialidad) & "') ", gCnnString)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Errors are swallowed, so callers cannot detect a failed insert.
    ''' </summary>
    Public Sub adlicnuevo(ByRef tipo As String, ByRef fecha As Date, ByRef rfc As String)
        Try
            ' The date is written in yyyy-MM-dd form, with no time part.
            mysqlcom("use `" & rfc.Replace("`", "``") & "`;insert into u_lic(fecha,tipouso,rfc) values('" & fecha.ToString("yyyy-MM-dd") & "','" & MySqlHelper.EscapeString(tipo) & "','" & MySqlHelper.EscapeString(rfc) & "')", gCnnString)
        Catch ex As Exception
        End Try
    End Sub

End Class
