Imports System.Configuration
Imports System.Threading

''' <summary>
''' The WSColo stand-in from stubs/wscolo, started from the tests' folder; it prints each call. Inside
''' the runner's app domain Mono reads no settings from a config file, so the web service's URL is
''' taken from the program's own WindowsApplication1.exe.config.
''' </summary>
Public Class ServidorWSColo
    Implements IDisposable

    ''' <summary>
    ''' The wscolo.exe child process, which Dispose kills.
    ''' </summary>
    Private ReadOnly proceso As Process
    Private ReadOnly salida As New Text.StringBuilder

    Public Sub New()
        ' Name of the setting that holds the web service URL the proxy calls.
        Const Url As String = "Generacion_ficheros_Meteoclimatic_org_dynalias_colo_WSColo"
        Dim config = ConfigurationManager.OpenExeConfiguration(Path.Combine(Application.StartupPath, "WindowsApplication1.exe"))
        Dim ajustes = CType(config.GetSection("applicationSettings/WindowsApplication1.My.MySettings"), ClientSettingsSection)
        WindowsApplication1.My.Settings(Url) = ajustes.Settings.Get(Url).Value.ValueXml.InnerText

        proceso = New Process()
        proceso.StartInfo.FileName = Path.Combine(Application.StartupPath, "wscolo.exe")
        ' Output can be redirected only when the shell does not start the process.
        proceso.StartInfo.UseShellExecute = False
        proceso.StartInfo.RedirectStandardOutput = True
        AddHandler proceso.OutputDataReceived, Sub(s, e)
                                                   SyncLock salida
                                                       salida.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        proceso.Start()
        ' Starts reading the output asynchronously. The constructor then waits up to five seconds
        ' for the banner, so tests don't call the listener before it is started.
        proceso.BeginOutputReadLine()
        Prueba.Esperar(Function() Salidas.Contains("WSColo en"))
    End Sub

    Public ReadOnly Property Salidas As String
        Get
            SyncLock salida
                Return salida.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        proceso.Kill()
        proceso.Dispose()
    End Sub
End Class

''' <summary>The upload module and the WSColo web service.</summary>
Public Class EnvioTests
    Inherits Prueba
    Implements IClassFixture(Of ServidorWSColo)

    ''' <summary>
    ''' Through IClassFixture, xUnit builds one server for the whole class and passes that same
    ''' server to every test instance.
    ''' </summary>
    Private ReadOnly servidor As ServidorWSColo

    Public Sub New(ByVal servidor As ServidorWSColo)
        Me.servidor = servidor
    End Sub

    <Fact>
    Public Sub ElArranqueCopiaYEjecutaElModulo()
        ' StarMeteoclimatic=S, with one valid reading at 10:00.
        EscribirIni("EW", "S", EasyWeather(Registro("2026-03-10 10:00:00", "12.5")))

        Principal.Show()

        ' Start-up is expected to copy the upload module beside the report and run it there. Its
        ' console line should reach the log ending in a bare line feed, with no carriage return
        ' before it.
        Assert.True(File.Exists(Path.Combine(Carpeta, "moduloenvio.exe")))
        Assert.Contains(" - datos.txt: estacion ESTPRUEBA, datos de 10/03/2026 10:00" & vbLf, Principal.LOG.Text)
        Assert.True(Esperar(Function() servidor.Salidas.Contains(", ESTPRUEBA) = Estacio ESTPRUEBA registrada")))
    End Sub

    <Fact>
    Public Sub SinModuloLoDice()
        ' Names a module file that doesn't exist in the test's new folder.
        FicheroModuloEnvio = Path.Combine(Carpeta, "moduloenvio.exe")
        EnviamentMeteoclimatic()
        Assert.EndsWith(" - Fichero: moduloenvio.exe, no encontrado!", Principal.LOG.Lines(0))
    End Sub

    <Fact>
    Public Sub WscoloAvisaConElCodigoDeLaEstacion()
        ' funcions.wscolo takes the station code from the shared Estacion value.
        Estacion = "ESTAVISO"
        funcions.wscolo()
        Assert.True(Esperar(Function() servidor.Salidas.Contains(", ESTAVISO) = Estacio ESTAVISO registrada")))
    End Sub

    <Fact>
    Public Sub ElProxyLlamaALasTresOperaciones()
        Dim ws As New org.dynalias.colo.WSColo()
        Assert.Equal("OK", ws.Establir_Parametres("srv", "bd", "usu", "clave", "emp", "A", "codigo1"))
        Assert.Equal("srv;bd;usu;clave;emp;A", ws.Veure_Parametres("codigo1"))

        Dim resultado As String = Nothing
        ' The async completion arrives on another thread, so the test blocks on this event for up
        ' to five seconds.
        Dim hecho As New ManualResetEventSlim()
        AddHandler ws.EstacioCompleted, Sub(s, e)
                                            resultado = e.Result
                                            hecho.Set()
                                        End Sub
        ws.EstacioAsync("codigo1", "ESTASINCRONA")
        Assert.True(hecho.Wait(5000))
        Assert.StartsWith("Estacio ESTASINCRONA registrada ", resultado)
    End Sub
End Class
