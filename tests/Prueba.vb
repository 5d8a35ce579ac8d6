Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: each starts with no Configuracion.ini in the program's folder, no main form,
''' empty extremes and a folder of its own for the station and report files.
''' </summary>
Public MustInherit Class Prueba
    Implements IDisposable

    Protected ReadOnly Ini As String = Application.StartupPath & "\Configuracion.ini"
    Protected ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N").Substring(0, 8))

    Protected Sub New()
        Directory.CreateDirectory(Carpeta)
        WindowsApplication1.My.Forms.Principal = Nothing
        LimpiaAcumuladosAño("")
        LimpiaAcumuladosMes("")
        LimpiaAcumuladosDia("")
        LluviaTotal = ""
        File.Delete(Ini.Replace("\", "/"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WindowsApplication1.My.Forms.Principal = Nothing
        Directory.Delete(Carpeta, True)
    End Sub

    Protected ReadOnly Property Principal As Principal
        Get
            Return WindowsApplication1.My.Forms.Principal
        End Get
    End Property

    ''' <summary>The settings section, with the station file, the report beside it and log D.</summary>
    Protected Sub EscribirIni(ByVal programa As String, ByVal envio As String, ByVal fichero As String)
        File.WriteAllLines(Ini.Replace("\", "/"), {"[settings]", "Programa=" & programa, "StarMeteoclimatic=" & envio,
            "FicheroEasyweather=" & fichero, "Intervalo=30", "CODEstacion=ESTPRUEBA", "Firma=firma01", "log=D",
            "PromedioCumulus=N", "FicheroGeneracion=" & Carpeta & "\datos.txt"})
    End Sub

    ''' <summary>
    ''' An EasyWeather.dat whose records are 311 bytes each, the length the reader expects, after an
    ''' older copy of the first, since a log of one record is refused.
    ''' </summary>
    Protected Function EasyWeather(ByVal ParamArray registros As String()()) As String
        Dim fichero As String = Path.Combine(Carpeta, "EasyWeather.dat")
        Using sw As New StreamWriter(fichero)
            For Each campos As String() In registros.Take(1).Concat(registros)
                Dim linea As String = String.Join(",", campos)
                sw.Write(New String("0"c, 309 - linea.Length) & linea & vbCrLf)
            Next
        End Using
        Return fichero
    End Function

    ''' <summary>A record's 30 fields: 3 date, 7 humidity, 8 temperature, 12 pressure, 13 wind, 15 gust, 18 direction, 20 rain.</summary>
    Protected Shared Function Registro(ByVal fecha As String, ByVal temperatura As String, Optional ByVal lluvia As String = "12.3") As String()
        Dim campos As String() = Enumerable.Repeat("0", 30).ToArray()
        campos(3) = fecha : campos(7) = "75" : campos(8) = temperatura : campos(12) = "1012.8"
        campos(13) = "2.5" : campos(15) = "4.0" : campos(18) = "180" : campos(20) = lluvia
        Return campos
    End Function

    ''' <summary>Settings as Principal_Load leaves them, read from the file written by EscribirIni.</summary>
    Protected Sub Configurar(ByVal programa As String, ByVal fichero As String)
        EscribirIni(programa, "N", fichero)
        FicheroEasyWeather = fichero
        FicheroGenerado = Carpeta & "/datos.txt"
        Estacion = "ESTPRUEBA"
        Firma = "firma01"
        tipolog = "D"
        PromedioCumulus = "N"
    End Sub

    Protected Function Acumulado(ByVal clave As String) As String
        Return GetIniSetting(clave, Ini, "Acumulados")
    End Function

    ''' <summary>Closes (cancels) the next message box, or dialog of the type named, that opens on this thread, so that a test never waits on one.</summary>
    Protected Shared Sub CerrarMensajes(Optional ByVal tipo As String = "MessageBox")
        Dim reloj As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If f.GetType().Name.Contains(tipo) Then f.Close() : reloj.Dispose()
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    ''' <summary>Waits up to five seconds for a condition met on another thread or process.</summary>
    Friend Shared Function Esperar(ByVal condicion As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 50
            If condicion() Then Return True
            Thread.Sleep(100)
        Next
        Return condicion()
    End Function
End Class
