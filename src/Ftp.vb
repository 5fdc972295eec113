''' <summary>
''' The licence FTP drop: keeps the server and its credentials and hands each upload to miFTP, the
''' same upload that prepararLic uses.
''' </summary>
Public Class Ftp
    Public Const ftpservermisoft As String = "ftp://licencias.example"
    Public Const ftpusermisoft As String = "<FTP_USER>"
    Public Const ftppassmisoft As String = "<FTP_PASSWORD>"

    Private servidor As String
    Private usuario As String
    Private contrasena As String

    Public Sub New(ByVal servidor As String, ByVal usuario As String, ByVal contrasena As String)
        Me.servidor = servidor
        Me.usuario = usuario
        Me.contrasena = contrasena
    End Sub

    ''' <summary>
    ''' Uploads fichero under the file name of destino, in carpeta on the server.
    ''' </summary>
    Public Function subirFichero(ByVal fichero As String, ByVal destino As String, ByVal carpeta As String) As Boolean
        Dim subida As New miFTP
        Return subida.UploadFileToFtp(fichero, servidor, usuario, contrasena, carpeta & "/" & IO.Path.GetFileName(destino))
    End Function
End Class
