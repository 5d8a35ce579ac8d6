''' <summary>
''' A form for viewing and editing the stored daily, monthly and yearly weather extremes and totals:
''' maximum and minimum temperature, humidity and pressure, rain and wind gust, plus a wind value
''' for the day only. On load it copies the current values from the funcions members into the text
''' boxes. Saving writes every box to the Acumulados section of Configuracion.ini, then copies the
''' same text back into the funcions members and closes. Exiting closes without touching either
''' store, so edits are lost.
''' </summary>
Public Class acumulado

    Private Sub acumulado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Values are shown as text exactly as held by funcions, with no formatting or validation,
        ' so whatever is typed is what gets saved.
        txtdia.Text = funcions.DiaActual
        txtDiaTempMax.Text = funcions.DiaTempMax
        txtDiaTempMin.Text = funcions.DiaTempMin
        txtDiaHumMax.Text = funcions.DiaHumMax
        txtDiaHumMin.Text = funcions.DiaHumMin
        txtDiaPresMax.Text = funcions.DiaPresMax
        txtDiaPresMin.Text = funcions.DiaPresMin
        txtDiaLluvia.Text = funcions.DiaLluvia
        txtDiaRacha.Text = funcions.DiaRacha
        txtDiaViento.Text = funcions.DiaViento
        txtMes.Text = funcions.MesActual
        txtMesTempMax.Text = funcions.MesTempMax
        txtMesTempMin.Text = funcions.MesTempMin
        txtMesHumMax.Text = funcions.MesHumMax
        txtMesHumMin.Text = funcions.MesHumMin
        txtMesPresMax.Text = funcions.MesPresMax
        txtMesPresMin.Text = funcions.MesPresMin
        txtMesLluvia.Text = funcions.MesLluvia
        txtMesRacha.Text = funcions.MesRacha
        txtAño.Text = funcions.AñoActual
        txtAñoTempMax.Text = funcions.AñoTempMax
        txtAñoTempMin.Text = funcions.AñoTempMin
        txtAñoHumMax.Text = funcions.AñoHumMax
        txtAñoHumMin.Text = funcions.AñoHumMin
        txtAñoPresMax.Text = funcions.AñoPresMax
        txtAñoPresMin.Text = funcions.AñoPresMin
        txtAñoLluvia.Text = funcions.AñoLluvia
        txtAñoRacha.Text = funcions.AñoRacha
    End Sub

    Private Sub btSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalir.Click
        ' Closes without saving; neither the ini file nor the funcions members change.
        Me.Close()
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        ' The settings file sits in the application's startup folder, so the same path serves
        ' every save no matter the current working directory.
        Dim sFich As String = Application.StartupPath + "\Configuracion.ini"


        ' Every key goes to the Acumulados section; each key name must match the one used when the
        ' file is read back, or that value will not round-trip.
        funcions.SetIniSettings("DiaActual", txtdia.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaTempMax", txtDiaTempMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaTempMin", txtDiaTempMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaHumMax", txtDiaHumMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaHumMin", txtDiaHumMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaPresMax", txtDiaPresMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaPresMin", txtDiaPresMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaLluvia", txtDiaLluvia.Text, sFich, "Acumulados")
        funcions.SetIniSettings("DiaViento", txtDiaViento.Text, sFich, "Acumulados")
        ' The gust keys end in RachaViento even though the matching funcions members are named
        ' Racha, here and for the month and year.
        funcions.SetIniSettings("DiaRachaViento", txtDiaRacha.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesActual", txtMes.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesTempMax", txtMesTempMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesTempMin", txtMesTempMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesHumMax", txtMesHumMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesHumMin", txtMesHumMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesPresMax", txtMesPresMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesPresMin", txtMesPresMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesRachaViento", txtMesRacha.Text, sFich, "Acumulados")
        funcions.SetIniSettings("MesLluvia", txtMesLluvia.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoActual", txtAño.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoTempMax", txtAñoTempMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoTempMin", txtAñoTempMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoHumMax", txtAñoHumMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoHumMin", txtAñoHumMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoPresMax", txtAñoPresMax.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoPresMin", txtAñoPresMin.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoLluvia", txtAñoLluvia.Text, sFich, "Acumulados")
        funcions.SetIniSettings("AñoRachaViento", txtAñoRacha.Text, sFich, "Acumulados")

        ' The in-memory values are updated only after all ini writes have run; if a write throws,
        ' the lines below never execute, the form stays open and funcions keeps its old values,
        ' though earlier keys may already be written.
        funcions.DiaActual = txtdia.Text
        funcions.DiaTempMax = txtDiaTempMax.Text
        funcions.DiaTempMin = txtDiaTempMin.Text
        funcions.DiaHumMax = txtDiaHumMax.Text
        funcions.DiaHumMin = txtDiaHumMin.Text
        funcions.DiaPresMax = txtDiaPresMax.Text
        funcions.DiaPresMin = txtDiaPresMin.Text
        funcions.DiaLluvia = txtDiaLluvia.Text
        funcions.DiaViento = txtDiaViento.Text
        funcions.DiaRacha = txtDiaRacha.Text
        funcions.MesActual = txtMes.Text
        funcions.MesTempMax = txtMesTempMax.Text
        funcions.MesTempMin = txtMesTempMin.Text
        funcions.MesHumMax = txtMesHumMax.Text
        funcions.MesHumMin = txtMesHumMin.Text
        funcions.MesPresMax = txtMesPresMax.Text
        funcions.MesPresMin = txtMesPresMin.Text
        funcions.MesLluvia = txtMesLluvia.Text
        funcions.MesRacha = txtMesRacha.Text
        funcions.AñoActual = txtAño.Text
        funcions.AñoTempMax = txtAñoTempMax.Text
        funcions.AñoTempMin = txtAñoTempMin.Text
        funcions.AñoHumMax = txtAñoHumMax.Text
        funcions.AñoHumMin = txtAñoHumMin.Text
        funcions.AñoPresMax = txtAñoPresMax.Text
        funcions.AñoPresMin = txtAñoPresMin.Text
        funcions.AñoLluvia = txtAñoLluvia.Text
        funcions.AñoRacha = txtAñoRacha.Text
        ' Closing comes last, so the form stays open if any step above fails.
        Me.Close()
    End Sub
End Class
