''' <summary>Station readings: EasyWeather and Cumulus, the extremes and the report file.</summary>
Public Class LecturaTests
    Inherits Prueba

    <Fact>
    Public Sub EasyWeatherEscribeElInformeYLosExtremos()
        ' Two readings, 10.5 at 9:00 and then 12.5 at 10:00. The report reflects the later one,
        ' while the extremes span both.
        Configurar("EW", EasyWeather(Registro("2026-03-10 09:00:00", "10.5")))
        Lectura()
        EasyWeather(Registro("2026-03-10 10:00:00", "12.5"))
        Lectura()

        Dim informe As String() = File.ReadAllLines(FicheroGenerado)
        ' Wind and gust are stored in m/s and reported times 3.6: 2.5 becomes *WND=9.0 and 4.0
        ' becomes *DGST=14.4. The stored monthly gust stays at the raw 4.0.
        Assert.Equal({"*VER=DATA2", "*COD=ESTPRUEBA", "*SIG=firma01", "*UPD=10/03/2026 10:00", "*TMP=12.5", "*WND=9.0", "*AZI=180"}, informe.Take(7))
        Assert.Contains("*DHTM=12.5", informe)
        Assert.Contains("*DLTM=10.5", informe)
        Assert.Contains("*DGST=14.4", informe)
        Assert.Equal("*EOT*", informe.Last())
        Assert.Equal("12.5", Acumulado("DiaTempMax"))
        Assert.Equal("10.5", Acumulado("AñoTempMin"))
        Assert.Equal("4.0", Acumulado("MesRachaViento"))
        ' With log D, the fourth log line is expected to summarize the second reading.
        Assert.EndsWith(" T:12.5 H: 75 P:1012.8", Principal.LOG.Lines(3))
    End Sub

    <Fact>
    Public Sub ElContadorDeLluviaSumaYSuCaidaSoloMueveLaBase()
        ' The counter goes 12.3, 12.9, 13.4, then drops to 5.0 and rises to 5.2. That adds 0.6 +
        ' 0.5 + 0.2 = 1.3, and the drop to 5.0 only moves the base. LluviaTotal ends at the last
        ' counter value, 5.2.
        Dim fichero As String = EasyWeather(Registro("2026-03-10 09:00:00", "10.5", "12.3"))
        Configurar("EW", fichero)
        For Each contador As String In {"12.3", "12.9", "13.4", "5.0", "5.2"}
            EasyWeather(Registro("2026-03-10 09:00:00", "10.5", contador))
            Lectura()
        Next

        Assert.Equal({"1.3", "1.3", "1.3", "5.2"}, {DiaLluvia, MesLluvia, AñoLluvia, LluviaTotal})
        Assert.Equal({"1.3", "1.3", "1.3", "5.2"}, {Acumulado("DiaLluvia"), Acumulado("MesLluvia"), Acumulado("AñoLluvia"), Acumulado("LluviaTotal")})
    End Sub

    <Fact>
    Public Sub UnDiaNuevoLimpiaLosExtremosDelDia()
        ' The date moves from the 10th to the 11th, so the day extremes restart at 8.0 while the
        ' month maximum keeps 12.5.
        Configurar("EW", EasyWeather(Registro("2026-03-10 10:00:00", "12.5")))
        Lectura()
        EasyWeather(Registro("2026-03-11 10:00:00", "8.0"))
        Lectura()

        Assert.Equal({"11", "8.0", "8.0", "12.5"}, {Acumulado("DiaActual"), Acumulado("DiaTempMax"), Acumulado("DiaTempMin"), Acumulado("MesTempMax")})
    End Sub

    <Fact>
    Public Sub LosErroresDelFicheroSeRegistranYNoTocanElInforme()
        Configurar("EW", Path.Combine(Carpeta, "falta.dat"))
        Lectura()
        ' The message is checked with its spelling exactly as the program writes it.
        Assert.EndsWith("falta.dat No Entontrado!", Principal.LOG.Lines(0))

        FicheroEasyWeather = Path.Combine(Carpeta, "corto.dat")
        ' A file shorter than one record is refused with its own message.
        File.WriteAllText(FicheroEasyWeather, "1,2,3")
        Lectura()
        Assert.EndsWith("corto.dat Con solo un registro!", Principal.LOG.Lines(1))

        ' Earlier report content, used to show that rejected readings leave the report untouched.
        File.WriteAllText(FicheroGenerado, "anterior")
        ' Only the temperature is '---'. The reading is rejected, yet its pressure is still
        ' expected to reach the day's pressure maximum.
        Dim campos As String() = Registro("2026-03-10 10:00:00", "---")
        FicheroEasyWeather = EasyWeather(campos)
        Lectura()
        Assert.EndsWith(" - Datos Incorrectos de Easyweather '---' '---' !", Principal.LOG.Lines(2))
        Assert.Equal("anterior", File.ReadAllText(FicheroGenerado))
        Assert.Equal("1012.8", Acumulado("DiaPresMax"))

        ' Rain and pressure (field 12) are '---'. The temperature maximum still rises to 14.0, the
        ' pressure minimum keeps 1012.8 and the rain stays empty.
        campos = Registro("2026-03-10 11:00:00", "14.0", "---")
        campos(12) = "---"
        FicheroEasyWeather = EasyWeather(campos)
        Lectura()
        Assert.EndsWith(" - Datos Incorrectos de Easyweather '---' '---' !", Principal.LOG.Lines(3))
        Assert.Equal({"14.0", "1012.8", ""}, {Acumulado("DiaTempMax"), Acumulado("DiaPresMin"), Acumulado("DiaLluvia")})

        FicheroEasyWeather = Path.Combine(Carpeta, "cortado.dat")
        ' 420 bytes, more than one 311-byte record but less than two, so the read runs past the
        ' end. The next valid reading must still work.
        File.WriteAllText(FicheroEasyWeather, String.Concat(Enumerable.Repeat(New String("0"c, 40) & vbCrLf, 10)))
        Lectura()
        Assert.EndsWith(" Input past end of file.", Principal.LOG.Lines(4))
        FicheroEasyWeather = EasyWeather(Registro("2026-03-10 12:00:00", "15.0"))
        Lectura()
        Assert.Equal("15.0", Acumulado("DiaTempMax"))
    End Sub

    ''' <summary>A realtime.txt of 58 tokens, where the tokens at the indexes given are '---'.</summary>
    Private Function Cumulus(ByVal ParamArray faltan As Integer()) As String
        Dim tokens As String() = Enumerable.Repeat("0", 58).ToArray()
        ' Token positions, as the assertions read them: 2 temperature, 3 humidity, 5 wind, 9 day
        ' rain, 10 pressure, 11 and 51 direction, 19 month rain, 20 year rain, 32 gust.
        tokens(0) = "10/03/26" : tokens(1) = "10:00:00" : tokens(2) = "12.5" : tokens(3) = "75" : tokens(5) = "9.0"
        tokens(9) = "1.2" : tokens(10) = "1012.8" : tokens(11) = "225" : tokens(19) = "20.4" : tokens(20) = "130.0"
        tokens(32) = "25.0" : tokens(51) = "230"
        For Each i As Integer In faltan
            tokens(i) = "---"
        Next
        Dim fichero As String = Path.Combine(Carpeta, "realtime.txt")
        File.WriteAllText(fichero, String.Join(" ", tokens) & vbCrLf)
        Return fichero
    End Function

    <Theory>
    <InlineData("N", "*AZI=225")>
    <InlineData("S", "*AZI=230")>
    Public Sub CumulusEscribeElInforme(ByVal promedio As String, ByVal azimut As String)
        Configurar("CU", Cumulus())
        ' PromedioCumulus picks the azimuth token: N takes token 11 (225) and S takes token 51
        ' (230).
        PromedioCumulus = promedio

        LecturaCumulus()

        Dim informe As String() = File.ReadAllLines(FicheroGenerado)
        ' Skip(3) passes over *VER, *COD and *SIG. Cumulus wind is reported as given, 9.0, with no
        ' conversion.
        Assert.Equal({"*UPD=10/03/2026 10:00", "*TMP=12.5", "*WND=9.0", azimut, "*BAR=1012.8", "*HUM=75"}, informe.Skip(3).Take(6))
        Assert.Contains("*DGST=25.0", informe)
        Assert.Equal({"1.2", "20.4", "130.0"}, {Acumulado("DiaLluvia"), Acumulado("MesLluvia"), Acumulado("AñoLluvia")})
    End Sub

    <Fact>
    Public Sub CumulusSinPresionNiLluviaNoEscribeElInforme()
        ' Pressure and all three rain tokens are '---'. No report is written, but the temperature
        ' maximum is still stored.
        Configurar("CU", Cumulus(9, 10, 19, 20))

        LecturaCumulus()

        Assert.EndsWith(" - Datos Incorrectos de Cumulus '---' '---' !", Principal.LOG.Lines(0))
        Assert.False(File.Exists(FicheroGenerado))
        Assert.Equal({"12.5", "", "", ""}, {Acumulado("DiaTempMax"), Acumulado("DiaPresMax"), Acumulado("DiaLluvia"), Acumulado("AñoLluvia")})
    End Sub

    <Fact>
    Public Sub ElArranqueRecuperaLaLluviaDeUnaLectura()
        ' Counter readings of 12.3 and then 12.9 leave 0.6 of rain in Acumulados.
        Dim fichero As String = EasyWeather(Registro("2026-03-10 10:00:00", "12.5", "12.3"))
        Configurar("EW", fichero)
        Lectura()
        EasyWeather(Registro("2026-03-10 10:00:00", "12.5", "12.9"))
        Lectura()
        ' Clears the values in memory and drops the form, so the new Principal must restore the
        ' rain from Configuracion.ini.
        DiaLluvia = "" : MesLluvia = "" : AñoLluvia = ""
        WindowsApplication1.My.Forms.Principal = Nothing

        Principal.Show()

        Assert.Equal({"0.6", "0.6", "0.6"}, {DiaLluvia, MesLluvia, AñoLluvia})
    End Sub
End Class
