''' <summary>Configuracion.ini through GetIniSetting and SetIniSettings, on the kernel32 replacement.</summary>
Public Class IniTests
    Inherits Prueba

    <Fact>
    Public Sub LeeYEscribeComoWindows()
        ' Built with a backslash, as on Windows. The INI layer is expected to reach the same file
        ' that Path.Combine names below.
        Dim fichero As String = Carpeta & "\prueba.ini"
        ' A missing file or key gives the text NOT_FOUND instead of an error.
        Assert.Equal("NOT_FOUND", GetIniSetting("Programa", fichero, "settings"))

        SetIniSettings("Programa", "EW", fichero, "settings")
        SetIniSettings("AñoActual", "2025", fichero, "Acumulados")
        ' An empty value is still written, as "key=".
        SetIniSettings("DiaLluvia", "", fichero, "Acumulados")
        ' A second write to a key replaces its value in place instead of adding another line.
        SetIniSettings("AñoActual", "2026", fichero, "Acumulados")

        Assert.Equal({"[settings]", "Programa=EW", "[Acumulados]", "AñoActual=2026", "DiaLluvia="},
                     File.ReadAllLines(Path.Combine(Carpeta, "prueba.ini")))
        ' Key and section names are matched without regard to case.
        Assert.Equal("EW", GetIniSetting("PROGRAMA", fichero, "Settings"))
        Assert.Equal("2026", GetIniSetting("AñoActual", fichero, "Acumulados"))
        Assert.Equal("", GetIniSetting("DiaLluvia", fichero, "Acumulados"))
        Assert.Equal("NOT_FOUND", GetIniSetting("MesLluvia", fichero, "Acumulados"))
        ' A key is found only inside its own section.
        Assert.Equal("NOT_FOUND", GetIniSetting("Programa", fichero, "Acumulados"))
    End Sub

    <Fact>
    Public Sub AñadeClavesASeccionesExistentes()
        Dim fichero As String = Path.Combine(Carpeta, "prueba.ini")
        ' An existing file with LF endings, spaces around "=" and a blank line between sections.
        File.WriteAllText(fichero, "[settings]" & vbLf & "Programa = CU" & vbLf & vbLf & "[Acumulados]" & vbLf & "DiaActual=01")

        SetIniSettings("log", "D", fichero, "settings")
        SetIniSettings("MesActual", "02", fichero, "acumulados")

        ' New keys go after the last key of their section, before the blank line. The existing
        ' header keeps its case, and untouched lines keep their spaces.
        Assert.Equal({"[settings]", "Programa = CU", "log=D", "", "[Acumulados]", "DiaActual=01", "MesActual=02"},
                     File.ReadAllLines(fichero))
        ' The spaces around "=" are trimmed when the value is read.
        Assert.Equal("CU", GetIniSetting("Programa", fichero, "settings"))
    End Sub
End Class
