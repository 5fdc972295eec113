Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "XML"
    ''' <summary>
    ''' Writes one Cliente element whose children always come in the same fixed order, into a writer
    ''' the caller has already opened and will close. The values come from the form's current text;
    ''' host, usuario and pwdmysql pass through crypt.Encrypt and the rest are written as plain
    ''' text, so whatever reads this file must decrypt exactly those three with the same crypt.
    ''' </summary>
    Private Sub createNode(ByVal writer As Xml.XmlTextWriter)

        ' An exception stops writing at the failing element and is discarded here, so the caller
        ' is not told.
        Try
            Dim cifrador As New crypt
            writer.WriteStartElement("Cliente")
            writer.WriteStartElement("rfc")
            writer.WriteString(txtRFC.Text)
            writer.WriteEndElement()
            writer.WriteStartElement("tipolicencia")
            writer.WriteString(lbltipo.Text)
            writer.WriteEndElement()
            writer.WriteStartElement("fecha")
            writer.WriteString(lblfecha.Text)
            writer.WriteEndElement()
            writer.WriteStartElement("lic")
            writer.WriteString(txtlic.Text)
            writer.WriteEndElement()
            writer.WriteStartElement("email")
            writer.WriteString(txtemail.Text)
            writer.WriteEndElement()
            writer.WriteStartElement("host")
            writer.WriteString(cifrador.Encrypt(TextBox1.Text))
            writer.WriteEndElement()
            writer.WriteStartElement("bdd")
            ' bdd receives the RFC text again, so the database name written always equals the RFC.
            writer.WriteString(txtRFC.Text)
            writer.WriteEndElement()
            writer.WriteStartElement("usuario")
            writer.WriteString(cifrador.Encrypt(txtusuario.Text))
            writer.WriteEndElement()
            writer.WriteStartElement("pwdmysql")
            writer.WriteString(cifrador.Encrypt(txtcontra.Text))
            writer.WriteEndElement()
            writer.WriteStartElement("Autoridad")
            writer.WriteString("Empresa Ejemplo")
            writer.WriteEndElement()
            writer.WriteStartElement("creadopor")
            writer.WriteString("Autor Ejemplo")
            writer.WriteEndElement()
            writer.WriteStartElement("fechacreacion")
            ' Now is turned into text by Visual Basic's implicit conversion, so its format follows
            ' the current culture.
            writer.WriteString(Now)
            writer.WriteEndElement()
            writer.WriteStartElement("banner")
            writer.WriteString("http://www.proveedor.example")
            writer.WriteEndElement()
            ' Closes Cliente; each start call above is paired with an end call before this one.
            writer.WriteEndElement()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Mail"

    ''' <summary>
    ''' Builds a registration notice from the form's current field values and sends it through SMTP
    ''' on port 587 with SSL enabled.
    ''' </summary>
    Private Sub mandarmailregistro()
        Try
            Dim mail As New System.Net.Mail.SmtpClient
            Dim correo As System.Net.Mail.MailMessage
            mail.Credentials = New Net.NetworkCredential("registro@proveedor.example", "SMTP_PASSWORD_PLACEHOLDER")
            mail.Host = "smtp.zoho.com"
            mail.Port = 587
            mail.EnableSsl = True
            correo = New System.Net.Mail.MailMessage
            correo.From = New System.Net.Mail.MailAddress("registro@proveedor.example")
            correo.To.Add("socios@proveedor.example")
            correo.Subject = "MediPaq - Registro nuevo de MediPaq"
            ' Each field's text is inserted as typed, so an empty field gives an empty value after
            ' its label.
            correo.Body = "Estimado Socios," & vbNewLine & _
                          "nuestro Cliente realizo un registro nuevo," & vbNewLine & _
                          "Su RFC es la seguiente: " & txtRFC.Text & " y el Consultorio es: " & txtnombre.Text & _
                          vbNewLine & vbNewLine & "Su registro es por : " & ComboBox3.Text & _
                          vbNewLine & "Su especialidad es : " & cmbespecialidad.Text & _
                          vbNewLine & "Su Ciudad es : " & txtCiudad.Text & _
                          vbNewLine & "Su Telefono es : " & txtTelefono.Text & vbNewLine & _
                          "Su email es : " & txtemail.Text & vbNewLine & _
                          "Empresa Ejemplo" & vbNewLine & _
                          "su Proveedor confiable"
            ' Send is synchronous, so the form waits here until the server answers or the send
            ' fails.
            mail.Send(correo)
        Catch ex As System.Net.Mail.SmtpException
            ' Only SmtpException is caught and shown; other exceptions, such as a malformed
            ' address when the message is built, reach the caller.
            MsgBox(ex.ToString)
        End Try

    End Sub

#End Region

End Class
