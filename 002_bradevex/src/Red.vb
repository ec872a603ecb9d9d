' Collects network helpers for a Windows Forms program: reopening cn, taking a server name out of
' a string of the form name\instance, DNS lookups by name or by address, and text reports of the
' local host, a series of pings and a route trace. When no target is given, HacerPing, xPing and
' TraceRoute ask for one with InputBox and check it with EsIp. They then show a wait cursor and
' call Application.DoEvents between network calls so the window keeps repainting. xPing and
' TraceRoute build their reports in a StringBuilder with "x:\>" prompts, end them with the run
' time from TiempoProceso, and return a short error text after a message box when anything throws.
' The lookup helpers catch every exception and return "" or Nothing, so the report lines lose a
' name or address instead of failing.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Red
    Friend g_strNombreServidor As String

    ' *******************************************************************
    '   Descripción:    Restablece la conexión con la base de datos
    '   Entradas:       blnMostrarMensaje -> Mostrar mensaje de conexión
    '   Retorno:        Verdadero si la conexión fue restablecida
    ' *******************************************************************
    Friend Function Reconexion(Optional ByVal blnMostrarMensaje As Boolean = True) As Boolean
        ' Close runs under Resume Next, so an error from Close is ignored and the Open below still
        ' runs.
        On Error Resume Next
        ' The result starts as False, so every path that does not reach Return True, including a
        ' failed Open, reports False.
        Reconexion = False
        cn.Close()
        On Error GoTo 0
        ' From here on, an error in Open or in the message jumps to ManejadorError instead of
        ' going on to the next line.
        On Error GoTo ManejadorError
        cn.Open()
        If blnMostrarMensaje Then
            MessageBox.Show("Conexión reestablecida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        Return True
' This is reached only after an error, because Return True exits first. The function ends with
' False whatever pg.f_blnError returns, since the value was already False.
ManejadorError:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            Reconexion = False
        End If
    End Function

    ' *******************************************************************
    '   Descripción:    Obtiene el nombre del servidor de una cadena
    '   Entradas:       strCadenaEvaluar -> Cadena a evaluar
    '   Retorno:        Nombre del servidor
    ' *******************************************************************
    Friend Function f_strNombreServidor(ByVal strCadenaEvaluar As String) As String
        Dim strNombre As String = ""
        Dim strSeparador As String = "\"
        Try
            f_strNombreServidor = ""
            ' An empty string gives "" at once. Nothing makes Length throw, and the Catch also
            ' turns that into "".
            If strCadenaEvaluar.Length = 0 Then Exit Function
            If strSeparador.Length <> 0 Then
                ' When EsIp accepts the string, it is returned whole before any backslash search
                ' is made.
                If EsIp(strCadenaEvaluar) Then
                    strNombre = strCadenaEvaluar.Substring(0, strCadenaEvaluar.Length)
                ElseIf strCadenaEvaluar.IndexOf(strSeparador, 0) <> -1 Then
                    ' The name is the text before the first backslash, e.g. "SERVIDOR\SQLEXPRESS"
                    ' gives "SERVIDOR". Text with no backslash falls to the next branch and is
                    ' returned whole.
                    strNombre = strCadenaEvaluar.Substring(0, strCadenaEvaluar.IndexOf(strSeparador, 0))
                Else
                    strNombre = strCadenaEvaluar.Substring(0, strCadenaEvaluar.Length)
                End If
            Else
                strNombre = strCadenaEvaluar.Substring(0, strCadenaEvaluar.Length)
            End If
            f_strNombreServidor = strNombre
        Catch ex As Exception
            f_strNombreServidor = ""
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Obtener detalles de DNS de PC
    '   Entradas:       NumeroIpPc -> Número IP del PC
    '                   blnCorchete -> Encerrar nombre en Corchetes "< >"
    '   Retorno:        Nombre de la PC
    ' *******************************************************************
    Friend Function ObtenerNombrePC(ByVal NumeroIpPc As String, _
                                    Optional ByVal blnCorchete As Boolean = False) As String
        Const cnsNombreFun As String = "ObtenerNombrePC"
        Dim strNombreHost As String
        Try
            ObtenerNombrePC = ""
            ' Empty input gives "" without a lookup. Nothing throws on Length and also gives ""
            ' through the Catch.
            If NumeroIpPc.Length = 0 Then Exit Function
            ' Obtiene entrada de DNS de pc
            strNombreHost = System.Net.Dns.GetHostEntry(NumeroIpPc).HostName
            ' Mostrar nombre encerrado entre <>
            If blnCorchete Then
                ' With blnCorchete the name is wrapped as in "<equipo.dominio>", which is the form
                ' xPing and TraceRoute append after an address.
                ObtenerNombrePC = "<" & strNombreHost & ">"
            Else
                ObtenerNombrePC = strNombreHost
            End If
        Catch ex As Exception
            ' Any lookup failure gives "" instead of an exception, so a report line simply has no
            ' name.
            Return ""
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Retorna los números IP de un equipo
    '   Entradas:       NombreHost -> Nombre del Host a obtener la IP
    '   Retorno:        Retorna los números IP de una Colección
    ' *******************************************************************
    Friend Function ObetenerIPColeccion(ByVal NombreHost As String) As Collection
        ' Entries are the address strings in AddressList order, which can mix IPv4 and IPv6. A VB
        ' Collection is indexed from 1.
        Dim objColeccionIPs As New Collection
        Dim objDirIPS() As System.Net.IPAddress
        Dim DirIP As System.Net.IPHostEntry
        Dim lngCntIP As Integer
        Try
            DirIP = System.Net.Dns.GetHostByName(NombreHost)
            objDirIPS = DirIP.AddressList()
            For lngCntIP = 0 To (objDirIPS.Length - 1)
                objColeccionIPs.Add(objDirIPS(lngCntIP).ToString)
            Next
            ObetenerIPColeccion = objColeccionIPs
        Catch ex As Exception
            ' A failed lookup returns Nothing, not an empty Collection, so callers must test for
            ' Nothing before reading Count or items.
            ObetenerIPColeccion = Nothing
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Retorna el número IP de un equipo
    '   Entradas:       NombreHost -> Nombre del Host a obtener la IP
    '   Retorno:        Retorna los números IP de una Colección
    '   Nota:           Retorna el IPv6 convertido a IPv4
    ' *******************************************************************
    Friend Function ObetenerIP(ByVal NombreHost As String) As String
        Dim objIPAddress As System.Net.IPAddress
        Try
            ObetenerIP = ""
            Dim objDNS As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(NombreHost)
            ' Only the first address is used. IPAddress.Address is the IPv4 value as a Long, and
            ' the IPAddress rebuilt from it prints the same dotted text. For an IPv6 entry that
            ' property throws, so the Catch returns "".
            objIPAddress = New System.Net.IPAddress(objDNS.AddressList(0).Address)
            ' Número IP Convertido
            Dim strIPv4 As String = objIPAddress.ToString()
            ' Retornar IP
            objDNS = Nothing
            ObetenerIP = strIPv4
        Catch ex As Exception
            ObetenerIP = ""
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Obtener detalles de DNS de PC
    ' *******************************************************************
    Friend Function DetallesHostPc() As String
        Const cnsNombreFun As String = "DetallesHostPc"
        Dim intCnt As Integer
        Dim strNomHost As String
        Dim objAliasHost() As String
        Dim objDirIPS() As System.Net.IPAddress
        Dim DirIP As System.Net.IPHostEntry
        Try
            ' Obtener detalles del Host DNS de la PC
            DirIP = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName)
            objDirIPS = DirIP.AddressList
            objAliasHost = DirIP.Aliases
            ' Nombre del HOST
            strNomHost = "x:\>Nombre Host/PC: " & DirIP.HostName & vbNewLine
            ' Nombre Alias del pc
            strNomHost &= vbCr & "x:\>Alias: " & vbNewLine
            ' An empty alias list leaves the "Alias:" header with no entries under it.
            For intCnt = 0 To (objAliasHost.Length - 1)
                strNomHost &= "x:\>    " & objAliasHost(intCnt).ToString & vbNewLine
            Next
            ' Detalles de direcciones IPs
            strNomHost &= vbCr & "x:\>Direcciones IPs: " & vbNewLine
            For intCnt = 0 To (objDirIPS.Length - 1)
                strNomHost &= "x:\>    " & objDirIPS(intCnt).ToString & vbNewLine
            Next
            'Mensaje de finalizacion
            strNomHost &= vbNewLine & "x:\>Comando ejecutado con éxito"
            ' Retornar detalles Host
            DetallesHostPc = strNomHost
        Catch ex As Exception
            ' On failure the caller still gets text in the report style: the prompt, "Error:" and
            ' the exception message.
            DetallesHostPc = "x:\>Error: " & vbNewLine & ex.Message
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Retorna el número IP de un equipo
    '   Entradas:       NombreHost -> Nombre del Host a obtener la IP
    '   Retorno:        Número IP (o nada si no se encuentra)
    ' *******************************************************************
    Function IPDeNombre(ByVal NombreHost As String) As String
        Const cnsNombreFun As String = "IPDeNombre"
        Dim objDNS As System.Net.IPHostEntry
        Try
            IPDeNombre = ""
            ' An empty name gives "" without a lookup.
            If NombreHost.Length = 0 Then Exit Function
            objDNS = System.Net.Dns.GetHostByName(NombreHost)
            ' GetValue(0) returns Object, so it is cast back to IPAddress before ToString. The
            ' first entry may be IPv4 or IPv6, and an empty list throws into the Catch.
            IPDeNombre = CType(objDNS.AddressList.GetValue(0), IPAddress).ToString
        Catch ex As Exception
            IPDeNombre = ""
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Funcion que hace Ping a una Pc
    '   Entrada/Salida: ($, Sal) Direccion IP o Nombre del equipo
    ' *******************************************************************
    Friend Function HacerPing(Optional ByVal NombreIP_Servidor As String = "", _
                              Optional ByVal blnMostrarMensajes As Boolean = True) As Boolean
        Dim pingOut As System.Net.NetworkInformation.PingReply
        Dim strNombreServidor As String = ""
        Try
            HacerPing = False
            ' With no argument the target comes from an InputBox, trimmed. Cancel returns "",
            ' which falls into the empty check below.
            If NombreIP_Servidor.Length = 0 Then
                strNombreServidor = InputBox("Ingrese Nombre o IP Equipo Remoto", "PING").Trim
            Else
                strNombreServidor = NombreIP_Servidor
            End If
            If strNombreServidor.Length = 0 Then
                ' This message shows even when blnMostrarMensajes is False, and the result stays
                ' False.
                MessageBox.Show("Debe ingresar un Nombre o una IP válida.", g_strApp, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            ' Validar que el Numero IP sea Válido
            If IsNumeric(strNombreServidor) Then
                If EsIp(strNombreServidor) = False Then
                    MessageBox.Show("No es una dirección IP válida.", g_strApp, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Function
                End If
            End If

            ' DoEvents lets the form repaint after the InputBox closes, before the blocking Send.
            ' The wait cursor covers that call.
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            ' Send with only a host uses the Ping class defaults. Using releases the Ping object
            ' right after its single reply.
            Using p As New System.Net.NetworkInformation.Ping() ' Instanciamos un nuevo ping.

                ' Enviamos respuesta desde un servidor remoto.
                pingOut = p.Send(strNombreServidor)
            End Using
            ' The cursor is reset here on the normal path and in the Catch, so it never stays a
            ' wait cursor after the function returns.
            Cursor.Current = Cursors.Arrow

            ' Every status other than Success, not only TimedOut, gets the same timeout text and
            ' returns False.
            If Not (pingOut.Status = Net.NetworkInformation.IPStatus.Success) Then
                If blnMostrarMensajes Then
                    MessageBox.Show("Se ha sobrepasado el tiempo de espera para establecer una conexión con (" & strNombreServidor & _
                                    "). Dirección IP o nombre del host (" & strNombreServidor & ") es incorrecta. ", g_strApp, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Return False
            Else
                If blnMostrarMensajes Then MessageBox.Show("Ping a (" & strNombreServidor & ") realizado con éxito.", _
                                                           g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If
        Catch ex As Exception
            ' Exceptions from Send land here, such as a host name that cannot be resolved. The
            ' message lists checks for the user and ends with ex.Message.
            Cursor.Current = Cursors.Arrow
            Dim strMsg As String
            HacerPing = False
            strMsg = "Error al intentar establecer una conexión con [" & strNombreServidor & "]." & vbLf
            strMsg &= "---------------------------------------------------------------------------" & vbLf
            strMsg &= "Verifique que el nombre o número IP del equipo remoto sea el correcto." & vbLf & vbLf
            strMsg &= "Verifique que el cable de red este conectado al punto de red y a su pc o "
            strMsg &= "que se encuentre en perfectas condiciones. " & vbLf & vbLf
            strMsg &= "Verifique que la red este activa." & vbLf & vbLf
            strMsg &= "Verifique que el Firewall (Cortafuego) de Windows o algún dispositivo en la red esten bloqueando la comunicación con el equipo remoto." & vbLf & vbLf
            strMsg &= "Verifique los puntos en el Suiche de red (switche) estén  conectados." & vbLf & vbLf
            strMsg &= "Sí el problema continua comuníquese con el administrador de la red." & vbLf
            strMsg &= "---------------------------------------------------------------------------" & vbLf
            strMsg &= ex.Message
            If blnMostrarMensajes Then
                MessageBox.Show(strMsg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Funcion que hace Ping a una Pc
    '   Entrada/Salida: ($, Sal) Direccion IP o Nombre del equipo
    ' *******************************************************************
    Friend Function xPing(Optional ByVal NumeroIP As String = "",
                            Optional ByVal numberOfPings As Integer = 4,
                            Optional ByVal pingTimeout As Integer = 5000,
                            Optional ByVal byteSize As Integer = 32,
                            Optional ByVal Ttl As Integer = 128,
                            Optional ByVal NoDesfragmentar As Boolean = True) As String
        Try
            xPing = ""
            ' Unlike HacerPing, a host name is refused: the target must pass EsIp and is later
            ' parsed with IPAddress.Parse.
            If NumeroIP.Length = 0 Then
                NumeroIP = InputBox("Ingrese el número IP del Equipo Remoto:", "PING").Trim
            End If

            If NumeroIP.Length = 0 Then
                MessageBox.Show("Debe ingresar una IP válida.", g_strApp,
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            ' Validar que el Numero IP sea Válido
            If EsIp(NumeroIP) = False Then
                MessageBox.Show("No es una dirección IP válida.", g_strApp,
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            ' The start time is taken before any network call, so the time in the footer covers
            ' the name lookups as well as the pings.
            Dim dtmHoraInicioProceso As Date = Date.Now
            Dim str As System.Text.StringBuilder = Nothing
            Application.DoEvents()
            ' One Ping object serves every send in the loop and is released when Using ends.
            Using objPing As New System.Net.NetworkInformation.Ping()
                Dim objPingOptions As System.Net.NetworkInformation.PingOptions = Nothing
                Dim objPingReply As System.Net.NetworkInformation.PingReply = Nothing
                Dim ip As System.Net.IPAddress = Nothing
                Dim strHost As String = NumeroIP
                ' The payload is byteSize zero bytes. byteSize 32 gives New Byte(31), which is 32
                ' bytes, and byteSize 0 gives an empty buffer.
                Dim buffer As Byte() = New Byte(byteSize - 1) {}
                Dim cntPing As Integer
                Dim intPingEnviados As Integer = 0
                Dim intPingRecibidos As Integer = 0
                Dim intPingPerdidos As Integer = 0
                ' Zero in longTiempoMinimo means no reply has been timed yet, so the first
                ' successful reply sets both the minimum and the maximum.
                Dim longTiempoMinimo As Long = 0
                Dim longTiempoMaximo As Long = 0
                Dim strResMsgError As String = ""

                ' Asegurarse que el valor de ttl no sobrepase los 255 
                If Ttl > 255 Then Ttl = 128
                ' 128 – Windows
                ' 255 – Unix/Linux/Mac Os x 

                ' Establecemos dos parámetros para nuestro ping a enviar (ttl y dontDesfragmentar)
                '  ttl = Indica la cantidad de Host que puede cruzar antes de "morir" / descartarse
                objPingOptions = New System.Net.NetworkInformation.PingOptions()
                ' Ttl values above 255 were replaced with 128 just above. DontFragment and Ttl
                ' apply to every Send in the loop.
                objPingOptions.DontFragment = NoDesfragmentar
                objPingOptions.Ttl = Ttl
                ' Parse throws FormatException for text that is not an address, and the Catch
                ' turns that into the error text and a message box.
                ip = System.Net.IPAddress.Parse(strHost)  ' Parseamos la cadena stHost a ip y lo guardamos
                str = New System.Text.StringBuilder()
                ' The header calls ObtenerNombrePC, a reverse lookup that can take time before the
                ' first ping. When it fails it yields "", and the header keeps only the address.
                str.AppendLine(String.Format("Haciendo ping a {2} [{0}] con {1} bytes de datos:", ip, byteSize, ObtenerNombrePC(ip.ToString(), True)))
                str.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                str.AppendLine("Ping       Respuesta desde          Bytes             Tiempo (ms)         Tiempo de vida útil (TTL)")
                str.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                Cursor.Current = Cursors.WaitCursor
                ' Mandamos nuestro ping a un bucle (mientras el contador sea menor a los pings a enviar)
                For cntPing = 0 To (numberOfPings - 1)
                    ' Each pass sends one echo and waits up to pingTimeout ms, so the defaults can
                    ' block for up to 4 × 5000 = 20 s. DoEvents after each reply keeps the form
                    ' responsive between sends.
                    intPingEnviados += 1
                    objPingReply = objPing.Send(ip, pingTimeout, buffer, objPingOptions)
                    Application.DoEvents()
                    If objPingReply.Status = Net.NetworkInformation.IPStatus.Success Then
                        ' Conducta ante respuesta del equipo destinatario:
                        ' " " -> Ping       -> Respuesta desde          -> Bytes             -> Tiempo (ms)         -> Tiempo de vida útil (TTL)
                        str.AppendLine(String.Format("{0}              {1}              {2}                     {3}                         {4}",
                                           cntPing + 1,
                                           ip,
                                           byteSize,
                                           objPingReply.RoundtripTime,
                                           objPingReply.Options.Ttl))
                        ' Trace with replies of 12, 8 and 15 ms: the first sets min and max to 12,
                        ' then 8 lowers min to 8, then 15 raises max to 15. With ElseIf a reply
                        ' updates only one bound, which is enough because a new value cannot be
                        ' both below min and above max.
                        If longTiempoMinimo = 0 Then
                            longTiempoMinimo = objPingReply.RoundtripTime
                            longTiempoMaximo = longTiempoMinimo
                        Else
                            If objPingReply.RoundtripTime < longTiempoMinimo Then
                                longTiempoMinimo = objPingReply.RoundtripTime
                            ElseIf objPingReply.RoundtripTime > longTiempoMaximo Then
                                longTiempoMaximo = objPingReply.RoundtripTime
                            End If
                        End If
                        intPingRecibidos += 1
                    Else
                        ' Maps each failure status to a Spanish text for the report line. There is
                        ' no Case Else, so an unlisted status reuses the text of the previous
                        ' failed reply, or "" on the first.
                        Select Case objPingReply.Status
                            Case Net.NetworkInformation.IPStatus.BadDestination
                                strResMsgError = "IP DESTINO NO PROCESA SOLICITUDES"
                            Case Net.NetworkInformation.IPStatus.BadHeader
                                strResMsgError = "ENCABEZADO INVÁLIDO"
                            Case Net.NetworkInformation.IPStatus.BadOption
                                strResMsgError = "OPCIÓN INVÁLIDA"
                            Case Net.NetworkInformation.IPStatus.BadRoute
                                strResMsgError = "RUTA INVÁLIDAD ENTRE ORIGEN Y DESTINO"
                            Case Net.NetworkInformation.IPStatus.DestinationHostUnreachable
                                strResMsgError = "NO SE HA LOCALIZADO EQUIPO DESTINO"
                            Case Net.NetworkInformation.IPStatus.DestinationNetworkUnreachable
                                strResMsgError = "NO SE HA ALCANZADO LA RED QUE CONTIENE EL EQUIPO DESTINO"
                            Case Net.NetworkInformation.IPStatus.DestinationPortUnreachable
                                strResMsgError = "PUERTO EQUIPO DESTINO NO DISPONIBLE"
                            Case Net.NetworkInformation.IPStatus.DestinationProhibited
                                strResMsgError = "EQUIPO DESTINO PROHIBIDO (CONFIGURACIÓN ADMINISTRATIVA)"
                            Case Net.NetworkInformation.IPStatus.DestinationProtocolUnreachable
                                strResMsgError = "PROTOCOLO NO ADMITE PAQUETES"
                            Case Net.NetworkInformation.IPStatus.DestinationScopeMismatch
                                strResMsgError = "DIRECCIONES NO PERTENECEN AL MISMO ÁMBITO (DIFERENCIA DE INTERFAZ DE ENRUTADOR)"
                            Case Net.NetworkInformation.IPStatus.DestinationUnreachable
                                strResMsgError = "ERROR DE SOLICITUD DE ECO (CAUSA DESCONOCIDA)"
                            Case Net.NetworkInformation.IPStatus.HardwareError
                                strResMsgError = "ERROR DE HARDWARE"
                            Case Net.NetworkInformation.IPStatus.IcmpError
                                strResMsgError = "ERROR DE PROTOCOLO ICMP"
                            Case Net.NetworkInformation.IPStatus.NoResources
                                strResMsgError = "RECURSOS DE RED INSUFICIENTES"
                            Case Net.NetworkInformation.IPStatus.PacketTooBig
                                strResMsgError = "PAQUETE DE ENVÍO DEMASIADO GRANDE"
                            Case Net.NetworkInformation.IPStatus.ParameterProblem
                                strResMsgError = "PROBLEMAS DE PROCESAMIENTOS DE ENCABEZADO POR DATOS INVÁLIDOS"
                            Case Net.NetworkInformation.IPStatus.SourceQuench
                                strResMsgError = "ESPACIO DE COLA DE SALIDA INSUFICIENTE/PAQUETES NO PROCESADOS"
                            Case Net.NetworkInformation.IPStatus.TimedOut
                                strResMsgError = "EL TIEMPO DE ESPERA DE LA SOLICITUD HA FINALIZADO"
                            Case Net.NetworkInformation.IPStatus.TimeExceeded
                                strResMsgError = "TIEMPO EXCEDIDO"
                            Case Net.NetworkInformation.IPStatus.TtlExpired
                                strResMsgError = "PERIODO DE VIDA (TTL) EXCEDIDO"
                            Case Net.NetworkInformation.IPStatus.TtlReassemblyTimeExceeded
                                strResMsgError = "TIEMPO EXCEDIDO PARA REENZAMBLADO DE FRAGMENTOS TRASMITIDOS"
                            Case Net.NetworkInformation.IPStatus.Unknown
                                strResMsgError = "ERROR DESCONOCIDO"
                            Case Net.NetworkInformation.IPStatus.UnrecognizedNextHeader
                                strResMsgError = "CABECERA SIGUIENTE NO RECONOCIDA"
                        End Select
                        ' Conducta ante no recibir respuesta del equipo destinatario:
                        str.AppendLine((cntPing + 1) & "    »»»»»»" & strResMsgError & "««««««")
                        ' Every pass adds one to either received or lost, so Enviados always
                        ' equals Recibidos plus Perdidos.
                        intPingPerdidos += 1
                    End If
                Next
                str.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                str.AppendLine(String.Format("Estadísticas de ping para [{0}], Paquetes:", ip))
                str.AppendLine(vbTab & vbTab & "Enviados                Recibidos               Perdidos")
                ' Counts are padded to the width of the sent count, so 10 sent and 9 received
                ' gives " 9". The loss share is Perdidos / Enviados × 100 as a Double rounded to 2
                ' places: 1 of 4 gives 25 and 1 of 3 gives 33.33. With numberOfPings 0 it is 0/0,
                ' which is not a number.
                str.AppendLine(String.Format(vbTab & vbTab & "   {0}                           {1}                            {2}  {3}", intPingEnviados.ToString.PadLeft(intPingEnviados.ToString.Length, " "),
                                                                                              intPingRecibidos.ToString.PadLeft(intPingEnviados.ToString.Length, " "),
                                                                                              intPingPerdidos.ToString.PadLeft(intPingEnviados.ToString.Length, " "),
                                                                                              "(" & Math.Round(((intPingPerdidos / intPingEnviados) * 100), 2) & "%)"))
                str.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                str.AppendLine("Tiempo aproximado del recorrido ida y vuelta en milisegundos:")
                str.AppendLine(vbTab & vbTab & "Mínimo                    Máximo                  Media")
                ' Media is the midpoint of min and max, not the mean of all replies, so 8 and 15
                ' give 11.5. With no successful reply all three show 0.
                str.AppendLine(String.Format(vbTab & vbTab & "  {0}ms                       {1}ms                        {2}ms", longTiempoMinimo, longTiempoMaximo, (longTiempoMinimo + longTiempoMaximo) / 2))
                str.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                ' This success line is written whatever the replies were, even when every ping was
                ' lost.
                str.AppendLine("x:\>Ping ejecutado exitosamente.")
                Dim dtmHoraFinProceso As Date = Date.Now()
                str.AppendLine("x:\>Tiempo del proceso " & TiempoProceso(dtmHoraInicioProceso, dtmHoraFinProceso))
                objPingOptions = Nothing
                objPingReply = Nothing
                ip = Nothing
            End Using
            ' Resultado
            xPing = str.ToString
            Cursor.Current = Cursors.Arrow
        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            ' On any exception the caller gets a fixed one-line error text, and the details appear
            ' only in the message box.
            xPing = "x:\>Error al ejecutar Ping"
            MessageBox.Show(">Error: " & vbLf & ex.Message, g_strApp,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Funcion que hace un rastreado de red
    '   Entrada/Salida: ($, Sal) Ejecuta una traza de red a un equipo
    '                   remoto
    '   NOTA:           IPv6 secomporta igual que un Ping, cuando se
    '                   hace a través de Internet
    ' *******************************************************************
    Friend Function TraceRoute(Optional ByVal NombreIP_Servidor As String = "",
                               Optional ByVal SaltosMaximos As Integer = 6,
                               Optional ByVal pingTimeout As Integer = 5000,
                               Optional ByVal byteSize As Integer = 32,
                               Optional ByVal Ttl As Integer = 1,
                               Optional ByVal NoDesfragmentar As Boolean = True) As String
        Dim strNombreServidor As String
        Try
            strNombreServidor = ""
            TraceRoute = ""
            If NombreIP_Servidor.Length = 0 Then
                strNombreServidor = InputBox("Ingrese Nombre o IP Equipo Remoto", "Traza de Red").Trim
            Else
                strNombreServidor = NombreIP_Servidor
            End If
            If strNombreServidor.Length = 0 Then
                MessageBox.Show("Debe ingresar un Nombre o una IP válida.", g_strApp,
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            ' Validar que el Numero IP sea Válido
            If IsNumeric(strNombreServidor) Then
                If EsIp(strNombreServidor) = False Then
                    MessageBox.Show("No es una dirección IP válida.", g_strApp,
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Function
                End If
            End If

            ' A name is resolved through DNS and an IP string is taken as it is; only the first
            ' address is used, which may be IPv6. A failed lookup throws and ends in the error
            ' text of the Catch block.
            Dim objIp As System.Net.IPAddress = System.Net.Dns.GetHostAddresses(strNombreServidor)(0)
            Dim sb As New System.Text.StringBuilder()
            Dim dtmHoraInicioProceso As Date = Date.Now
            Application.DoEvents()
            Using pingSender As New System.Net.NetworkInformation.Ping()
                Dim options As New System.Net.NetworkInformation.PingOptions()
                Dim objStopwatch As New Stopwatch()
                Dim buffer As Byte()
                Dim intSalto As Integer
                Dim reply As System.Net.NetworkInformation.PingReply

                ' As in xPing, the payload is byteSize zero bytes.
                buffer = New Byte(byteSize - 1) {}

                ' Asegurarse que el valor de ttl no sobrepase los 255
                If Ttl > 255 Then Ttl = 128

                ' Ttl starts at the parameter, 1 by default, so the first packet dies at the first
                ' hop. A Ttl above 255 became 128 just above.
                options.DontFragment = NoDesfragmentar
                options.Ttl = Ttl

                ' The header shows the resolved address passed through ConvertirIPv6_IPv4, not the
                ' name that was typed.
                sb.AppendLine(String.Format("Trazando ruta a [{0}] sobre caminos de {1} saltos como máximo:", ConvertirIPv6_IPv4(objIp.ToString), SaltosMaximos))
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine("Traza                      Tiempo (ms)                          Dirección")
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")

                Cursor.Current = Cursors.WaitCursor
                ' One Send per hop, with Ttl rising by one each time: a hop that drops the packet
                ' when Ttl runs out answers from its own address, so line n shows hop n until the
                ' target answers with Success. With the defaults, if hops 1 to 3 answer TtlExpired
                ' and the target answers at Ttl 4, there are four lines. A target that is never
                ' reached gives six.
                For intSalto = 1 To SaltosMaximos

                    ' The Stopwatch times the whole Send because PingReply.RoundtripTime is 0 for
                    ' replies other than Success, such as a hop's TtlExpired answer.
                    objStopwatch.Reset()
                    objStopwatch.Start()
                    reply = pingSender.Send(objIp, pingTimeout, buffer, options)
                    objStopwatch.Stop()
                    Application.DoEvents()
                    ' A reply with an address gets the elapsed time, the address and the bracketed
                    ' name, and ObtenerNombrePC adds a reverse lookup per hop. A reply without an
                    ' address is shown as a timeout, with pingTimeout in place of a time.
                    If (reply.Address IsNot Nothing) Then
                        sb.AppendLine(String.Format(" {0}" & vbTab & vbTab & "     {1} " & vbTab & vbTab & "        {2} {3}", intSalto, objStopwatch.ElapsedMilliseconds, ConvertirIPv6_IPv4(reply.Address.ToString), ObtenerNombrePC(reply.Address.ToString(), True)))
                    Else
                        sb.AppendLine(String.Format(" {0}" & vbTab & vbTab & "     {1} " & vbTab & vbTab & "        {2} {3}", intSalto, CStr(pingTimeout) & "  »»»»TIEMPO DE ESPERA AGOTADO««««", "", ""))
                    End If

                    ' Only Success ends the loop early. Any other status, including TtlExpired,
                    ' moves on to the next Ttl.
                    If reply.Status = Net.NetworkInformation.IPStatus.Success Then Exit For
                    options.Ttl += 1 ' Aumentar en uno el valor Ttl por cada ciclo
                Next
                objStopwatch.Stop()
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                ' This line is written whether or not the target was reached within SaltosMaximos
                ' hops.
                sb.AppendLine("x:\>Traza completa.")
                Dim dtmHoraFinProceso As Date = Date.Now()
                sb.AppendLine("x:\>Tiempo del proceso " & TiempoProceso(dtmHoraInicioProceso, dtmHoraFinProceso))
                pingSender.Dispose()
                options = Nothing
                objStopwatch = Nothing
            End Using
            ' Resultado
            TraceRoute = sb.ToString
            Cursor.Current = Cursors.Arrow
        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            ' Errors such as a failed DNS lookup or a byteSize below 0 give this fixed text after
            ' the message box.
            TraceRoute = "x:\>Error al ejecutar traza de red."
            MessageBox.Show(">Error: " & vbLf & ex.Message, g_strApp,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Permite obtener el tiempo transcurrido
    '                   resultado suministrado en la cadena
    '                   str como una Time Span.
    '   Entradas:       Hora Inicial | Hora Final
    '   Resultado:      Periodo de Tiempo 00:00:00
    ' *******************************************************************
    Friend Function TiempoProceso(ByVal xInicio As DateTime, ByVal xFin As DateTime) As String
        Try
            ' Only the Hours, Minutes and Seconds parts are printed, so whole days are dropped and
            ' fractions of a second are cut. For example, 1 h 2 min 3.9 s gives "01:02:03", and 25
            ' h 5 s gives "01:00:05".
            Dim elapsedSpan As New TimeSpan(xFin.Ticks - xInicio.Ticks)
            Return elapsedSpan.Hours.ToString("00") & ":" & elapsedSpan.Minutes.ToString("00") & ":" & elapsedSpan.Seconds.ToString("00")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' *******************************************************************
    '   Descripción:    Función auxiliar que convierte la dirección IPv6
    '                   A IPv4.
    '   Entradas:       ipAddr = Dirección IP a convertir
    '   Resultado:      Dirección IP en formato IPv4
    ' *******************************************************************
    Private Function ConvertirIPv6_IPv4(ByVal ipAddr As String) As String
        Try
            ConvertirIPv6_IPv4 = ""
            Dim strTemporal As String = ""
            ' An address string gives that address itself, without a DNS query, so the line shows
            ' the address that replied, also when it has no reverse record.
            Dim objDirIPS As System.Net.IPAddress() = Net.Dns.GetHostAddresses(ipAddr)
            Dim cntIP As Integer
            ' DoEvents lets the form repaint between the per-hop calls that TraceRoute makes into
            ' this function.
            Application.DoEvents()

            ' Each IPv4 entry overwrites strTemporal, and an IPv6 entry is kept only while nothing
            ' has been taken, so the result is the last IPv4 address, or else the first IPv6
            ' address, in AddressList order. The result is "" when the list is empty.
            For cntIP = 0 To (objDirIPS.Length - 1)
                ' Mapear IPv6 a IPv4
                If objDirIPS(cntIP).AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then strTemporal = objDirIPS(cntIP).ToString
                If objDirIPS(cntIP).AddressFamily = System.Net.Sockets.AddressFamily.InterNetworkV6 Then
                    Console.WriteLine(objDirIPS(cntIP).IsIPv6LinkLocal)
                    If strTemporal.Length = 0 Then strTemporal = objDirIPS(cntIP).ToString
                End If
            Next
            ConvertirIPv6_IPv4 = strTemporal
        Catch ex As Exception
            ' A lookup failure gives "", so the TraceRoute line shows no address but still calls
            ' ObtenerNombrePC for the name.
            ConvertirIPv6_IPv4 = ""
        End Try
    End Function

End Module
