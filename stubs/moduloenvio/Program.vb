''' <summary>
''' Stand-in for the upload module moduloenvio.exe, which sends the report files to the
''' Meteoclimatic server; that upload is not rebuilt here. Run in its folder, it reads the report
''' files there (first line *VER=DATA2) and prints, for each, its name, the station (*COD) and the
''' time of its data (*UPD). Lines end with CRLF, as the Windows module's do.
''' </summary>
Module Program

    Function Main() As Integer
        Dim informes As Integer = 0
        For Each fichero As String In Directory.GetFiles(Directory.GetCurrentDirectory())
            Dim lineas() As String = File.ReadAllLines(fichero)
            If lineas.Length = 0 OrElse lineas(0).Trim() <> "*VER=DATA2" Then Continue For
            Dim codigo As String = "", fecha As String = ""
            For Each linea As String In lineas
                If linea.StartsWith("*COD=") Then codigo = linea.Substring(5)
                If linea.StartsWith("*UPD=") Then fecha = linea.Substring(5)
            Next
            Console.Write(Path.GetFileName(fichero) & ": estacion " & codigo & ", datos de " & fecha & vbCrLf)
            informes += 1
        Next
        If informes = 0 Then
            Console.Write("No hay ningun fichero de datos (*VER=DATA2) en " & Directory.GetCurrentDirectory() & vbCrLf)
            Return 1
        End If
        Return 0
    End Function

End Module
