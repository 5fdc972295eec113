' Runs when the form loads: it picks a logo and window title from settings flags, calls the hd_pnl
' and sh_pnl1 routines, clears Label9, resets mistep to zero, and prints two .NET 4 values after
' GetUpdateHistory.Main.
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports System.Security.Principal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private WithEvents txtestd As System.Windows.Forms.TextBox

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flags are tested in order, so if several are true, the first one decides the image
        ' and title.
        If My.Settings.Galteza = True Then
            Me.PictureBox9.Image = My.Resources.mpIxvorix
            Me.Text = "Instalador de MediPaq de Grupo Ixvorix"
        ElseIf My.Settings.Mivilio = True Then
            Me.PictureBox9.Image = My.Resources.mp1
            Me.Text = "Instalador de MediPaq de Bririno Software"
        ElseIf My.Settings.Quarevel = True Then
        End If

        hd_pnl2()
        hd_pnl3()
        hd_pnl4()
        hd_pnl5()
        hd_pnl6()
        hd_pnl7()
        hd_pnl8()
        hd_pnl9()
        hd_pnl10()

        sh_pnl1()
        Me.Button2.Enabled = False

        Label9.Text = ""

        mistep = 0

        ' Main runs before NetVersion4client and NetVersion4full are read.
        GetUpdateHistory.Main()

        Debug.Print(".NET4 Cliente: " & GetUpdateHistory.NetVersion4client)
        Debug.Print(".NET4 Full: " & GetUpdateHistory.NetVersion4full)

        Try

        Catch ex As Exception

        End Try

    End Sub
End Class
