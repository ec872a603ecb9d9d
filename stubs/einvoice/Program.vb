' Stand-in for the e-invoicing provider's REST/JSON API (not available here) that 010_valviza's frmdian and
' frmresolucion call at g_strurlapi with a Bearer token. A small HTTP server on 127.0.0.1: it keeps each document it
' accepts in a folder, derives its CUFE/CUDE/CUDS/CUNE from the document's own fields (Documentos.vb) and serves the
' document's XML and a small PDF of it; the numbering resolutions it is given are kept there too.
' Settings: --port N / EINVOICE_PORT (default 8585), --token T / EINVOICE_TOKEN and --nit N / EINVOICE_NIT (the
' company's API token and NIT, configuracion.token and nit_entidad; both required), --dir D / EINVOICE_DIR (default
' /tmp/einvoice-stub; documents go to <dir>/<nit>/).

Module Program
    Friend Token As String = ""
    Friend Nit As String = ""
    Friend Carpeta As String = "/tmp/einvoice-stub"
    Friend ReadOnly Cerrojo As New Object()

    ' A refusal of the request: sent back as its status with {"message": ...}.
    Friend Class Rechazo
        Inherits Exception
        Friend ReadOnly Estado As Integer
        Friend Sub New(estado As Integer, mensaje As String)
            MyBase.New(mensaje)
            Me.Estado = estado
        End Sub
    End Class

    Friend Class Respuesta
        Friend Estado As Integer = 200
        Friend Tipo As String = "application/json"
        Friend Cuerpo As Byte()
        Friend Sub New(estado As Integer, json As JObject)
            Me.Estado = estado
            Cuerpo = Encoding.UTF8.GetBytes(json.ToString())
        End Sub
        Friend Sub New(tipo As String, cuerpo As Byte())
            Me.Tipo = tipo
            Me.Cuerpo = cuerpo
        End Sub
    End Class

    Function Main(args As String()) As Integer
        Dim puerto As Integer = 8585
        If Environment.GetEnvironmentVariable("EINVOICE_PORT") <> "" Then puerto = CInt(Environment.GetEnvironmentVariable("EINVOICE_PORT"))
        If Environment.GetEnvironmentVariable("EINVOICE_TOKEN") <> "" Then Token = Environment.GetEnvironmentVariable("EINVOICE_TOKEN")
        If Environment.GetEnvironmentVariable("EINVOICE_NIT") <> "" Then Nit = Environment.GetEnvironmentVariable("EINVOICE_NIT")
        If Environment.GetEnvironmentVariable("EINVOICE_DIR") <> "" Then Carpeta = Environment.GetEnvironmentVariable("EINVOICE_DIR")
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--port" : puerto = CInt(args(i + 1))
                Case "--token" : Token = args(i + 1)
                Case "--nit" : Nit = args(i + 1)
                Case "--dir" : Carpeta = args(i + 1)
            End Select
        Next
        If Token = "" OrElse Nit = "" Then
            Console.Error.WriteLine("usage: EInvoiceStub.exe --token TOKEN --nit NIT [--port 8585] [--dir /tmp/einvoice-stub]")
            Return 2
        End If
        Directory.CreateDirectory(Path.Combine(Carpeta, Nit))
        Dim escucha As New HttpListener()
        escucha.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        escucha.Prefixes.Add("http://localhost:" & puerto & "/")
        escucha.Start()
        Console.WriteLine("e-invoicing API stand-in on http://127.0.0.1:" & puerto & " (NIT " & Nit & ", documents in " & Path.Combine(Carpeta, Nit) & ")")
        Do
            Dim ctx As HttpListenerContext = escucha.GetContext()
            ThreadPool.QueueUserWorkItem(Sub(s) Atender(ctx))
        Loop
    End Function

    Private Sub Atender(ctx As HttpListenerContext)
        Dim r As Respuesta
        Try
            r = Responder(ctx.Request)
        Catch ex As Rechazo
            r = New Respuesta(ex.Estado, New JObject(New JProperty("message", ex.Message)))
        Catch ex As Exception
            r = New Respuesta(500, New JObject(New JProperty("message", ex.Message)))
        End Try
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath & " -> " & r.Estado &
                          If(r.Estado >= 300, " " & Encoding.UTF8.GetString(r.Cuerpo).Replace(vbLf, "").Replace("  ", ""), ""))
        Try
            ctx.Response.StatusCode = r.Estado
            ctx.Response.ContentType = r.Tipo
            ctx.Response.ContentLength64 = r.Cuerpo.Length
            ctx.Response.OutputStream.Write(r.Cuerpo, 0, r.Cuerpo.Length)
            ctx.Response.Close()
        Catch ex As Exception
            Console.WriteLine("  (reply lost: " & ex.Message & ")")
        End Try
    End Sub

    Private Function Responder(req As HttpListenerRequest) As Respuesta
        Dim partes As String() = req.Url.AbsolutePath.Trim("/"c).Split("/"c).Select(Function(p) Uri.UnescapeDataString(p)).ToArray()
        Dim ruta As String = String.Join("/", partes)
        ' Stored files: the code fetches them with a plain GET and no token.
        If partes.Length = 3 AndAlso partes(0) = "storage" OrElse partes.Length = 4 AndAlso partes(0) = "api" AndAlso partes(1) = "download" Then
            If req.HttpMethod <> "GET" Then Throw New Rechazo(405, "Method not allowed.")
            Return Archivo(partes(partes.Length - 2), partes(partes.Length - 1))
        End If
        If partes.Length < 3 OrElse partes(0) <> "api" OrElse partes(1) <> "ubl2.1" Then Throw New Rechazo(404, "No existe " & ruta)
        If req.Headers("Authorization") <> "Bearer " & Token Then Throw New Rechazo(401, "Unauthenticated.")
        Dim accion As String = String.Join("/", partes.Skip(2).Take(2))
        Dim setPruebas As String = If(partes.Length = 4 AndAlso (partes(2) = "payroll" OrElse partes(2) = "payroll-adjust-note"), partes(3), "")
        If setPruebas <> "" Then accion = partes(2)
        Dim metodo As String
        Select Case accion
            Case "invoice", "eqdoc", "support-document", "payroll", "payroll-adjust-note", "numbering-range" : metodo = "POST"
            Case "config/resolution" : metodo = "PUT"
            Case Else : Throw New Rechazo(404, "No existe " & ruta)
        End Select
        If req.HttpMethod <> metodo Then Throw New Rechazo(405, "Method not allowed.")
        Dim cuerpo As JObject = LeerCuerpo(req)
        SyncLock Cerrojo
            Select Case accion
                Case "config/resolution" : Return New Respuesta(200, GuardarResolucion(cuerpo))
                Case "numbering-range" : Return New Respuesta(200, RangosNumeracion(cuerpo))
                Case Else : Return New Respuesta(200, Documentos.Recibir(accion, cuerpo, setPruebas))
            End Select
        End SyncLock
    End Function

    Private Function LeerCuerpo(req As HttpListenerRequest) As JObject
        Dim texto As String
        Using lector As New StreamReader(req.InputStream, Encoding.UTF8)
            texto = lector.ReadToEnd()
        End Using
        If texto.Trim() = "" Then Throw New Rechazo(422, "El cuerpo de la solicitud está vacío.")
        Dim valor As JToken
        Try
            ' Dates and amounts stay as the text that was sent.
            Using lector As New Newtonsoft.Json.JsonTextReader(New StringReader(texto)) With {
                    .DateParseHandling = Newtonsoft.Json.DateParseHandling.None, .FloatParseHandling = Newtonsoft.Json.FloatParseHandling.Decimal}
                valor = JToken.ReadFrom(lector)
                If lector.Read() Then Throw New Newtonsoft.Json.JsonReaderException("Hay texto después del objeto JSON.")
            End Using
        Catch ex As Exception
            Throw New Rechazo(422, "El cuerpo de la solicitud no es JSON válido: " & ex.Message)
        End Try
        If valor.Type <> JTokenType.Object Then Throw New Rechazo(422, "El cuerpo de la solicitud debe ser un objeto JSON.")
        Return CType(valor, JObject)
    End Function

    Private Function Archivo(nitRuta As String, nombre As String) As Respuesta
        Dim ext As String = Path.GetExtension(nombre).ToLowerInvariant()
        Dim ubicacion As String = Path.Combine(Carpeta, Nit, nombre)
        SyncLock Cerrojo
            If nitRuta <> Nit OrElse (ext <> ".xml" AndAlso ext <> ".pdf") OrElse nombre.Contains("..") OrElse Not File.Exists(ubicacion) Then
                Throw New Rechazo(404, "No se encontró el archivo " & nitRuta & "/" & nombre)
            End If
            Return New Respuesta(If(ext = ".xml", "application/xml", "application/pdf"), File.ReadAllBytes(ubicacion))
        End SyncLock
    End Function

    ' ---- numbering resolutions (PUT config/resolution keeps them; POST numbering-range lists them) ----

    Private ReadOnly Property ArchivoResoluciones As String
        Get
            Return Path.Combine(Carpeta, Nit, "resoluciones.json")
        End Get
    End Property

    Friend Function Resoluciones() As JArray
        If Not File.Exists(ArchivoResoluciones) Then Return New JArray()
        Return JArray.Parse(File.ReadAllText(ArchivoResoluciones))
    End Function

    ' The technical key of the resolution registered for a prefix ("" when none is).
    Friend Function ClaveTecnica(prefijo As String) As String
        Dim r = Resoluciones().FirstOrDefault(Function(x) CStr(x("prefix")) = prefijo)
        Return If(r Is Nothing, "", CStr(r("technical_key")))
    End Function

    Private Function GuardarResolucion(o As JObject) As JObject
        Dim tipo As Integer = Documentos.Entero(o, "type_document_id")
        Dim prefijo As String = Documentos.Texto(o, "prefix")
        Dim desde As Long = Documentos.Entero(o, "from")
        Dim hasta As Long = Documentos.Entero(o, "to")
        If desde > hasta Then Throw New Rechazo(422, "El campo from debe ser menor o igual que to.")
        Dim r As New JObject(New JProperty("type_document_id", tipo), New JProperty("prefix", prefijo),
                             New JProperty("resolution", Documentos.Texto(o, "resolution")),
                             New JProperty("resolution_date", Documentos.Fecha(o, "resolution_date", True)),
                             New JProperty("technical_key", Documentos.Texto(o, "technical_key", True)),
                             New JProperty("from", desde), New JProperty("to", hasta),
                             New JProperty("date_from", Documentos.Fecha(o, "date_from", True)),
                             New JProperty("date_to", Documentos.Fecha(o, "date_to", True)))
        Dim todas As JArray = Resoluciones()
        Dim previa = todas.FirstOrDefault(Function(x) CInt(x("type_document_id")) = tipo AndAlso CStr(x("prefix")) = prefijo)
        If previa IsNot Nothing Then previa.Remove()
        todas.Add(r)
        File.WriteAllText(ArchivoResoluciones, todas.ToString())
        Return New JObject(New JProperty("success", True),
                           New JProperty("message", If(previa Is Nothing, "Resolución creada con éxito", "Resolución actualizada con éxito")),
                           New JProperty("resolution", r))
    End Function

    Private Function RangosNumeracion(o As JObject) As JObject
        Dim software As String = Documentos.Texto(o, "IDSoftware")
        Dim rangos As New JArray()
        ' Every stored resolution is listed, whatever IDSoftware is sent; the value is only echoed
        ' back. DIAN's GetNumberingRange differs: it returns only the ranges tied to the given
        ' software.
        For Each r As JToken In Resoluciones()
            rangos.Add(New JObject(New JProperty("ResolutionNumber", r("resolution")), New JProperty("ResolutionDate", r("resolution_date")),
                                   New JProperty("Prefix", r("prefix")), New JProperty("FromNumber", r("from")), New JProperty("ToNumber", r("to")),
                                   New JProperty("ValidDateFrom", r("date_from")), New JProperty("ValidDateTo", r("date_to")),
                                   New JProperty("TechnicalKey", r("technical_key"))))
        Next
        Return New JObject(New JProperty("success", True), New JProperty("IDSoftware", software),
                           New JProperty("OperationCode", If(rangos.Count = 0, "301", "100")),
                           New JProperty("OperationDescription", If(rangos.Count = 0, "No se encontraron rangos de numeración para el NIT " & Nit, "Acción completada OK.")),
                           New JProperty("NumberRangeResponse", rangos))
    End Function
End Module
