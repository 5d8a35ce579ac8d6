''' <summary>
''' Main window: on load it reads settings and stored daily, monthly and yearly records from
''' Configuracion.ini in the startup folder, then starts Timer1 to drive periodic work. The settings
''' land in shared variables that Timer1_Tick and the reading and sending routines use later, so
''' Principal_Load must finish without jumping to done before the timer does anything. Each tick
''' refreshes the clock and lowers the countdown shown in lblContador. When it reaches zero, the
''' program either reads station data or, in Meteoclimatic mode, reads and sends only inside a
''' quarter-hour window. The menu items open the other forms and the help file.
''' </summary>
Public Class Principal

    Private Sub ParametrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParametrosToolStripMenuItem.Click
        Parametros.Show()

    End Sub

    Private Sub Principal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fichero As String
        ' The path is built by plain concatenation, so the ini file must sit directly in the
        ' executable's folder.
        fichero = Application.StartupPath + "\Configuracion.ini"
        lblDiaHora.Text = Format(My.Computer.Clock.LocalTime, "dd/MM/yyyy HH:mm:ss")
        If My.Computer.FileSystem.FileExists(fichero) Then
            ' Each call passes key, file and section; the values go into shared variables that the
            ' reading and sending routines and Timer1_Tick read later.
            Programa = GetIniSetting("Programa", fichero, "settings")
            EnvioSM = GetIniSetting("StarMeteoclimatic", fichero, "settings")
            FicheroEasyWeather = GetIniSetting("FicheroEasyweather", fichero, "settings")
            Intervalo = GetIniSetting("Intervalo", fichero, "settings")
            Estacion = GetIniSetting("CODEstacion", fichero, "settings")
            Firma = GetIniSetting("Firma", fichero, "settings")
            ' A log value of "D" turns on the extra green progress messages; neither this setting
            ' nor PromedioCumulus is among the required values checked below.
            tipolog = funcions.GetIniSetting("log", fichero, "settings")
            PromedioCumulus = funcions.GetIniSetting("PromedioCumulus", fichero, "settings")

            FicheroGenerado = GetIniSetting("FicheroGeneracion", fichero, "settings")
            ' Keeps FicheroGenerado up to the first backslash found at or after position Len-21,
            ' then appends the module name. For "C:\meteo\salida\datos.txt" (25 characters) the
            ' search starts at 4, finds "\" at 9 and gives "C:\meteo\moduloenvio.exe". Math.Max
            ' keeps the start at 1 or more for short paths, since InStr rejects a start below 1.
            ' If no backslash is found, InStr returns 0 and the result is just "moduloenvio.exe".
            FicheroModuloEnvio = Mid(FicheroGenerado, 1, InStr(Math.Max(1, Len(FicheroGenerado) - 21), FicheroGenerado, "\")) + "moduloenvio.exe"
            ' Any blank required setting stops startup: the messages are shown and done leaves
            ' Timer1 off, so nothing is read or sent.
            If Trim(FicheroEasyWeather) = "" Or Trim(Programa) = "" Or Trim(EnvioSM) = "" Or Trim(Intervalo) = "" Or Trim(Estacion) = "" Or Trim(FicheroGenerado) = "" Or Trim(Firma) = "" Then
                funcions.missatge("FALTAN DEFINIR ALGUNOS PARAMETROS", Color.Red)
                funcions.missatge("Definalos en el menú paremetros", Color.Blue)
                GoTo done

            End If
            ' Only the codes "EW" and "CU" are recognised; any other value leaves the label as
            ' designed and later no reading routine runs.
            If Programa = "EW" Then
                lblPrograma.Text = "Easy Weather"
            End If
            If Programa = "CU" Then
                lblPrograma.Text = "Cumulus"

            End If
            ' GetIniSetting returns "NOT_FOUND" for a missing key; on a first run the key is
            ' created in Acumulados and seeded with the current two-digit day, for example "07".
            DiaActual = GetIniSetting("DiaActual", fichero, "Acumulados")
            If DiaActual = "NOT_FOUND" Then
                SetIniSettings("DiaActual", Format(My.Computer.Clock.LocalTime, "dd"), fichero, "Acumulados")
                DiaActual = Format(My.Computer.Clock.LocalTime, "dd")
            End If
            ' Every missing record key below is written as an empty string, so the records start
            ' with no value rather than a number.
            DiaTempMax = GetIniSetting("DiaTempMax", fichero, "Acumulados")
            If DiaTempMax = "NOT_FOUND" Then
                SetIniSettings("DiaTempMax", "", fichero, "Acumulados")
                DiaTempMax = ""
            End If
            DiaTempMin = GetIniSetting("DiaTempMin", fichero, "Acumulados")
            If DiaTempMin = "NOT_FOUND" Then
                SetIniSettings("DiaTempMin", "", fichero, "Acumulados")
                DiaTempMin = ""
            End If
            DiaHumMax = GetIniSetting("DiaHumMax", fichero, "Acumulados")
            If DiaHumMax = "NOT_FOUND" Then
                SetIniSettings("DiaHumMax", "", fichero, "Acumulados")
                DiaHumMax = ""
            End If
            DiaHumMin = GetIniSetting("DiaHumMin", fichero, "Acumulados")
            If DiaHumMin = "NOT_FOUND" Then
                SetIniSettings("DiaHumMin", "", fichero, "Acumulados")
                DiaHumMin = ""
            End If
            DiaPresMax = GetIniSetting("DiaPresMax", fichero, "Acumulados")
            If DiaPresMax = "NOT_FOUND" Then
                SetIniSettings("DiaPresMax", "", fichero, "Acumulados")
                DiaPresMax = ""
            End If
            DiaPresMin = GetIniSetting("DiaPresMin", fichero, "Acumulados")
            If DiaPresMin = "NOT_FOUND" Then
                SetIniSettings("DiaPresMin", "", fichero, "Acumulados")
                DiaPresMin = ""
            End If
            DiaLluvia = GetIniSetting("DiaLluvia", fichero, "Acumulados")
            If DiaLluvia = "NOT_FOUND" Then
                SetIniSettings("DiaLluvia", "", fichero, "Acumulados")
                DiaLluvia = ""
            End If
            DiaViento = GetIniSetting("DiaViento", fichero, "Acumulados")
            If DiaViento = "NOT_FOUND" Then
                SetIniSettings("DiaViento", "", fichero, "Acumulados")
                DiaViento = ""
            End If
            DiaRacha = GetIniSetting("DiaRachaViento", fichero, "Acumulados")
            If DiaRacha = "NOT_FOUND" Then
                SetIniSettings("DiaRachaViento", "", fichero, "Acumulados")
                DiaRacha = ""
            End If
            ' The month is seeded as two digits ("MM"), matching the format used for the day.
            MesActual = GetIniSetting("MesActual", fichero, "Acumulados")
            If MesActual = "NOT_FOUND" Then
                SetIniSettings("MesActual", Format(My.Computer.Clock.LocalTime, "MM"), fichero, "Acumulados")
                MesActual = Format(My.Computer.Clock.LocalTime, "MM")
            End If
            MesTempMax = GetIniSetting("MesTempMax", fichero, "Acumulados")
            If MesTempMax = "NOT_FOUND" Then
                SetIniSettings("MesTempMax", "", fichero, "Acumulados")
                MesTempMax = ""
            End If
            MesTempMin = GetIniSetting("MesTempMin", fichero, "Acumulados")
            If MesTempMin = "NOT_FOUND" Then
                SetIniSettings("MesTempMin", "", fichero, "Acumulados")
                MesTempMin = ""
            End If
            MesHumMax = GetIniSetting("MesHumMax", fichero, "Acumulados")
            If MesHumMax = "NOT_FOUND" Then
                SetIniSettings("MesHumMax", "", fichero, "Acumulados")
                MesHumMax = ""
            End If
            MesHumMin = GetIniSetting("MesHumMin", fichero, "Acumulados")
            If MesHumMin = "NOT_FOUND" Then
                SetIniSettings("MesHumMin", "", fichero, "Acumulados")
                MesHumMin = ""
            End If
            MesPresMax = GetIniSetting("MesPresMax", fichero, "Acumulados")
            If MesPresMax = "NOT_FOUND" Then
                SetIniSettings("MesPresMax", "", fichero, "Acumulados")
                MesPresMax = ""
            End If
            MesPresMin = GetIniSetting("MesPresMin", fichero, "Acumulados")
            If MesPresMin = "NOT_FOUND" Then
                SetIniSettings("MesPresMin", "", fichero, "Acumulados")
                MesPresMin = ""
            End If
            MesLluvia = GetIniSetting("MesLluvia", fichero, "Acumulados")
            If MesLluvia = "NOT_FOUND" Then
                SetIniSettings("MesLluvia", "", fichero, "Acumulados")
                MesLluvia = ""
            End If
            MesRacha = GetIniSetting("MesRachaViento", fichero, "Acumulados")
            If MesRacha = "NOT_FOUND" Then
                SetIniSettings("MesRachaViento", "", fichero, "Acumulados")
                MesRacha = ""
            End If
            ' The year is seeded with four digits ("yyyy").
            AñoActual = GetIniSetting("AñoActual", fichero, "Acumulados")
            If AñoActual = "NOT_FOUND" Then
                SetIniSettings("AñoActual", Format(My.Computer.Clock.LocalTime, "yyyy"), fichero, "Acumulados")
                AñoActual = Format(My.Computer.Clock.LocalTime, "yyyy")
            End If
            AñoTempMax = GetIniSetting("AñoTempMax", fichero, "Acumulados")
            If AñoTempMax = "NOT_FOUND" Then
                SetIniSettings("AñoTempMax", "", fichero, "Acumulados")
                AñoTempMax = ""
            End If
            AñoTempMin = GetIniSetting("AñoTempMin", fichero, "Acumulados")
            If AñoTempMin = "NOT_FOUND" Then
                SetIniSettings("AñoTempMin", "", fichero, "Acumulados")
                AñoTempMin = ""
            End If
            AñoHumMax = GetIniSetting("AñoHumMax", fichero, "Acumulados")
            If AñoHumMax = "NOT_FOUND" Then
                SetIniSettings("AñoHumMax", "", fichero, "Acumulados")
                AñoHumMax = ""
            End If
            AñoHumMin = GetIniSetting("AñoHumMin", fichero, "Acumulados")
            If AñoHumMin = "NOT_FOUND" Then
                SetIniSettings("AñoHumMin", "", fichero, "Acumulados")
                AñoHumMin = ""
            End If
            AñoPresMax = GetIniSetting("AñoPresMax", fichero, "Acumulados")
            If AñoPresMax = "NOT_FOUND" Then
                SetIniSettings("AñoPresMax", "", fichero, "Acumulados")
                AñoPresMax = ""
            End If
            AñoPresMin = GetIniSetting("AñoPresMin", fichero, "Acumulados")
            If AñoPresMin = "NOT_FOUND" Then
                SetIniSettings("AñoPresMin", "", fichero, "Acumulados")
                AñoPresMin = ""
            End If
            AñoLluvia = GetIniSetting("AñoLluvia", fichero, "Acumulados")
            If AñoLluvia = "NOT_FOUND" Then
                SetIniSettings("AñoLluvia", "", fichero, "Acumulados")
                AñoLluvia = ""
            End If
            AñoRacha = GetIniSetting("AñoRachaViento", fichero, "Acumulados")
            If AñoRacha = "NOT_FOUND" Then
                SetIniSettings("AñoRachaViento", "", fichero, "Acumulados")
                AñoRacha = ""
            End If
            ' LluviaTotal follows the same rule as the records: created empty when absent.
            LluviaTotal = GetIniSetting("LluviaTotal", fichero, "Acumulados")
            If LluviaTotal = "NOT_FOUND" Then
                SetIniSettings("LluviaTotal", "", fichero, "Acumulados")
                LluviaTotal = ""
            End If

        Else
            ' With no ini file at all, startup stops the same way as with blank settings.
            funcions.missatge("FALTAN DEFINIR TODOS LOS PARAMETROS", Color.Red)
            funcions.missatge("Definalos en el menú paremetros", Color.Blue)
            GoTo done
        End If
        ' The module is copied only when absent at the derived location. CopyFile raises
        ' FileNotFoundException if the startup folder lacks moduloenvio.exe.
        If Not My.Computer.FileSystem.FileExists(FicheroModuloEnvio) Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\moduloenvio.exe", FicheroModuloEnvio, True)
        End If
        ' Controlem si es tracta de registre de la versió debugger del programa
        If tipolog = "D" Then
            funcions.missatge("Inicio del programa correcto", Color.Green)
        End If
        ' A first reading runs at once, so data exists before the countdown first expires.
        If Programa = "EW" Then
            Lectura()
        End If
        If Programa = "CU" Then
            LecturaCumulus()
        End If
        ' In Meteoclimatic mode, data is sent once at start and wscolo is called. Random.Next(1,
        ' 240) picks a delay of 1 to 239 seconds, used before every later send. Intervalo is then
        ' forced to 10 for this run only, without changing the ini value, so the quarter-hour
        ' window is checked often.
        If EnvioSM = "S" Then
            EnviamentMeteoclimatic()
            wscolo()
            Dim rnd As New Random
            sumasegons = rnd.Next(1, 240)
            ' En Debug es genera un missatge
            If tipolog = "D" Then
                funcions.missatge("Sincronizando...", Color.Green)

            End If
            Intervalo = 10

        End If
        ' Intervalo holds either the ini text or 10, and is converted implicitly to label text.
        lblContador.Text = Intervalo
        Timer1.Enabled = True
        Exit Sub
done:
        ' Only reached through done: the timer stays off for this session.
        Timer1.Enabled = False

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblDiaHora.Text = Format(My.Computer.Clock.LocalTime, "dd/MM/yyyy HH:mm:ss")

        ' The label itself stores the countdown; Val gives 0 for non-numeric text, so such text
        ' makes the action run on this tick.
        lblContador.Text = Val(lblContador.Text) - 1
        Application.DoEvents()

        ' Once LOG holds more than 20000 characters it is emptied, dropping all earlier messages,
        ' to keep the text box from growing without bound.
        If LOG.TextLength > 20000 Then
            LOG.Text = ""
        End If

        If Val(lblContador.Text) <= 0 Then

            If EnvioSM = "S" Then
                ' The countdown restarts whether or not the window below is hit.
                lblContador.Text = Intervalo
                ' Work runs only at minutes 0, 15, 30 or 45 with seconds 20 to 39. At 10:15:25 it
                ' runs; at 10:15:45 it does not. A window is caught only if the countdown expires
                ' within those 20 seconds.
                If Minute(My.Computer.Clock.LocalTime) = 0 Or Minute(My.Computer.Clock.LocalTime) = 15 Or Minute(My.Computer.Clock.LocalTime) = 30 Or Minute(My.Computer.Clock.LocalTime) = 45 Then
                    If Second(My.Computer.Clock.LocalTime) > 19 And Second(My.Computer.Clock.LocalTime) < 40 Then

                        If tipolog = "D" Then
                            funcions.missatge("esperando: " + Trim(Str(sumasegons)) + " segundos...", Color.Green)

                        End If
                        Application.DoEvents()
                        ' Sleep blocks the UI thread, so the form freezes and no ticks are handled
                        ' for up to 239 seconds. Spreading sends by this per-run random delay is
                        ' why the second check happens before it.
                        Threading.Thread.Sleep(sumasegons * 1000) ' PAUSAMOS POR ESE NUMERO DE SEGUNDOS
                        ' Turning the timer off during the reading stops a tick handled while the
                        ' routine pumps messages from starting a second pass.
                        Timer1.Enabled = False
                        If Programa = "EW" Then
                            Lectura()
                        End If
                        If Programa = "CU" Then
                            LecturaCumulus()
                        End If
                        Timer1.Enabled = True ' REACTIVAMOS EL TIMER   
                        Application.DoEvents()
                        ' The hour test uses the time after the delay and the reading. The 00:00,
                        ' 00:15 and 00:30 windows still end before minute 45 even with the largest
                        ' delay, so wscolo runs for those. The 00:45 window never qualifies.
                        If Hour(My.Computer.Clock.LocalTime) = 0 And Minute(My.Computer.Clock.LocalTime) < 45 Then
                            funcions.wscolo()
                        End If
                        ' Data is sent after every reading made in the quarter-hour window.
                        funcions.EnviamentMeteoclimatic()


                    End If


                End If
            Else
                ' Without Meteoclimatic sending, a reading simply runs each time the countdown
                ' expires, every Intervalo ticks.
                lblContador.Text = Intervalo
                Application.DoEvents()
                lblContador.Text = Intervalo
                ' The timer is off during the reading for the same re-entry reason as in the send
                ' branch.
                Timer1.Enabled = False ' DESACTIVAMOS EL TIMER
                If Programa = "EW" Then
                    Lectura()
                End If
                If Programa = "CU" Then
                    LecturaCumulus()
                End If
                Timer1.Enabled = True ' REACTIVAMOS EL TIMER   
            End If
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub lbltitulocontador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltitulocontador.Click

    End Sub

    Private Sub Principal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The log box follows the form height, leaving 120 pixels for the menu and labels.
        LOG.Height = Me.Height - 120
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        About.Show()

    End Sub

    Private Sub MaximosAcumuladosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaximosAcumuladosToolStripMenuItem.Click
        ' Opens the form that shows the accumulated maximums.
        acumulado.Show()
    End Sub

    Private Sub AyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.Click
        ' The help file is expected as gfm.chm in the executable's folder.
        Help.ShowHelp(Me, Application.StartupPath + "\gfm.chm")

    End Sub
End Class
