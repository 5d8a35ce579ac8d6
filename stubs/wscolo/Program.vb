''' <summary>
''' Stand-in for the WSColo web service that org.dynalias.colo.WSColo calls; the real server is
''' not rebuilt here. It serves SOAP 1.1 at http://localhost:8081/wscolo.asmx, the URL in
''' src/app.config, with the three operations of Reference.vb in namespace http://tempuri.org/:
''' Establir_Parametres keeps six values under a security code, Veure_Parametres returns them, and
''' Estacio answers that the station is registered, with the time. Each call is printed.
''' </summary>
Module Program
    Const Espacio As String = "http://tempuri.org/"
    Private ReadOnly parametros As New Dictionary(Of String, String)

    Sub Main()
        Dim servidor As New HttpListener
        servidor.Prefixes.Add("http://localhost:8081/")
        servidor.Start()
        Console.WriteLine("WSColo en http://localhost:8081/wscolo.asmx")
        Do
            Dim contexto As HttpListenerContext = servidor.GetContext()
            Dim peticion As New XmlDocument
            peticion.Load(contexto.Request.InputStream)
            Dim operacion As XmlElement = CType(peticion.GetElementsByTagName("Body", "http://schemas.xmlsoap.org/soap/envelope/")(0).FirstChild, XmlElement)
            Dim valor = Function(nombre As String) operacion(nombre, Espacio)?.InnerText
            Dim resultado As String = Nothing
            Select Case operacion.LocalName
                Case "Establir_Parametres"
                    parametros(valor("codideseguretat")) = String.Join(";", valor("servidor"), valor("bbdd"), valor("usuari"), valor("password"), valor("empresa"), valor("serie"))
                    resultado = "OK"
                Case "Veure_Parametres"
                    parametros.TryGetValue(valor("codideseguretat"), resultado)
                Case "Estacio"
                    resultado = "Estacio " & valor("Estaciocodi") & " registrada " & Now.ToString("dd/MM/yyyy HH:mm:ss")
            End Select
            Console.WriteLine(operacion.LocalName & "(" & String.Join(", ", operacion.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.InnerText)) & ") = " & resultado)
            Responder(contexto.Response, operacion.LocalName, resultado)
        Loop
    End Sub

    Private Sub Responder(ByVal respuesta As HttpListenerResponse, ByVal operacion As String, ByVal resultado As String)
        respuesta.ContentType = "text/xml; charset=utf-8"
        Using escritor As XmlWriter = XmlWriter.Create(respuesta.OutputStream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            escritor.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
            escritor.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
            escritor.WriteStartElement(operacion & "Response", Espacio)
            If resultado IsNot Nothing Then escritor.WriteElementString(operacion & "Result", Espacio, resultado)
            escritor.WriteEndDocument()
        End Using
        respuesta.Close()
    End Sub

End Module
