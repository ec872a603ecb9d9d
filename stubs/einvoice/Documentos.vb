' Part of the e-invoicing API stand-in (see Program.vb): checks a received document, derives its key as the DIAN
' scheme does (SHA-384, in hex, of the document's own fields joined in the scheme's order) and keeps the received body,
' the document's XML carrying that key and a PDF of it as <dir>/<nit>/<file>.json/.xml/.pdf. Where the scheme takes the
' resolution's technical key or the software PIN, the technical key registered for the document's prefix is used
' ("" when none is); the environment is 2 (tests).

Friend Module Documentos
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const Ambiente As String = "2"
    Private ReadOnly Cbc As XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
    Private ReadOnly Cac As XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"

    ' ---- field readers: a missing or ill-formed field refuses the request (422) ----

    Friend Function Texto(o As JObject, ruta As String, Optional opcional As Boolean = False) As String
        Dim t As JToken = o.SelectToken(ruta)
        If TypeOf t Is JContainer Then Throw New Rechazo(422, "El campo " & ruta & " debe ser un valor simple.")
        Dim v As String = If(t Is Nothing OrElse t.Type = JTokenType.Null, "", CType(t, JValue).ToString(Inv).Trim())
        If v = "" AndAlso Not opcional Then Throw New Rechazo(422, "Falta el campo " & ruta & ".")
        Return v
    End Function

    Private Function Formato(o As JObject, ruta As String, patron As String, opcional As Boolean, explicacion As String) As String
        Dim v As String = Texto(o, ruta, opcional)
        If v <> "" AndAlso Not Text.RegularExpressions.Regex.IsMatch(v, "^" & patron & "$") Then
            Throw New Rechazo(422, "El campo " & ruta & " (" & v & ") debe ser " & explicacion & ".")
        End If
        Return v
    End Function

    Friend Function Fecha(o As JObject, ruta As String, Optional opcional As Boolean = False) As String
        Dim v As String = Formato(o, ruta, "\d{4}-\d{2}-\d{2}", opcional, "una fecha aaaa-mm-dd")
        Dim d As DateTime
        If v <> "" AndAlso Not DateTime.TryParseExact(v, "yyyy-MM-dd", Inv, DateTimeStyles.None, d) Then Throw New Rechazo(422, "El campo " & ruta & " no es una fecha válida.")
        Return v
    End Function

    Private Function Hora(o As JObject) As String
        Dim v As String = Formato(o, "time", "([01]\d|2[0-3]):[0-5]\d:[0-5]\d", True, "una hora hh:mm:ss")
        Return If(v = "", "00:00:00", v)
    End Function

    Friend Function Entero(o As JObject, ruta As String) As Long
        Return CLng(Formato(o, ruta, "-?\d{1,18}", False, "un número entero"))
    End Function

    Private Function Numero(o As JObject, ruta As String) As String
        Return Formato(o, ruta, "\d{1,20}", False, "un número de documento (solo dígitos)")
    End Function

    Private Function Monto(o As JObject, ruta As String, Optional opcional As Boolean = False) As Decimal
        Dim v As String = Formato(o, ruta, "-?\d+(\.\d+)?", opcional, "un valor con punto decimal, p. ej. 1000.00")
        Return If(v = "", 0D, Decimal.Parse(v, Inv))
    End Function

    Private Function F(valor As Decimal) As String
        Return valor.ToString("0.00", Inv)
    End Function

    Private Sub TipoDocumento(o As JObject, esperado As Integer)
        If Entero(o, "type_document_id") <> esperado Then Throw New Rechazo(422, "El campo type_document_id debe ser " & esperado & " en este servicio.")
    End Sub

    Private Function Lineas(o As JObject) As List(Of JObject)
        Dim a = TryCast(o("invoice_lines"), JArray)
        If a Is Nothing OrElse a.Count = 0 Then Throw New Rechazo(422, "El campo invoice_lines debe ser una lista con al menos una línea.")
        Dim r As New List(Of JObject)
        For i As Integer = 0 To a.Count - 1
            Dim l = TryCast(a(i), JObject)
            If l Is Nothing Then Throw New Rechazo(422, "La línea " & (i + 1) & " de invoice_lines debe ser un objeto.")
            Monto(l, "line_extension_amount")
            Monto(l, "invoiced_quantity", True)
            r.Add(l)
        Next
        Return r
    End Function

    ' Sum of the tax_totals of one tax (1 IVA, 3 ICA, 4 INC).
    Private Function Impuesto(o As JObject, id As Integer) As Decimal
        Dim a = TryCast(o("tax_totals"), JArray)
        If a Is Nothing Then Return 0D
        Dim suma As Decimal = 0D
        For Each t In a.OfType(Of JObject)()
            If Entero(t, "tax_id") = id Then suma += Monto(t, "tax_amount")
        Next
        Return suma
    End Function

    Private Function Huella(texto As String) As String
        Using h = SHA384.Create()
            Return String.Concat(h.ComputeHash(Encoding.UTF8.GetBytes(texto)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ' ---- the documents ----

    Friend Function Recibir(accion As String, o As JObject, setPruebas As String) As JObject
        Select Case accion
            Case "invoice" : Return Factura(o, "FES", "cufe", "CUFE-SHA384", "01", "Factura electrónica de venta", setPruebas)
            Case "eqdoc" : Return Factura(o, "POSS", "cude", "CUDE-SHA384", "20", "Documento equivalente electrónico POS", setPruebas)
            Case "support-document" : Return Soporte(o, setPruebas)
            Case "payroll" : Return Nomina(o, setPruebas)
            Case Else : Return NotaNomina(o, setPruebas)
        End Select
    End Function

    Private Function Factura(o As JObject, base As String, campo As String, esquema As String, tipo As String, titulo As String, setPruebas As String) As JObject
        Dim prefijo As String = Texto(o, "prefix"), num As String = Numero(o, "number")
        Dim fec As String = Fecha(o, "date"), hor As String = Hora(o)
        Dim cliente As String = Texto(o, "customer.identification_number", base = "POSS")
        If cliente = "" Then cliente = "222222222222"
        Dim lin = Lineas(o)
        Dim total As Decimal = Monto(o, "legal_monetary_totals.payable_amount")
        Dim bruto As Decimal = If(Texto(o, "legal_monetary_totals.line_extension_amount", True) = "", total, Monto(o, "legal_monetary_totals.line_extension_amount"))
        Dim iva As Decimal = Impuesto(o, 1), ica As Decimal = Impuesto(o, 3), inc As Decimal = Impuesto(o, 4)
        Dim clave As String = Huella(prefijo & num & fec & hor & "-05:00" & F(bruto) & "01" & F(iva) & "04" & F(inc) & "03" & F(ica) & F(total) &
                                     Nit & cliente & ClaveTecnica(prefijo) & Ambiente)
        Dim xml = Ubl(prefijo & num, clave, esquema, tipo, fec, hor, Nit, Texto(o, "establishment_name", True), cliente,
                      Texto(o, "customer.name", True), bruto, iva + ica + inc, total, lin)
        Return Guardar(base & "-" & prefijo & num, o, xml, campo, clave, titulo, prefijo & num, fec & " " & hor,
                       {"Adquiriente: " & cliente & " " & Texto(o, "customer.name", True)}, bruto, iva + ica + inc, total, lin, setPruebas)
    End Function

    Private Function Soporte(o As JObject, setPruebas As String) As JObject
        TipoDocumento(o, 11)
        Dim prefijo As String = Texto(o, "prefix"), num As String = Numero(o, "number")
        Dim fec As String = Fecha(o, "date"), hor As String = Hora(o)
        Dim vendedor As String = Texto(o, "seller.identification_number")
        Dim lin = Lineas(o)
        Dim total As Decimal = Monto(o, "legal_monetary_totals.payable_amount")
        Dim bruto As Decimal = Monto(o, "legal_monetary_totals.line_extension_amount")
        Dim iva As Decimal = Impuesto(o, 1)
        Dim clave As String = Huella(prefijo & num & fec & hor & "-05:00" & F(bruto) & "01" & F(iva) & F(total) & vendedor & Nit &
                                     ClaveTecnica(prefijo) & Ambiente)
        Dim xml = Ubl(prefijo & num, clave, "CUDS-SHA384", "05", fec, hor, vendedor, Texto(o, "seller.name", True), Nit,
                      Texto(o, "establishment_name", True), bruto, iva, total, lin)
        Return Guardar("DSS-" & prefijo & num, o, xml, "cuds", clave, "Documento soporte electrónico", prefijo & num, fec & " " & hor,
                       {"Vendedor: " & vendedor & " " & Texto(o, "seller.name", True)}, bruto, iva, total, lin, setPruebas)
    End Function

    Private Function Nomina(o As JObject, setPruebas As String) As JObject
        TipoDocumento(o, 9)
        Dim prefijo As String = Texto(o, "prefix"), num As String = Numero(o, "consecutive")
        Dim fec As String = Fecha(o, "period.issue_date"), hor As String = Hora(o)
        Dim desde As String = Fecha(o, "period.settlement_start_date"), hasta As String = Fecha(o, "period.settlement_end_date")
        Dim trabajador As String = Numero(o, "worker.identification_number")
        Dim nombre As String = (Texto(o, "worker.first_name", True) & " " & Texto(o, "worker.surname", True)).Trim()
        Dim dev As Decimal = Monto(o, "accrued.accrued_total"), ded As Decimal = Monto(o, "deductions.deductions_total")
        Dim clave As String = Huella(prefijo & num & fec & hor & "-05:00" & F(dev) & F(ded) & F(dev - ded) & Nit & trabajador & "102" &
                                     ClaveTecnica(prefijo) & Ambiente)
        Dim n As XNamespace = "dian:gov:co:facturaelectronica:NominaIndividual"
        Dim xml As New XDocument(New XElement(n + "NominaIndividual",
            New XElement(n + "Periodo", New XAttribute("FechaIngreso", Fecha(o, "period.admision_date", True)),
                         New XAttribute("FechaLiquidacionInicio", desde), New XAttribute("FechaLiquidacionFin", hasta),
                         New XAttribute("TiempoLaborado", Texto(o, "period.worked_time", True)), New XAttribute("FechaGen", fec)),
            New XElement(n + "NumeroSecuenciaXML", New XAttribute("CodigoTrabajador", Texto(o, "worker_code", True)),
                         New XAttribute("Prefijo", prefijo), New XAttribute("Consecutivo", num), New XAttribute("Numero", prefijo & num)),
            InformacionGeneral(n, "102", clave, fec, hor),
            New XElement(n + "Empleador", New XAttribute("RazonSocial", Texto(o, "establishment_name", True)), New XAttribute("NIT", Nit)),
            New XElement(n + "Trabajador", New XAttribute("NumeroDocumento", trabajador), New XAttribute("PrimerApellido", Texto(o, "worker.surname", True)),
                         New XAttribute("PrimerNombre", Texto(o, "worker.first_name", True)), New XAttribute("Sueldo", F(Monto(o, "worker.salary", True)))),
            New XElement(n + "Devengados",
                New XElement(n + "Basico", New XAttribute("DiasTrabajados", Texto(o, "accrued.worked_days", True)), New XAttribute("SueldoTrabajado", F(Monto(o, "accrued.salary", True)))),
                New XElement(n + "Transporte", New XAttribute("AuxilioTransporte", F(Monto(o, "accrued.transportation_allowance", True))))),
            New XElement(n + "Deducciones",
                New XElement(n + "Salud", New XAttribute("Deduccion", F(Monto(o, "deductions.eps_deduction", True)))),
                New XElement(n + "FondoPension", New XAttribute("Deduccion", F(Monto(o, "deductions.pension_deduction", True))))),
            New XElement(n + "DevengadosTotal", F(dev)), New XElement(n + "DeduccionesTotal", F(ded)), New XElement(n + "ComprobanteTotal", F(dev - ded))))
        Return Guardar("NIS-" & prefijo & num, o, xml, "cune", clave, "Nómina individual electrónica", prefijo & num, fec & " " & hor,
                       {"Periodo: " & desde & " a " & hasta, "Trabajador: " & trabajador & " " & nombre,
                        "Devengados: " & F(dev), "Deducciones: " & F(ded)}, 0D, 0D, dev - ded, Nothing, setPruebas)
    End Function

    Private Function NotaNomina(o As JObject, setPruebas As String) As JObject
        TipoDocumento(o, 10)
        Dim tipoNota As Long = Entero(o, "type_note")
        If tipoNota <> 1 AndAlso tipoNota <> 2 Then Throw New Rechazo(422, "El campo type_note debe ser 1 (reemplazar) o 2 (eliminar).")
        Dim prefijo As String = Texto(o, "prefix"), num As String = Numero(o, "consecutive")
        Dim fec As String = Fecha(o, "period.issue_date"), hor As String = Hora(o)
        Dim predNum As String = Texto(o, "predecessor.predecessor_number"), predCune As String = Texto(o, "predecessor.predecessor_cune")
        ' A deletion note carries no worker and no values (DIAN: document 0, values 0.00).
        Dim trabajador As String = If(tipoNota = 2, "0", Numero(o, "worker.identification_number"))
        Dim dev As Decimal = If(tipoNota = 2, 0D, Monto(o, "accrued.accrued_total"))
        Dim ded As Decimal = If(tipoNota = 2, 0D, Monto(o, "deductions.deductions_total"))
        Dim clave As String = Huella(prefijo & num & fec & hor & "-05:00" & F(dev) & F(ded) & F(dev - ded) & Nit & trabajador & "103" &
                                     ClaveTecnica(prefijo) & Ambiente)
        Dim n As XNamespace = "dian:gov:co:facturaelectronica:NominaIndividualDeAjuste"
        Dim xml As New XDocument(New XElement(n + "NominaIndividualDeAjuste",
            New XElement(n + "TipoNota", tipoNota),
            New XElement(n + If(tipoNota = 2, "Eliminar", "Reemplazar"),
                New XElement(n + If(tipoNota = 2, "EliminandoPred", "ReemplazandoPredecesor"), New XAttribute("NumeroPred", predNum),
                             New XAttribute("CUNEPred", predCune), New XAttribute("FechaGenPred", Fecha(o, "predecessor.predecessor_issue_date", True))),
                New XElement(n + "NumeroSecuenciaXML", New XAttribute("Prefijo", prefijo), New XAttribute("Consecutivo", num), New XAttribute("Numero", prefijo & num)),
                InformacionGeneral(n, "103", clave, fec, hor),
                New XElement(n + "Empleador", New XAttribute("RazonSocial", Texto(o, "establishment_name", True)), New XAttribute("NIT", Nit)),
                New XElement(n + "DevengadosTotal", F(dev)), New XElement(n + "DeduccionesTotal", F(ded)), New XElement(n + "ComprobanteTotal", F(dev - ded)))))
        Return Guardar("NAS-" & prefijo & num, o, xml, "cune", clave, "Nota de ajuste de nómina electrónica (" & If(tipoNota = 2, "eliminar", "reemplazar") & ")",
                       prefijo & num, fec & " " & hor, {"Documento que ajusta: " & predNum, "CUNE del documento que ajusta:", predCune},
                       0D, 0D, dev - ded, Nothing, setPruebas)
    End Function

    Private Function InformacionGeneral(n As XNamespace, tipoXml As String, clave As String, fec As String, hor As String) As XElement
        Return New XElement(n + "InformacionGeneral", New XAttribute("Version", "V1.0: Documento Soporte de Pago de Nómina Electrónica"),
                            New XAttribute("Ambiente", Ambiente), New XAttribute("TipoXML", tipoXml), New XAttribute("CUNE", clave),
                            New XAttribute("EncripCUNE", "CUNE-SHA384"), New XAttribute("FechaGen", fec), New XAttribute("HoraGen", hor & "-05:00"),
                            New XAttribute("PeriodoNomina", "5"), New XAttribute("TipoMoneda", "COP"))
    End Function

    ' A UBL 2.1 invoice-like document: the key goes in cbc:UUID, which frmdian reads.
    Private Function Ubl(id As String, clave As String, esquema As String, tipo As String, fec As String, hor As String,
                         emisor As String, nombreEmisor As String, receptor As String, nombreReceptor As String,
                         bruto As Decimal, impuestos As Decimal, total As Decimal, lin As List(Of JObject)) As XDocument
        Dim ns As XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"
        Dim parte = Function(nombre As XName, nitParte As String, razon As String) New XElement(nombre, New XElement(Cac + "Party",
                        New XElement(Cac + "PartyTaxScheme", New XElement(Cbc + "RegistrationName", razon), New XElement(Cbc + "CompanyID", nitParte))))
        Dim importe = Function(nombre As XName, valor As Decimal) New XElement(nombre, New XAttribute("currencyID", "COP"), F(valor))
        Return New XDocument(New XElement(ns + "Invoice", New XAttribute(XNamespace.Xmlns + "cac", Cac), New XAttribute(XNamespace.Xmlns + "cbc", Cbc),
            New XElement(Cbc + "UBLVersionID", "UBL 2.1"), New XElement(Cbc + "ProfileExecutionID", Ambiente), New XElement(Cbc + "ID", id),
            New XElement(Cbc + "UUID", New XAttribute("schemeID", Ambiente), New XAttribute("schemeName", esquema), clave),
            New XElement(Cbc + "IssueDate", fec), New XElement(Cbc + "IssueTime", hor & "-05:00"), New XElement(Cbc + "InvoiceTypeCode", tipo),
            New XElement(Cbc + "LineCountNumeric", lin.Count),
            parte(Cac + "AccountingSupplierParty", emisor, nombreEmisor), parte(Cac + "AccountingCustomerParty", receptor, nombreReceptor),
            New XElement(Cac + "TaxTotal", importe(Cbc + "TaxAmount", impuestos)),
            New XElement(Cac + "LegalMonetaryTotal", importe(Cbc + "LineExtensionAmount", bruto), importe(Cbc + "PayableAmount", total)),
            lin.Select(Function(l, i) New XElement(Cac + "InvoiceLine", New XElement(Cbc + "ID", i + 1),
                New XElement(Cbc + "InvoicedQuantity", Texto(l, "invoiced_quantity", True)), importe(Cbc + "LineExtensionAmount", Monto(l, "line_extension_amount")),
                New XElement(Cac + "Item", New XElement(Cbc + "Description", Texto(l, "description", True)))))))
    End Function

    ' Keeps the body, the XML and the PDF, and answers with the key and the names under which they are served.
    Private Function Guardar(base As String, o As JObject, xml As XDocument, campo As String, clave As String, titulo As String, id As String, cuando As String,
                             partes As String(), bruto As Decimal, impuestos As Decimal, total As Decimal, lin As List(Of JObject), setPruebas As String) As JObject
        Dim renglones As New List(Of String) From {titulo, "No. " & id & "    Fecha: " & cuando, "Emisor NIT: " & Nit}
        renglones.AddRange(partes)
        If lin IsNot Nothing Then
            renglones.Add("")
            For Each l In lin
                renglones.Add(Texto(l, "invoiced_quantity", True) & " x " & Texto(l, "description", True) & "    " & F(Monto(l, "line_extension_amount")))
            Next
            renglones.Add("")
            renglones.Add("Subtotal: " & F(bruto) & "    Impuestos: " & F(impuestos) & "    Total: " & F(total))
        Else
            renglones.Add("Total: " & F(total))
        End If
        renglones.Add("")
        renglones.Add(campo.ToUpperInvariant() & ":")
        renglones.Add(clave)
        Dim carpeta As String = Path.Combine(Program.Carpeta, Nit)
        File.WriteAllText(Path.Combine(carpeta, base & ".json"), o.ToString())
        xml.Declaration = New XDeclaration("1.0", "UTF-8", Nothing)
        Using w As New StreamWriter(Path.Combine(carpeta, base & ".xml"), False, New UTF8Encoding(False))
            xml.Save(w)
        End Using
        File.WriteAllBytes(Path.Combine(carpeta, base & ".pdf"), Pdf.Documento(renglones))
        ' Every document that passes these checks is answered here with IsValid "true" and
        ' StatusCode "00". DIAN's own validation differs: it answers IsValid false with status 99
        ' when a document breaks its rules.
        Dim r As New JObject(New JProperty("success", True), New JProperty("message", titulo & " #" & id & " generada con éxito"),
                             New JProperty("ResponseDian", New JObject(New JProperty("IsValid", "true"), New JProperty("StatusCode", "00"),
                                 New JProperty("StatusDescription", "Procesado Correctamente."), New JProperty("XmlDocumentKey", clave))),
                             New JProperty(campo, clave), New JProperty("urlinvoicexml", base & ".xml"), New JProperty("urlinvoicepdf", base & ".pdf"))
        If setPruebas <> "" Then r.Add("testSetId", setPruebas)
        Return r
    End Function
End Module
