' Network helpers for a Windows Forms program: reopening the shared connection cn, taking a server
' name from a connection-style string, forward and reverse DNS lookups, and console-style ping and
' route-tracing reports. The lookup functions catch their own exceptions and return an empty
' string or Nothing, so callers must test the result rather than catch errors. HacerPing, xPing
' and TraceRoute prompt with InputBox when no target is passed, show message boxes titled with
' g_strApp, and switch to the wait cursor while sending. xPing and TraceRoute build text whose
' lines start with the x:\> prompt. Both use ObtenerNombrePC for reverse names and TiempoProceso
' for the elapsed-time line, and TraceRoute also prints addresses through ConvertirIPv6_IPv4.
Imports System
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices

Module Red

    Friend g_strNombreServidor As String

    ''' <summary>
    ''' Closes and then reopens cn, and returns True only when Open succeeds. If Open fails, control
    ''' jumps to LblError, where pg.f_blnError is called, and the function returns False. The
    ''' optional message box only confirms success.
    ''' </summary>
    Friend Function Reconexion(Optional ByVal blnMostrarMensaje As Boolean = True) As Boolean
        ' Close runs under Resume Next, so closing a connection that is already closed or broken
        ' cannot stop the reopen. GoTo 0 ends that mode before Open, so errors from Open are not
        ' silently skipped.
        On Error Resume Next
        Dim blnError As Boolean
        blnError = False
        ' The return value is preset to False, so every exit except the explicit Return True
        ' reports failure.
        Reconexion = blnError
        cn.Close()
        On Error GoTo 0

        On Error GoTo LblError
        cn.Open()

        If blnMostrarMensaje Then
            MessageBox.Show("Conexión reestablecida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        Return True

LblError:
        Dim strTitulo As String = ""
        ' strTitulo is passed empty; blnError is False on both branches, so the result assigned
        ' below is False.
        If pg.f_blnError(strTitulo) Then
            blnError = False
        End If
        Reconexion = blnError
    End Function

    ''' <summary>
    ''' Returns the text before the first backslash, for example SRV01\SQLEXPRESS gives SRV01. It
    ''' returns the whole string when there is no backslash or when Expresion_Regular.EsIp accepts
    ''' it. An empty input gives empty, and Nothing fails on .Length inside the Try, which also
    ''' gives empty.
    ''' </summary>
    Friend Function f_strNombreServidor(ByVal strCadenaEvaluar As String) As String

        Dim strServidor As String = ""
        Dim cadBuscar As String = "\"

        Try
            f_strNombreServidor = ""

            If strCadenaEvaluar.Length = 0 Then
                Exit Function
            End If

            ' cadBuscar is the one-character backslash, so its length 1 converts to True and the
            ' backslash search runs.
            If cadBuscar.Length Then
                If Expresion_Regular.EsIp(strCadenaEvaluar) Then
                    strServidor = strCadenaEvaluar.Substring(0, strCadenaEvaluar.Length)
                Else

                    ' IndexOf from position 0 finds the first backslash, so A\B\C yields A.
                    If strCadenaEvaluar.IndexOf(cadBuscar, 0) <> -1 Then
                        strServidor = strCadenaEvaluar.Substring(0, strCadenaEvaluar.IndexOf(cadBuscar, 0))
                    Else
                        strServidor = strCadenaEvaluar.Substring(0, strCadenaEvaluar.Length)
                    End If
                End If
            Else
                strServidor = strCadenaEvaluar.Substring(0, strCadenaEvaluar.Length)
            End If

            f_strNombreServidor = strServidor

        Catch ex As Exception
            f_strNombreServidor = ""
        End Try


    End Function

    ''' <summary>
    ''' Devuelve el nombre de la pc remota
    ''' </summary>
    ''' <param name="NumeroIpPc">Número IP Remota</param>
    ''' <param name="blnCorchete">Enmarca el nombre de la pc remota</param>
    ''' <returns>Nombre pc remota</returns>
    Friend Function ObtenerNombrePC(ByVal NumeroIpPc As String, Optional ByVal blnCorchete As Boolean = False) As String

        Try
            ObtenerNombrePC = ""
            If NumeroIpPc.Length = 0 Then Exit Function

            ' GetHostEntry does a reverse lookup for an address string and a forward lookup for a
            ' name. Any resolution error goes to the Catch and returns empty, so an empty result
            ' cannot tell a missing name from a failed lookup.
            Dim strRET As String = Dns.GetHostEntry(NumeroIpPc).HostName

            ' With blnCorchete the name is wrapped in angle brackets, for example <server01>,
            ' which is the form xPing and TraceRoute append after an address.
            If blnCorchete Then
                ObtenerNombrePC = "<" & strRET & ">"
            Else
                ObtenerNombrePC = strRET
            End If


        Catch ex As Exception
            ObtenerNombrePC = ""
        End Try

    End Function


    ''' <summary>
    ''' Devuelve los números IP del nombre del servidor
    ''' </summary>
    ''' <param name="NombreHost"></param>
    ''' <returns></returns>
    Friend Function ObetenerIPColeccion(ByVal NombreHost As String) As Collection

        ' Each address is added as text, and VB Collection indexes start at 1. On any lookup
        ' failure the function returns Nothing instead of this collection, so callers must test
        ' for Nothing before iterating.
        Dim IPs As New Collection

        Try

            ' GetHostByName returns every address of the host in resolver order, and each one is
            ' copied below as a string.
            Dim tIPAdds As IPAddress() = _
                System.Net.Dns.GetHostByName(NombreHost).AddressList
            Dim IdxIP As Integer

            For IdxIP = 0 To tIPAdds.Length - 1
                IPs.Add(tIPAdds(IdxIP).ToString())
            Next

            Return IPs

        Catch ex As Exception
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Returns the first resolved address as text, or empty on failure. Rebuilding it from the Long
    ''' Address property works only for IPv4, because that property throws for an IPv6 address. A
    ''' host whose first address is IPv6, or that has no address, therefore yields empty.
    ''' </summary>
    Friend Function ObetenerIP(ByVal NombreHost As String) As String

        Try
            ObetenerIP = ""

            Dim HostData As IPHostEntry = Dns.GetHostByName(NombreHost)

            Dim strIPHost As String = (New IPAddress _
                                    (HostData.AddressList(0).Address)).ToString()
            HostData = Nothing
            Return strIPHost

        Catch ex As Exception
            ObetenerIP = ""

        End Try

    End Function

    ''' <summary>
    ''' Builds a console-style report of the local machine by resolving its own name: the host name,
    ''' each alias, each address, then a success line. On any exception it returns an error line
    ''' with the exception message instead, so it never throws.
    ''' </summary>
    Friend Function DetallesHostPc() As String
        Try
            Dim hDns As IPHostEntry = Dns.GetHostByName(Dns.GetHostName)

            Dim tIPAdds() As IPAddress = hDns.AddressList
            Dim tAliases() As String = hDns.Aliases

            Dim StrConsola As String = "x:\>Nombre Host/PC: " & hDns.HostName & vbNewLine
            ' vbCr before each heading, added to the previous vbNewLine, puts an extra break
            ' before the alias and address sections.
            StrConsola &= vbCr & "x:\>Alias: " & vbNewLine

            Dim i As Integer
            For i = 0 To tAliases.Length - 1
                StrConsola &= "x:\>    " & tAliases(i).ToString & vbNewLine
            Next i

            StrConsola &= vbCr & "x:\>Direcciones IPs: " & vbNewLine
            For i = 0 To tIPAdds.Length - 1
                StrConsola &= "x:\>    " & tIPAdds(i).ToString & vbNewLine
            Next i

            StrConsola &= vbNewLine & "x:\>Comando ejecutado con éxito"

            Return StrConsola

        Catch ex As Exception
            Return "x:\>Error: " & vbNewLine & ex.Message

        End Try

    End Function

    ''' <summary>
    ''' Obtiene la IP del nombre del Host
    ''' </summary>
    ''' <param name="NombreHost"></param>
    ''' <returns>Devuelve el número IP</returns>
    Public Function IPDeNombre(ByVal NombreHost As String) As String
        ' Unlike ObetenerIP, the first address is converted with ToString, so an IPv6 first entry
        ' is returned rather than failing. An empty or Nothing name, or an empty address list,
        ' gives empty.
        Try
            IPDeNombre = ""
            If NombreHost.Length = 0 Then Exit Function

            Return CType( _
                System.Net.Dns.GetHostByName(NombreHost). _
                    AddressList.GetValue(0), IPAddress).ToString()

        Catch ex As Exception
            Return ""
        End Try
    End Function

#Region "Traza de Red"
    ''' <summary>
    ''' Prueba la conexión enviando paquetes de eco (ping) a través de la red 
    ''' </summary>
    ''' <param name="NombreIP_Servidor">Nombre o IP del servidor</param>
    ''' <param name="blnMostrarMensajes">Muestra los mensajes de información</param>
    ''' <returns>Devuelve True o False</returns>
    ''' <remarks></remarks>
    Friend Function HacerPing(Optional ByVal NombreIP_Servidor As String = "", Optional ByVal blnMostrarMensajes As Boolean = True) As Boolean
        ' Declared outside the Try so the Catch can name the target in its message.
        Dim strServidor As String = ""
        Try

            HacerPing = False

            ' With no argument the user is asked through InputBox; Cancel returns an empty string,
            ' which the next check rejects.
            If NombreIP_Servidor.Length = 0 Then
                strServidor = InputBox("Ingrese Nombre o IP Equipo Remoto", "PING").Trim
            Else
                strServidor = NombreIP_Servidor
            End If

            ' This rejection and the next one show their message even when blnMostrarMensajes is
            ' False.
            If strServidor.Length = 0 Then
                MessageBox.Show("Debe ingresar un Nombre o una IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            If IsNumeric(strServidor) AndAlso Expresion_Regular.EsIp(strServidor) = False Then
                MessageBox.Show("No es una dirección IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            ' DoEvents lets the form repaint after the InputBox closes and before the blocking
            ' Send.
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor

            Dim objPing As New Ping
            Dim objPingReply As PingReply

            ' Send blocks the UI thread until a reply arrives or the wait ends; a name that cannot
            ' be resolved raises an exception, which the Catch handles.
            objPingReply = objPing.Send(strServidor)

            Cursor.Current = Cursors.Arrow

            If objPingReply.Status = IPStatus.Success Then
                If blnMostrarMensajes Then MessageBox.Show("Ping a (" & strServidor & ") realizado con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                HacerPing = True

            Else
                ' Every non-success status, not only a timeout, shows this timeout text.
                If blnMostrarMensajes Then MessageBox.Show("Se ha sobrepasado el tiempo de espera para establecer una conexión con (" & strServidor & "). Dirección IP o nombre del host (" & strServidor & ") es incorrecta. ", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                HacerPing = False
            End If

        Catch ex As Exception
            ' The cursor is restored here too, because an exception skips the reset that follows
            ' Send.
            Cursor.Current = Cursors.Arrow
            HacerPing = False
            Dim msg As String = "Error al intentar establecer una conexión con [" & strServidor & "]." & vbLf
            msg &= "---------------------------------------------------------------------------" & vbLf
            msg &= "Verifique que el nombre o número IP del equipo remoto sea el correcto." & vbLf & vbLf
            msg &= "Verifique que el cable de red este conectado al punto de red y a su pc o "
            msg &= "que se encuentre en perfectas condiciones. " & vbLf & vbLf
            msg &= "Verifique que la red este activa." & vbLf & vbLf
            msg &= "Verifique que el Firewall (Cortafuego) de Windows o algún dispositivo en la red esten bloqueando la comunicación con el equipo remoto." & vbLf & vbLf
            msg &= "Verifique los puntos en el Suiche de red (switche) estén  conectados." & vbLf & vbLf
            msg &= "Sí el problema continua comuníquese con el administrador de la red." & vbLf
            msg &= "---------------------------------------------------------------------------" & vbLf & ex.Message
            If blnMostrarMensajes Then MessageBox.Show(msg, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Sends numberOfPings echo requests to an IP literal and returns a report like the console
    ''' ping command. The report has one row per reply, the sent, received and lost counts with the
    ''' loss percentage, and the minimum, maximum and middle round-trip times. It returns empty on
    ''' bad input, and an error line after a message box on exception.
    ''' </summary>
    Friend Function xPing(
        Optional ByVal NumeroIP As String = "",
        Optional ByVal numberOfPings As Integer = 4,
        Optional ByVal pingTimeout As Integer = 5 * 1000,
        Optional ByVal byteSize As Integer = 32,
        Optional ByVal Ttl As Integer = 128,
        Optional ByVal NoDesfragmentar As Boolean = True
        ) As String

        Try
            xPing = ""
            ' Only an empty argument triggers the prompt, and it asks for an address because names
            ' are rejected below.
            If NumeroIP.Length = 0 Then
                NumeroIP = InputBox("Ingrese el número IP del Equipo Remoto:", "PING").Trim
            End If

            If NumeroIP.Length = 0 Then
                MessageBox.Show("Debe ingresar una IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            ' EsIp must accept the text because IPAddress.Parse below takes literals only; host
            ' names are not resolved here.
            If Not Expresion_Regular.EsIp(NumeroIP) Then
                MessageBox.Show("No es una dirección IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            ' dtInicio is taken before the reverse lookup and the pings, so the elapsed time
            ' covers the whole run.
            Dim dtInicio As Date = Date.Now, dtFin As Date
            Dim sb As StringBuilder = Nothing

            Application.DoEvents()

            Using objPing As New Ping()
                Dim objPingOptions As PingOptions = Nothing
                Dim objPingReply As PingReply = Nothing
                Dim ipAddr As IPAddress = Nothing
                Dim ipOrValue As String = NumeroIP
                ' The payload is byteSize zero bytes; 32 gives indexes 0 to 31, and 0 gives an
                ' empty array.
                Dim buffer As Byte() = New Byte(byteSize - 1) {}
                Dim nroPacketsSend, packetsReceived, packetsLost As Integer
                Dim minPingResp, maxPingResp As Long
                Dim estadoPaquete As String = ""

                ' A TTL above 255 cannot fit the 8-bit IP header field, so it falls back to 128;
                ' lower values pass unchanged.
                If Ttl > 255 Then Ttl = 128

                nroPacketsSend = 0
                packetsReceived = 0
                packetsLost = 0
                minPingResp = 0
                maxPingResp = 0

                objPingOptions = New PingOptions()
                objPingOptions.DontFragment = NoDesfragmentar
                objPingOptions.Ttl = Ttl

                ipAddr = IPAddress.Parse(ipOrValue)

                sb = New StringBuilder
                ' The header line does a reverse lookup through ObtenerNombrePC, so slow DNS
                ' delays the first line; if the lookup fails the name slot is blank.
                sb.AppendLine(String.Format("Haciendo ping a {2} [{0}] con {1} bytes de datos:", ipAddr, byteSize, ObtenerNombrePC(ipAddr.ToString, True)))
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine("Ping       Respuesta desde          Bytes             Tiempo (ms)         Tiempo de vida útil (TTL)")
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")

                Cursor.Current = Cursors.WaitCursor

                For i As Integer = 0 To numberOfPings - 1
                    nroPacketsSend += 1
                    ' Each send reuses the same buffer and options and waits up to pingTimeout
                    ' milliseconds.
                    objPingReply = objPing.Send(ipAddr, pingTimeout, buffer, objPingOptions)
                    ' DoEvents between sends keeps the form repainting during a long run.
                    Application.DoEvents()

                    If objPingReply.Status = IPStatus.Success Then
                        sb.AppendLine(String.Format("{0}              {1}              {2}                     {3}                         {4}", i + 1, ipAddr, byteSize, objPingReply.RoundtripTime, objPingReply.Options.Ttl))

                        ' A minimum of 0 means no success yet, so the first reply sets both
                        ' extremes. For replies of 10, 8 and 15 ms, the second sets min to 8 and
                        ' the third sets max to 15.
                        If minPingResp = 0 Then
                            minPingResp = objPingReply.RoundtripTime
                            maxPingResp = minPingResp
                        ElseIf objPingReply.RoundtripTime < minPingResp Then
                            minPingResp = objPingReply.RoundtripTime
                        ElseIf objPingReply.RoundtripTime > maxPingResp Then
                            maxPingResp = objPingReply.RoundtripTime
                        End If

                        packetsReceived += 1

                    Else
                        ' Maps the failure status to a Spanish label. A status not listed falls to
                        ' Case Else and reuses the label from the previous failure, or stays empty
                        ' if there was none.
                        Select Case objPingReply.Status
                            Case IPStatus.BadDestination : estadoPaquete = "IP DESTINO NO PROCESA SOLICITUDES"
                            Case IPStatus.BadHeader : estadoPaquete = "ENCABEZADO INVÁLIDO"
                            Case IPStatus.BadOption : estadoPaquete = "OPCIÓN INVÁLIDA"
                            Case IPStatus.BadRoute : estadoPaquete = "RUTA INVÁLIDAD ENTRE ORIGEN Y DESTINO"
                            Case IPStatus.DestinationHostUnreachable : estadoPaquete = "NO SE HA LOCALIZADO EQUIPO DESTINO"
                            Case IPStatus.DestinationNetworkUnreachable : estadoPaquete = "NO SE HA ALCANZADO LA RED QUE CONTIENE EL EQUIPO DESTINO"
                            Case IPStatus.DestinationPortUnreachable : estadoPaquete = "PUERTO EQUIPO DESTINO NO DISPONIBLE"
                            Case IPStatus.DestinationProtocolUnreachable : estadoPaquete = "EQUIPO DESTINO PROHIBIDO (CONFIGURACIÓN ADMINISTRATIVA)"
                            Case IPStatus.DestinationScopeMismatch : estadoPaquete = "DIRECCIONES NO PERTENECEN AL MISMO ÁMBITO (DIFERENCIA DE INTERFAZ DE ENRUTADOR)"
                            Case IPStatus.DestinationUnreachable : estadoPaquete = "ERROR DE SOLICITUD DE ECO (CAUSA DESCONOCIDA)"
                            Case IPStatus.HardwareError : estadoPaquete = "ERROR DE HARDWARE"
                            Case IPStatus.IcmpError : estadoPaquete = "ERROR DE PROTOCOLO ICMP"
                            Case IPStatus.NoResources : estadoPaquete = "RECURSOS DE RED INSUFICIENTES"
                            Case IPStatus.PacketTooBig : estadoPaquete = "PAQUETE DE ENVÍO DEMASIADO GRANDE"
                            Case IPStatus.ParameterProblem : estadoPaquete = "PROBLEMAS DE PROCESAMIENTOS DE ENCABEZADO POR DATOS INVÁLIDOS"
                            Case IPStatus.SourceQuench : estadoPaquete = "ESPACIO DE COLA DE SALIDA INSUFICIENTE/PAQUETES NO PROCESADOS"
                            Case IPStatus.TimedOut : estadoPaquete = "EL TIEMPO DE ESPERA DE LA SOLICITUD HA FINALIZADO"
                            Case IPStatus.TimeExceeded : estadoPaquete = "TIEMPO EXCEDIDO"
                            Case IPStatus.TtlExpired : estadoPaquete = "PERIODO DE VIDA (TTL) EXCEDIDO"
                            Case IPStatus.TtlReassemblyTimeExceeded : estadoPaquete = "TIEMPO EXCEDIDO PARA REENZAMBLADO DE FRAGMENTOS TRASMITIDOS"
                            Case IPStatus.Unknown : estadoPaquete = "ERROR DESCONOCIDO"
                            Case IPStatus.UnrecognizedNextHeader : estadoPaquete = "CABECERA SIGUIENTE NO RECONOCIDA"
                            Case Else

                        End Select
                        sb.AppendLine((i + 1) & "    »»»»»»" & estadoPaquete & "««««««")
                        packetsLost += 1
                    End If
                Next

                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine(String.Format("Estadísticas de ping para [{0}], Paquetes:", ipAddr))
                sb.AppendLine(vbTab & vbTab & "Enviados                Recibidos               Perdidos")
                ' Each count is padded to the width of the sent count, so with 10 sent a received
                ' count of 4 prints as a space and 4. Loss uses floating division: 1 lost of 4
                ' gives 25, and with zero pings 0/0 yields NaN rather than an exception.
                sb.AppendLine(String.Format(vbTab & vbTab & "   {0}                           {1}                            {2}  {3}",
                                            nroPacketsSend.ToString.PadLeft(nroPacketsSend.ToString.Length, " "c),
                                            packetsReceived.ToString.PadLeft(nroPacketsSend.ToString.Length, " "c),
                                            packetsLost.ToString.PadLeft(nroPacketsSend.ToString.Length, " "c),
                                            "(" & Math.Round((packetsLost / nroPacketsSend) * 100, 2) & "%)"
                                            ))
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine("Tiempo aproximado del recorrido ida y vuelta en milisegundos:")
                sb.AppendLine(vbTab & vbTab & "Mínimo                    Máximo                  Media")
                ' Media is the midpoint of min and max, not the average of every reply: 8 and 15
                ' give 11.5.
                sb.AppendLine(String.Format(vbTab & vbTab & "  {0}ms                       {1}ms                        {2}ms", minPingResp, maxPingResp, (minPingResp + maxPingResp) / 2))
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine("x:\>Ping ejecutado exitosamente.")

                dtFin = Date.Now
                ' TiempoProceso formats the span as hours:minutes:seconds.
                sb.AppendLine("x:\>Tiempo del proceso " & TiempoProceso(dtInicio, dtFin))

                objPingOptions = Nothing
                objPingReply = Nothing
                ipAddr = Nothing

            End Using
            ' The cursor is reset after the Using block has disposed the Ping.
            Cursor.Current = Cursors.Arrow

            Return sb.ToString

        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            ' The return value is set before the message box, so the caller still receives the
            ' error line.
            xPing = "x:\>Error al ejecutar Ping"
            MessageBox.Show(">Error: " & vbLf & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Function

    ''' <summary>
    ''' Traces the route by pinging the destination with a growing TTL. Each router where the TTL
    ''' runs out replies with its own address, so each attempt reveals one more hop. The loop stops
    ''' when the destination answers or after SaltosMaximos attempts (default 6), so a longer path
    ''' ends without reaching it.
    ''' </summary>
    Friend Function TraceRoute(
        Optional ByVal NombreIP_Servidor As String = "",
        Optional ByVal SaltosMaximos As Integer = 6,
        Optional ByVal pingTimeout As Integer = 5 * 1000,
        Optional ByVal byteSize As Integer = 32,
        Optional ByVal Ttl As Integer = 1,
        Optional ByVal NoDesfragmentar As Boolean = True
        ) As String

        Try
            Dim xStr As String = ""
            Dim dtFInicio, dtFinFin As Date


            TraceRoute = ""

            If NombreIP_Servidor.Length = 0 Then
                xStr = InputBox("Ingrese Nombre o IP Equipo Remoto", "Traza de Red").Trim
            Else
                xStr = NombreIP_Servidor
            End If

            If xStr.Length = 0 Then
                MessageBox.Show("Debe ingresar un Nombre o una IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            ' Same numeric check as HacerPing, so names pass here and are resolved on the next
            ' line.
            If IsNumeric(xStr) AndAlso Expresion_Regular.EsIp(xStr) = False Then
                MessageBox.Show("No es una dirección IP válida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            ' The first address from GetHostAddresses is used even if the host has several. A
            ' resolution error or an empty array both end in the Catch below.
            Dim ipHostNombreUsuario As IPAddress = System.Net.Dns.GetHostAddresses(xStr)(0)

            Dim sb As New StringBuilder

            dtFInicio = Date.Now


            Application.DoEvents()

            Using objPing As New Ping()
                Dim objPingOptions As PingOptions = Nothing
                Dim objPingReply As PingReply = Nothing
                Dim SW As Stopwatch
                Dim buffer As Byte()

                ' Ttl is the starting TTL: with the default 1 the first attempt stops at the first
                ' router, and a start of 3 skips the first two hops.
                If Ttl > 255 Then Ttl = 128

                SW = New Stopwatch()
                buffer = New Byte(byteSize - 1) {}
                objPingOptions = New PingOptions()
                objPingOptions.DontFragment = NoDesfragmentar
                objPingOptions.Ttl = Ttl

                sb.AppendLine(String.Format("Trazando ruta a [{0}] sobre caminos de {1} saltos como máximo:", ConvertirIPv6_IPv4(ipHostNombreUsuario.ToString), SaltosMaximos))
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine("Traza                      Tiempo (ms)                          Dirección")
                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")

                Cursor.Current = Cursors.WaitCursor

                ' intIdx counts attempts, not the TTL; the hop number is Ttl plus intIdx minus 1,
                ' which equals intIdx only when Ttl starts at 1.
                For intIdx As Integer = 1 To SaltosMaximos
                    ' The Stopwatch is reset before each send, so a row shows the wall time of
                    ' that one Send, including waiting, rather than the reply's RoundtripTime.
                    SW.Reset()
                    SW.Start()
                    objPingReply = objPing.Send(ipHostNombreUsuario, pingTimeout, buffer, objPingOptions)
                    SW.Stop()
                    Application.DoEvents()

                    ' A reply with an address prints it through ConvertirIPv6_IPv4 with its
                    ' reverse name in angle brackets. Without an address, the row shows the
                    ' configured timeout value and a timeout label.
                    If objPingReply.Address IsNot Nothing Then
                        sb.AppendLine(String.Format(" {0}" & vbTab & vbTab & "     {1} " & vbTab & vbTab & "        {2} {3}", intIdx, SW.ElapsedMilliseconds, ConvertirIPv6_IPv4(objPingReply.Address.ToString), ObtenerNombrePC(objPingReply.Address.ToString, True)))
                    Else
                        sb.AppendLine(String.Format(" {0}" & vbTab & vbTab & "     {1} " & vbTab & vbTab & "        {2} {3}", intIdx, pingTimeout & "  »»»»TIEMPO DE ESPERA AGOTADO««««", "", ""))
                    End If

                    ' Success means the destination itself answered, which ends the trace;
                    ' otherwise the next attempt allows one more hop.
                    If objPingReply.Status = IPStatus.Success Then Exit For
                    objPingOptions.Ttl += 1
                Next
                SW.Stop()

                sb.AppendLine("--------------------------------------------------------------------------------------------------------------------------------------------")
                sb.AppendLine("x:\>Traza completa.")

                dtFinFin = Date.Now
                sb.AppendLine("x:\>Tiempo del proceso " & TiempoProceso(dtFInicio, dtFinFin))

                objPing.Dispose()
                objPingOptions = Nothing
                SW = Nothing
            End Using

            Cursor.Current = Cursors.Arrow

            Return sb.ToString

        Catch ex As Exception
            Cursor.Current = Cursors.Arrow
            TraceRoute = "x:\>Error al ejecutar traza de red."
            MessageBox.Show(">Error: " & vbLf & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Formats the span between two dates as HH:MM:SS using only the hours, minutes and seconds
    ''' parts. Days are dropped, so 25 hours 3 minutes prints 01:03:00, and a span under one second
    ''' prints 00:00:00.
    ''' </summary>
    Friend Function TiempoProceso(ByVal xInicio As Date, ByVal xFin As Date) As String

        Try
            Dim sFecha As New TimeSpan(xFin.Ticks - xInicio.Ticks)
            Return sFecha.Hours.ToString("00") & ":" & sFecha.Minutes.ToString("00") & ":" & sFecha.Seconds.ToString("00")
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Convierte de IPv6 a IPv4
    ''' </summary>
    ''' <param name="ipAddr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConvertirIPv6_IPv4(ByVal ipAddr As String) As String
        Try
            Dim stIPV4 As String = ""
            Dim ipAddrs As IPAddress()

            ConvertirIPv6_IPv4 = ""

            ' An address string gives that address itself, without a DNS query, so the line shows
            ' the address that replied, also when it has no reverse record.
            ipAddrs = System.Net.Dns.GetHostAddresses(ipAddr)

            'Mejorar la performance de la aplicación desapilando los mensajes de la pila de mensajes, acelera la respusta a las acciones, suavizando la pantalla
            Application.DoEvents()

            ' Every InterNetwork or InterNetworkV6 entry overwrites stIPV4, so the result is the
            ' last such address in the list, whichever family it is. For an address string the
            ' list holds just that address, so it comes back in IPAddress text form.
            For i As Integer = 0 To ipAddrs.Length - 1
                If ipAddrs(i).AddressFamily = AddressFamily.InterNetwork Then
                    stIPV4 = ipAddrs(i).ToString
                End If

                If ipAddrs(i).AddressFamily = AddressFamily.InterNetworkV6 Then
                    ' Writes the link-local flag to console output; this does not change the
                    ' returned value.
                    Console.WriteLine(ipAddrs(i).IsIPv6LinkLocal)
                    stIPV4 = ipAddrs(i).ToString
                End If
            Next

            ' An empty list, or one holding only other families, leaves the result empty;
            ' exceptions also give empty.
            Return stIPV4

        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

End Module
