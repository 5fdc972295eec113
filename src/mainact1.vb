''' <summary>
''' The download dialog. GetUpdateHistory.dl puts the address in txtFileName and the file in the
''' start folder in whereToSave, then shows it. Shown, it fetches the file with a progress bar,
''' hands it on and closes: with GetUpdateHistory.siinstalar set it runs the file and waits for it,
''' otherwise inst.instdif installs it by inst.tipoinst.
''' </summary>
Public Class mainact1
    Inherits System.Windows.Forms.Form

    Public directorio As String = ""
    Public whereToSave As String = ""
    Friend WithEvents txtFileName As TextBox
    Friend WithEvents ProgressBar1 As ProgressBar
    Private WithEvents descarga As System.Net.WebClient

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.txtFileName = New TextBox()
        Me.ProgressBar1 = New ProgressBar()
        Me.txtFileName.Location = New Point(12, 12)
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New Size(410, 20)
        Me.ProgressBar1.Location = New Point(12, 44)
        Me.ProgressBar1.Size = New Size(410, 23)
        Me.ClientSize = New Size(434, 80)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Descarga"
    End Sub

    Private Sub mainact1_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ProgressBar1.Value = 0
            descarga = New System.Net.WebClient
            descarga.DownloadFileAsync(New Uri(txtFileName.Text), whereToSave)
        End If
    End Sub

    Private Sub descarga_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles descarga.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub descarga_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles descarga.DownloadFileCompleted
        Try
            If e.Error IsNot Nothing Then
                MsgBox("No se pudo descargar " & txtFileName.Text & ": " & e.Error.Message)
            ElseIf GetUpdateHistory.siinstalar Then
                Process.Start(whereToSave).WaitForExit()
            Else
                inst.instdif(whereToSave, inst.tipoinst)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Close()
    End Sub
End Class
