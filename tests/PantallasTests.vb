''' <summary>The screens Parámetros and Max-Min-Acumulados, opened from Principal's menu.</summary>
Public Class PantallasTests
    Inherits Prueba

    <Fact>
    Public Sub ParametrosCargaLosParejasYGuarda()
        ' Written through the slash form of the Ini path, as Prueba does. The paths mix "/" and
        ' "\" to check that both come back unchanged.
        File.WriteAllLines(Ini.Replace("\", "/"), {"[settings]", "Programa=CU", "StarMeteoclimatic=S", "FicheroEasyweather=/datos/realtime.txt",
            "Intervalo=600", "CODEstacion=ESTPRUEBA", "Firma=firma01", "log=D", "PromedioCumulus=S", "FicheroGeneracion=/datos\informe.txt"})
        Dim parametros As Parametros = WindowsApplication1.My.Forms.Parametros
        Principal.ParametrosToolStripMenuItem.PerformClick()

        Assert.Equal({"/datos/realtime.txt", "600", "ESTPRUEBA", "firma01", "/datos\informe.txt"},
                     {parametros.txtFicheroEasyWeather.Text, parametros.txtIntervalo.Text, parametros.txtEstacion.Text, parametros.txtFirma.Text, parametros.txtFicheroGenerado.Text})
        ' CU, log D, StarMeteoclimatic=S and PromedioCumulus=S are checked. The interval box is
        ' enabled only while chkST is unchecked.
        Assert.Equal({True, False, True, False, True, True, False},
                     {parametros.chkCU.Checked, parametros.chkEW.Checked, parametros.chklogd.Checked, parametros.chklogs.Checked, parametros.chkST.Checked, parametros.chkcu19.Checked, parametros.txtIntervalo.Enabled})
        ' With CU chosen, the file label asks for realtime.txt.
        Assert.Equal("Ubicación del fichero realtime.txt", parametros.Label1.Text)

        ' Each browse button opens a dialog that CerrarMensajes cancels. A cancelled dialog must
        ' leave the paths as they were.
        CerrarMensajes("DialogForm")
        parametros.btubeasyweather.PerformClick()
        CerrarMensajes("DialogForm")
        parametros.btub.PerformClick()
        Assert.Equal({"/datos/realtime.txt", "/datos\informe.txt"}, {parametros.txtFicheroEasyWeather.Text, parametros.txtFicheroGenerado.Text})

        ' Unchecking CU checks EW, and unchecking logd checks logs, so each pair acts as a single
        ' choice.
        parametros.chkCU.Checked = False
        parametros.chklogd.Checked = False
        parametros.chkST.Checked = False
        Assert.True(parametros.txtIntervalo.Enabled)
        parametros.chkST.Checked = True
        parametros.chkcu19.Checked = False
        parametros.txtEstacion.Text = "ESTNUEVA"
        Assert.Equal({True, True, False}, {parametros.chkEW.Checked, parametros.chklogs.Checked, parametros.txtIntervalo.Enabled})
        ' Saving shows a message box, and the timer closes it.
        CerrarMensajes()
        parametros.btGuardar.PerformClick()

        Assert.False(parametros.Visible)
        ' Intervalo is expected back as 900, although the box showed 600 and was never edited.
        Assert.Equal({"EW", "S", "N", "S", "900", "ESTNUEVA", "/datos/realtime.txt", "/datos\informe.txt"},
                     {"Programa", "log", "PromedioCumulus", "StarMeteoclimatic", "Intervalo", "CODEstacion", "FicheroEasyweather", "FicheroGeneracion"}.Select(Function(clave) GetIniSetting(clave, Ini, "settings")))
    End Sub

    <Fact>
    Public Sub MaxMinAcumuladosMuestraGuardaYCancela()
        ' Values set in the shared variables are expected to appear in the screen's boxes.
        DiaActual = "10" : DiaTempMax = "12.5" : MesLluvia = "20.4" : AñoRacha = "9.0"
        Principal.MaximosAcumuladosToolStripMenuItem.PerformClick()
        Dim pantalla As acumulado = WindowsApplication1.My.Forms.acumulado
        Assert.Equal({"10", "12.5", "20.4", "9.0"}, {pantalla.txtdia.Text, pantalla.txtDiaTempMax.Text, pantalla.txtMesLluvia.Text, pantalla.txtAñoRacha.Text})

        pantalla.txtDiaTempMax.Text = "30.0"
        pantalla.txtMesLluvia.Text = "21.0"
        pantalla.btGuardar.PerformClick()
        ' Guardar copies the boxes into the shared variables and into Acumulados. The untouched
        ' yearly gust is saved under the key AñoRachaViento.
        Assert.Equal({"30.0", "21.0", "30.0", "21.0", "9.0"}, {DiaTempMax, MesLluvia, Acumulado("DiaTempMax"), Acumulado("MesLluvia"), Acumulado("AñoRachaViento")})

        Principal.MaximosAcumuladosToolStripMenuItem.PerformClick()
        pantalla = WindowsApplication1.My.Forms.acumulado
        pantalla.txtDiaTempMax.Text = "40.0"
        ' Salir drops the edit, so both the variable and the file keep 30.0.
        pantalla.btSalir.PerformClick()
        Assert.Equal({"30.0", "30.0"}, {DiaTempMax, Acumulado("DiaTempMax")})
    End Sub
End Class
