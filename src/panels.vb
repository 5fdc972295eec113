''' <summary>
''' Hides or shows the ten step panels of the running wizard (Form1's default instance). The
''' designer parks every panel but pnl1 off to the right at a small size, so showing a panel puts
''' it where pnl1 stands, at pnl1's size (222, 6 and 630x378 before the form scales them).
''' </summary>
Module panels

    Private Sub mostrar(ByVal pnl As Panel)
        pnl.Bounds = Form1.pnl1.Bounds
        pnl.Visible = True
    End Sub

    Public Sub hd_pnl1()
        Form1.pnl1.Visible = False
    End Sub
    Public Sub hd_pnl2()
        Form1.pnltipoinst.Visible = False
    End Sub
    Public Sub hd_pnl3()
        Form1.pnlDB.Visible = False
    End Sub
    Public Sub hd_pnl4()
        Form1.pnlDP.Visible = False
    End Sub
    Public Sub hd_pnl5()
        Form1.pnlTV.Visible = False
    End Sub
    Public Sub hd_pnl6()
        Form1.pnlInstDB.Visible = False
    End Sub
    Public Sub hd_pnl7()
        Form1.pnlECE.Visible = False
    End Sub
    Public Sub hd_pnl8()
        Form1.pnlUserMediPaq.Visible = False
    End Sub
    Public Sub hd_pnl9()
        Form1.pnlMiRFC.Visible = False
    End Sub
    Public Sub hd_pnl10()
        Form1.pnlLicencia.Visible = False
    End Sub

    Public Sub sh_pnl1()
        mostrar(Form1.pnl1)
    End Sub
    Public Sub sh_pnl2()
        mostrar(Form1.pnltipoinst)
    End Sub
    Public Sub sh_pnl3()
        mostrar(Form1.pnlDB)
    End Sub
    Public Sub sh_pnl4()
        mostrar(Form1.pnlDP)
    End Sub
    Public Sub sh_pnl5()
        mostrar(Form1.pnlTV)
    End Sub
    Public Sub sh_pnl6()
        mostrar(Form1.pnlInstDB)
    End Sub
    Public Sub sh_pnl7()
        mostrar(Form1.pnlECE)
    End Sub
    Public Sub sh_pnl8()
        mostrar(Form1.pnlUserMediPaq)
    End Sub
    Public Sub sh_pnl9()
        mostrar(Form1.pnlMiRFC)
    End Sub
    Public Sub sh_pnl10()
        mostrar(Form1.pnlLicencia)
    End Sub

End Module
