' Sends one worker's payroll document to a web API and records the result in the database. A
' customer row and a municipality row are read, and the amounts are formatted. The period dates
' come from the `cboPeriodo` text and the next consecutive number comes from `alm_configuracion`;
' all of these are put into a JSON body. The body is saved to disk and POSTed with the global
' bearer token. Only after a success response is the generated XML fetched through
' `GetCUNEFromXML`. The consecutive and the extracted value are then written in one transaction on
' the shared `cn`/`g_Tran`, so a failed send never advances the stored number.
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Xml
Imports System.xml.XPath
Imports System.Security.Cryptography.pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json

Partial Public Class frmdian
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every argument is text. codigotercero must match a dbo.tercero row. salud, pension and
    ''' transporte must parse as Decimal once commas are removed, or FormatException ends the call
    ''' before anything is sent. diastrabajados goes into the body unquoted as worked_days, so it
    ''' must be numeric.
    ''' </summary>
    Public Async Function Mainfacturanomina(codigotercero As String, diastrabajados As String, salud As String, pension As String, salario As String, devengado As String, transporte As String, idenomina As String) As Task

        ' One HttpClient is created per call and disposed when the method ends, together with the
        ' request and the response.
        Using httpClient As New HttpClient()
        Dim strlinea As String
        Dim strcodigogrupogenerarfe As String
        Dim strcodigoarchivogenerarnomina As String
        Dim strtipodocumento_dian As String
        Dim DtTercero As DataTable
        Dim tipoparsonater As String
        Dim nit_tercero As String
        Dim tel_tercero As String
        Dim dir_tercero As String
        Dim correo_tercero As String
        Dim nom_tercero As String
        Dim ciudad_comprador As String
        Dim DtMunicipio As DataTable
        Dim cod_municipio_tercero_id As String
        Dim pagoanterior As String
        Dim pagoadicional As String
        Dim pagodeduccion As String
        Dim pagootro As String

        Dim rigeeps As Decimal
        Dim porEps As String
        Dim rigepension As Decimal
        Dim porPension As String
        Dim rigetransporte As Decimal
        Dim rigetransporte1 As String
        Dim sumadeducciones As String
        Dim deducciones As Decimal
        Dim deducciones1 As String
        Dim totdeducciones As String
        Dim periodicidadva As String
        Dim codigodian As String()
        Dim descri As String
        Dim desfe As String
        Dim admission_date As DateTime
        Dim settlement_end_date As DateTime
        Dim s_admission_date As String
        Dim ad_date As String
        Dim workerprefix_id As String
        Dim workercontracttype_id As String
        Dim worker_type_id As String
        Dim hora As String
        Dim numeroenvio As String
        Dim digito As String
        Dim direccionapi As String
        Dim requestBody As String
        Dim requestContent As StringContent

        If g_strtipodian = "13" Then
            strlinea = "2"
            strcodigogrupogenerarfe = "2"
            strcodigoarchivogenerarnomina = "117"
            strtipodocumento_dian = "3"
        Else
            strlinea = "1"
            strcodigogrupogenerarfe = "1"
            strcodigoarchivogenerarnomina = "1"
            strtipodocumento_dian = "6"
        End If

        'Datos tercero
        DtTercero = SqlS.f_dtDataTable("SELECT * FROM dbo.tercero WHERE cod_ter = '" & Replace(codigotercero, "'", "''") & "'", mdlVariable.g_strConexion)
        ' Rows(0) throws when the customer code has no row. A NULL in any of these columns fails
        ' the implicit conversion to String.
        tipoparsonater = DtTercero.Rows(0).Item("TIPO_PERSONA")
        nit_tercero = DtTercero.Rows(0).Item("num_identificacion")
        tel_tercero = DtTercero.Rows(0).Item("tel_ter")
        dir_tercero = DtTercero.Rows(0).Item("dir_ter")
        correo_tercero = DtTercero.Rows(0).Item("email")
        nom_tercero = DtTercero.Rows(0).Item("nom_ter")
        ciudad_comprador = DtTercero.Rows(0).Item("ide_mun")

        'Obtener codigo dian municipio
        DtMunicipio = SqlS.f_dtDataTable("SELECT * FROM dbo.municipalities WHERE code = '" & Replace(ciudad_comprador, "'", "''") & "'", mdlVariable.g_strConexion)
        ' When ide_mun has no match in dbo.municipalities, the fixed id "716" is used, so the body
        ' always carries some municipality_id.
        If DtMunicipio.Rows.Count > 0 Then
            cod_municipio_tercero_id = DtMunicipio.Rows(0).Item("id")
        Else
            cod_municipio_tercero_id = "716"
        End If


        ' The accrued total is the sum of pg.f_Val(devengado) and pg.f_Val(transporte); the salary
        ' text is passed through unchanged as pagoadicional.
        pagoanterior = CStr(pg.f_Val(devengado) + pg.f_Val(transporte))
        pagoadicional = salario

        pagodeduccion = "0.00"
        pagootro = "0.00"

        ' Calcular las deducciones
        rigeeps = Decimal.Parse(salud.Replace(",", ""))
        porEps = CStr(rigeeps)

        rigepension = Decimal.Parse(pension.Replace(",", ""))
        porPension = CStr(rigepension)

        rigetransporte = Decimal.Parse(transporte.Replace(",", ""))
        rigetransporte1 = CStr(rigetransporte)

        ' The deductions total is the pg.f_Val sum of health and pension, round-tripped through
        ' Decimal so it is emitted in the same text form as the other amounts.
        sumadeducciones = CStr(pg.f_Val(salud) + pg.f_Val(pension))
        deducciones = Decimal.Parse(sumadeducciones.Replace(",", ""))
        deducciones1 = CStr(deducciones)

        ' Str converts the text to a number and back, so the dot test looks at the numeric form;
        ' "1300000" has no dot and becomes pg.f_Str(...) & ".00", while "1300000.5" is only passed
        ' through pg.f_Str. The same rule repeats for each amount below.
        If InStr(1, Str(pagoanterior), ".") > 0 Then
            pagoanterior = pg.f_Str(pagoanterior)
        Else
            pagoanterior = pg.f_Str(pagoanterior) & ".00"
        End If

        If InStr(1, Str(pagoadicional), ".") > 0 Then
            pagoadicional = pg.f_Str(pagoadicional)
        Else
            pagoadicional = pg.f_Str(pagoadicional) & ".00"
        End If
        If InStr(1, Str(porEps), ".") > 0 Then
            porEps = pg.f_Str(porEps)
        Else
            porEps = pg.f_Str(porEps) & ".00"
        End If
        If InStr(1, Str(porPension), ".") > 0 Then
            porPension = pg.f_Str(porPension)
        Else
            porPension = pg.f_Str(porPension) & ".00"
        End If
        If InStr(1, Str(rigetransporte1), ".") > 0 Then
            rigetransporte1 = pg.f_Str(rigetransporte1)
        Else
            rigetransporte1 = pg.f_Str(rigetransporte1) & ".00"
        End If
        If InStr(1, Str(deducciones1), ".") > 0 Then
            deducciones1 = pg.f_Str(deducciones1)
        Else
            deducciones1 = pg.f_Str(deducciones1) & ".00"
        End If

        totdeducciones = porEps + porPension


        periodicidadva = cboPeriodo.Text
        ' The period text is expected to hold six " - " separated parts, for example "11 - ENE -
        ' 2024 - 20 - ENE - 2024". Fewer than six parts makes the index lookups below throw.
        codigodian = periodicidadva.Split(New String() {" - "}, StringSplitOptions.None)

        ' Concatenar los elementos correspondientes para obtener "11 ENE 2024" y "20 ENE 2024"
        'The resulting string will be in the format: "01 ENE 2024"
        descri = $"{codigodian(0)} {codigodian(1)} {codigodian(2)}"
        desfe = $"{codigodian(3)} {codigodian(4)} {codigodian(5)}"

        ' Crear objetos DateTime a partir de las cadenas concatenadas
        admission_date = DateTime.ParseExact(descri, "dd MMM yyyy", Globalization.CultureInfo.CurrentCulture)
        settlement_end_date = DateTime.ParseExact(desfe, "dd MMM yyyy", Globalization.CultureInfo.CurrentCulture)

        ' Obtener las fechas en formato ISO
        s_admission_date = admission_date.ToString("yyyy-MM-dd")
        ad_date = settlement_end_date.ToString("yyyy-MM-dd")

        ' TIPO_PERSONA "1" and every other value pick different id sets. workercontracttype_id is
        ' sent as payroll_type_document_identification_id.
        If tipoparsonater = "1" Then
            workerprefix_id = "2"
            workercontracttype_id = "6"
            worker_type_id = "14"
        Else
            workerprefix_id = "1"
            workercontracttype_id = "3"
            worker_type_id = "117"
        End If

        ' Obtener la hora actual en formato HH:mm:ss
        hora = DateTimeOffset.Now.ToString("HH:mm:ss")
        ' The consecutive is only read here, inside the current g_Tran. It is stored back only on
        ' the success path, so a rejected send leaves the stored value unchanged.
        numeroenvio = SqlS.f_strMaximoMas1("alm_configuracion", "num_nomina", cn, g_Tran)

        digito = CalcularDigitoVerificacion(nit_tercero)

        ' With the "SETP" prefix the test-set id is appended to the payroll URL; any other prefix
        ' posts to the plain endpoint.
        If g_strprefijo = "SETP" Then
            direccionapi = g_strurlapi & "/api/ubl2.1/payroll/" & g_stridesetpruebasni
        Else
            direccionapi = g_strurlapi & "/api/ubl2.1/payroll"
        End If

        ' Crear el cuerpo de la solicitud utilizando el modelo de datos
        Using request As New HttpRequestMessage(HttpMethod.Post, direccionapi)
        ' The bearer token comes from g_strtoken. The X-CSRF-TOKEN header is sent with a single
        ' space as its value.
        request.Headers.Add("accept", "application/json")
        request.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        request.Headers.Add("X-CSRF-TOKEN", " ")
        ' Names, addresses, phones and e-mails are escaped as JSON strings. consecutive,
        ' municipality_id, identification_number and worked_days are inserted unquoted, so they
        ' must hold plain numeric text for the body to be valid JSON.
        requestBody = $"
 {{
  ""type_document_id"": 9,
  ""establishment_name"": {JsonConvert.ToString(g_strNombreEntidad)},
  ""establishment_address"": {JsonConvert.ToString(g_strdireccion)},
  ""establishment_phone"": {JsonConvert.ToString(g_strtelefono)},
  ""establishment_municipality"": 755,
  ""establishment_email"": {JsonConvert.ToString(g_strcorreo)},
  ""head_note"": ""PAGO DE NOMINA"",
  ""foot_note"": ""PAGO DE NOMINA"",
  ""novelty"": {{
    ""novelty"": false,
    ""uuidnov"": """"
  }},
  ""period"": {{
    ""admision_date"": ""{s_admission_date}"",
    ""settlement_start_date"": ""{s_admission_date}"",
    ""settlement_end_date"": ""{ad_date}"",
    ""worked_time"": ""{diastrabajados}"",
    ""issue_date"": ""{Format(Now(), "yyyy-MM-dd")}""
  }},
  ""sendmail"": true,
  ""sendmailtome"": true,
  ""worker_code"": ""{codigotercero}"",
  ""prefix"": ""NI"",
  ""consecutive"": {numeroenvio},
  ""payroll_period_id"": 5,
  ""notes"": ""PAGO DE NOMINA"",
  ""worker"": {{
    ""type_worker_id"": 1,
    ""sub_type_worker_id"": 1,
    ""payroll_type_document_identification_id"": {workercontracttype_id},
    ""municipality_id"": {cod_municipio_tercero_id},
    ""type_contract_id"": 1,
    ""high_risk_pension"": false,
    ""identification_number"": {nit_tercero},
    ""surname"": {JsonConvert.ToString(nom_tercero)},
    ""second_surname"": {JsonConvert.ToString(nom_tercero)},
    ""first_name"": {JsonConvert.ToString(nom_tercero)},
    ""middle_name"": null,
    ""address"": {JsonConvert.ToString(dir_tercero)},
    ""integral_salarary"": false,
    ""salary"": ""{pagoadicional}"",
    ""email"": {JsonConvert.ToString(correo_tercero)}
  }},
  ""payment"": {{
    ""payment_method_id"": 10,
    ""bank_name"": ""Banco"",
    ""account_type"": ""Ahorros"",
    ""account_number"": ""11100501""
  }},
  ""payment_dates"": [
    {{
      ""payment_date"": ""{Format(Now(), "yyyy-MM-dd")}""
    }}
  ],
  ""accrued"": {{
    ""worked_days"": {diastrabajados},
    ""salary"": ""{pagoadicional}"",
    ""transportation_allowance"": ""{rigetransporte1}"",
    ""accrued_total"": ""{pagoanterior}""
  }},
  ""deductions"": {{
    ""eps_type_law_deductions_id"": 1,
    ""eps_deduction"": ""{porEps}"",
    ""pension_type_law_deductions_id"": 5,
    ""pension_deduction"": ""{porPension}"",
    ""deductions_total"": ""{deducciones1}""
  }}
}}"

        ' The exact body is written to c:\facturas\NI<consecutive>.json before sending. The folder
        ' must exist or File.WriteAllText throws, and a repeated consecutive overwrites the
        ' earlier file.
        Dim direcciondian As String = "c:\facturas\" & "NI" & numeroenvio & ".json"
        File.WriteAllText(direcciondian, requestBody)


        ' Adjunta el JSON al body de la solicitud
        requestContent = New StringContent(requestBody, Encoding.UTF8, "application/json")
        request.Content = requestContent

        ' Envía la solicitud de manera asíncrona
        Using response As HttpResponseMessage = Await httpClient.SendAsync(request)

        ' Comprueba el código de estado de la respuesta
        If response.IsSuccessStatusCode Then

            MessageBox.Show("El envio Nomina a la Dian fue exitoso. Código de respuesta: " & CInt(response.StatusCode), "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'Vamos a decargar y obtener CUNE
            '*****************************************************

            Dim urldescarga As String = g_strurlapi & "/api/download/" & g_strnit & "/NIS-NI" & numeroenvio & ".xml"
            Dim tt As String = GetCUNEFromXML(urldescarga)

            'grabar envio
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Open()
            g_Tran = cn.BeginTransaction
            Try
            ' Stores the consecutive just sent in num_nomina. This statement has no WHERE, so it
            ' sets every row of alm_configuracion.
            Dim strsqlenvio As String = "UPDATE alm_configuracion SET num_nomina = '" & Replace(numeroenvio, "'", "''") & "'"
            SqlS.f_intSQL(strsqlenvio, cn, g_Tran)

            ' Links the payroll run idenomina to this send: cod_centro_utilidad gets the
            ' consecutive, and nom_centro_utilidad gets the text returned by GetCUNEFromXML.
            Dim strsqlenvio2 As String = "UPDATE nom_liquidar_nomina Set cod_centro_utilidad = '" & Replace(numeroenvio, "'", "''") & "', " &
          "nom_centro_utilidad = '" & Replace(tt, "'", "''") & "' WHERE ide_nomina='" & Replace(idenomina, "'", "''") & "'"
            SqlS.f_intSQL(strsqlenvio2, cn, g_Tran)
            g_Tran.Commit()
            Catch
                g_Tran.Rollback()
                Throw
            End Try


            '**********************************************************
        Else
            ' Hubo un error en la solicitud
            Dim responseString As String = Await response.Content.ReadAsStringAsync()
            MessageBox.Show("La solicitud falló. Código de respuesta: " & CInt(response.StatusCode) & vbCrLf & "Contenido del error: " & responseString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


        ' Lanza una excepción si no se obtuvo una respuesta exitosa
        response.EnsureSuccessStatusCode()


        ' Lee y muestra la respuesta
        Dim responseString1 As String = Await response.Content.ReadAsStringAsync()
        Console.WriteLine(responseString1)
        End Using
        End Using
        End Using

    End Function


    'Fin de facturacion electronica nomina
End Class
