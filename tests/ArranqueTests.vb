''' <summary>Start-up of the main form and the About form.</summary>
Public Class ArranqueTests
    Inherits Prueba

    ''' <summary>
    ''' Runs once for each program code, pairing the code written to the settings with the label
    ''' Principal is expected to show for it.
    ''' </summary>
    <Theory>
    <InlineData("EW", "Easy Weather")>
    <InlineData("CU", "Cumulus")>
    Public Sub ArrancaConTodosLosParametros(ByVal programa As String, ByVal rotulo As String)
        ' Every setting is filled in, but the station file named does not exist; start-up is still
        ' expected to finish and start the timer.
        EscribirIni(programa, "N", Path.Combine(Carpeta, "falta.dat"))

        Principal.Show()

        Assert.Equal(rotulo, Principal.lblPrograma.Text)
        ' Start-up is expected to stamp today's day, month and year into Acumulados and leave the
        ' day's extremes empty, because Prueba cleared them and no reading has run.
        Assert.Equal(Format(Now, "dd"), Acumulado("DiaActual"))
        Assert.Equal(Format(Now, "MM"), Acumulado("MesActual"))
        Assert.Equal(Format(Now, "yyyy"), Acumulado("AñoActual"))
        Assert.Equal("", Acumulado("DiaTempMax"))
        Assert.True(Principal.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub UnParametroEnBlancoNoArranca()
        ' An empty station-file path counts as a missing parameter, so the timer is expected to
        ' stay off.
        EscribirIni("EW", "N", "")

        Principal.Show()

        Assert.Contains(" - FALTAN DEFINIR ALGUNOS PARAMETROS", Principal.LOG.Lines(0))
        Assert.False(Principal.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub SinFicheroCadaMensajeEnSuLinea()
        ' Prueba deletes Configuracion.ini, so this start-up has no settings at all and is
        ' expected to write its two warnings as separate log lines.
        Principal.Show()

        Assert.EndsWith(" - FALTAN DEFINIR TODOS LOS PARAMETROS", Principal.LOG.Lines(0))
        Assert.EndsWith(" - Definalos en el menú paremetros", Principal.LOG.Lines(1))
        Assert.False(Principal.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub VentanaYMenus()
        Principal.Show()
        ' At a form height of 600 the log box is expected to be 480 high, leaving 120 pixels for
        ' the rest of the form.
        Principal.Height = 600
        Assert.Equal(480, Principal.LOG.Height)

        Principal.AcercaDeToolStripMenuItem.PerformClick()
        ' Reads the default instance from My.Forms, which is the one the menu opened.
        Dim acerca As About = WindowsApplication1.My.Forms.About
        Assert.True(acerca.Visible)
        Assert.Equal("Generación Fichero Meteoclimatic", acerca.lblTitulo.Text)
        Assert.Contains(GetType(About).Assembly.GetName().Version.ToString(), acerca.lblVersion.Text)
        acerca.btAceptar.PerformClick()
        Assert.False(acerca.Visible)

        Principal.SalirToolStripMenuItem.PerformClick()
        ' Exit counts as done when the form is either disposed or only hidden.
        Assert.True(Principal.IsDisposed OrElse Not Principal.Visible)
    End Sub
End Class
