' Sends a support document for one payment voucher to an electronic-invoicing web API and records
' the outcome. Mainfacturasoporte reads the third party and the voucher header from SQL Server,
' formats the amounts, takes a document number, builds a UBL 2.1 support-document JSON body, saves
' a copy to disk and posts it with a bearer token. Only a success status updates the number
' counter and marks the voucher, both in one transaction on the shared connection cn and g_Tran. A
' failure status is shown to the user and then raised as an exception.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Text
Imports System.IO
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.ComponentModel
Imports System.Threading.Tasks
Imports Newtonsoft.Json

Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One client is shared by every call, so repeated sends reuse it instead of creating a new
    ''' HttpClient for each document.
    ''' </summary>
    Private Shared ReadOnly s_clienteSoporte As New HttpClient()

    ''' <summary>
    ''' The method returns a Task, so a caller must Await it to see exceptions from the queries, the
    ''' file write or a failed status.
    ''' </summary>
    Public Async Function Mainfacturasoporte(ByVal codigotercero As String, ByVal numeroegreso As String) As Task

        Dim client As HttpClient = s_clienteSoporte

        Dim idtipooperacion As String = ""
        Dim estandaradoc As String = ""
        Dim tipodocumento As String = ""
        Dim medio_pago_dian As String = ""
        If g_strtipodian = "13" Then
            idtipooperacion = "2"
            estandaradoc = "2"
            tipodocumento = "117"
            medio_pago_dian = "3"
        Else
            idtipooperacion = "1"
            estandaradoc = "1"
            tipodocumento = "1"
            medio_pago_dian = "6"
        End If

        ' The tercero row supplies the seller block. If no row matches, Rows(0) throws before
        ' anything is sent, and a DBNull column cannot be converted to String.
        Dim dtTercero As DataTable = SqlS.f_dtDataTable("SELECT * FROM dbo.tercero WHERE cod_ter = '" & Replace(codigotercero, "'", "''") & "'", g_strConexion)
        Dim Tipo_Persona As String = dtTercero.Rows(0)("TIPO_PERSONA")
        Dim nit As String = dtTercero.Rows(0)("num_identificacion")
        Dim tel1 As String = dtTercero.Rows(0)("tel_ter")
        Dim dir As String = dtTercero.Rows(0)("dir_ter")
        Dim email As String = dtTercero.Rows(0)("email")
        Dim nom_usuario As String = dtTercero.Rows(0)("nom_ter")
        Dim ide_mun As String = dtTercero.Rows(0)("ide_mun")

        Dim id_ciudad As String

        ' The tercero's ide_mun is looked up by code in municipalities, and the row's id becomes
        ' municipality_id.
        Dim dtCiudad As DataTable = SqlS.f_dtDataTable("SELECT * FROM dbo.municipalities WHERE code = '" & Replace(ide_mun, "'", "''") & "'", g_strConexion)
        If dtCiudad.Rows.Count > 0 Then
            id_ciudad = dtCiudad.Rows(0)("id")
        Else
            ' If no municipality matches, a fixed id is used so municipality_id still gets a bare
            ' number.
            id_ciudad = "716"
        End If

        ' Only a header whose num_orden_egreso is 'DSP' qualifies. A missing header makes Rows(0)
        ' throw.
        Dim dtFvta As DataTable = SqlS.f_dtDataTable("SELECT * FROM dbo.CON_ENCABEZADO_MOVIMIENTO WHERE num_enc = '" & Replace(numeroegreso, "'", "''") & "' and num_orden_egreso = 'DSP' ", g_strConexion)

        ' deb_enc supplies every line, tax-base and price amount, ret_enc supplies the allowance
        ' amounts, and the text in des_enc becomes the notes and the line description.
        Dim VENTAS As String = dtFvta.Rows(0)("deb_enc")
        Dim SUMA_VENTAS As String = dtFvta.Rows(0)("vlr_doc")
        Dim Otros_Cargos = "0.00"
        Dim Otros_Cargos_cops = "0.00"
        Dim RETENCION As String = pg.f_Str(dtFvta.Rows(0)("ret_enc"))
        Dim DESCUENTO_GENERAL As String = dtFvta.Rows(0)("des_enc")
        ' With Option Strict Off, the two strings are converted to numbers, subtracted and stored
        ' back as text. For example, vlr_doc 1000 and ret_enc 50 give "950".
        Dim Total_Neto_Documento As String = SUMA_VENTAS - RETENCION

        ' Values whose numeric text has no decimal point get ".00" appended. For example, 950 ends
        ' as pg.f_Str("950") & ".00", while 950.5 is left to pg.f_Str alone.
        If InStr(1, Str(VENTAS), ".") > 0 Then
            VENTAS = pg.f_Str(VENTAS)
        Else
            VENTAS = pg.f_Str(VENTAS) & ".00"
        End If

        If InStr(1, Str(SUMA_VENTAS), ".") > 0 Then
            SUMA_VENTAS = pg.f_Str(SUMA_VENTAS)
        Else
            SUMA_VENTAS = pg.f_Str(SUMA_VENTAS) & ".00"
        End If

        If InStr(1, Str(Total_Neto_Documento), ".") > 0 Then
            Total_Neto_Documento = pg.f_Str(Total_Neto_Documento)
        Else
            Total_Neto_Documento = pg.f_Str(Total_Neto_Documento) & ".00"
        End If

        Dim Forma_dePago As String
        Dim Medio_de_Pago As String
        Dim Unidad_de_Media As String

        ' Tipo_Persona "1" and any other value choose between two fixed code triples. These fill
        ' the seller's type_document_identification_id, type_organization_id and
        ' type_liability_id.
        If Tipo_Persona = "1" Then
            Forma_dePago = "2"
            Medio_de_Pago = "6"
            Unidad_de_Media = "14"
        Else
            Forma_dePago = "1"
            Medio_de_Pago = "3"
            Unidad_de_Media = "117"
        End If

        ' Local time in 24-hour form goes into the time field. The date fields use Now formatted
        ' as yyyy-MM-dd.
        Dim horaActual As String = DateTimeOffset.Now.ToString("HH:mm:ss")

        ' The number is read through the shared cn and g_Tran. It is written back to num_soporte
        ' only in the success branch, so a rejected send leaves the stored value unchanged.
        Dim number As String = SqlS.f_strMaximoMas1("alm_configuracion", "num_soporte", cn, g_Tran)

        ' The check digit computed from the seller's nit is sent as seller.dv.
        Dim nurcDian = CStr(CalcularDigitoVerificacion(nit))

        Dim Entornosapixx As String

        If g_strprefijo = "SETP" Then
            Entornosapixx = g_strurlapi & "/api/ubl2.1/support-document"
        Else
            Entornosapixx = g_strurlapi & "/api/ubl2.1/support-document"
        End If

        ' Crear la solicitud
        Dim requestsapi As New HttpRequestMessage(HttpMethod.Post, Entornosapixx)

        ' Agregar encabezados
        requestsapi.Headers.Add("accept", "application/json")
        ' g_strtoken must be set before the call, or the header carries only "Bearer ".
        requestsapi.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        requestsapi.Headers.Add("X-CSRF-TOKEN", " ") ' Usar un token válido si es necesario

        ' Contenido JSON
        Dim bodyJson As String

        ' Doubled braces produce literal braces. Names, addresses, phones, e-mails and the
        ' description are escaped as JSON strings.
        bodyJson = $"
 {{ 
    ""number"": ""{number}"",
    ""type_document_id"": 11,
    ""date"": ""{Format(Now, "yyyy-MM-dd")}"",
    ""time"": ""{horaActual}"",
    ""notes"": {JsonConvert.ToString(DESCUENTO_GENERAL)},
    ""sendmail"": true,
    ""sendmailtome"": true,
    ""resolution_number"": ""{g_strResolucionFacturaciond}"",
    ""prefix"": ""{g_strprefijodocs}"",
    ""establishment_name"": {JsonConvert.ToString(g_strNombreEntidad)},
     ""tarifaica"": ""0"",
    ""actividadeconomica"": ""6201"",
    ""seller"": {{
        ""identification_number"": ""{nit}"",
        ""dv"": ""{nurcDian}"",
        ""name"": {JsonConvert.ToString(nom_usuario)},
        ""phone"": {JsonConvert.ToString(tel1)},
        ""address"": {JsonConvert.ToString(dir)},
        ""email"": {JsonConvert.ToString(email)},
        ""merchant_registration"": ""0000000-00"",
        ""postal_zone_code"": 520001,
        ""type_document_identification_id"": ""{Medio_de_Pago}"",
        ""type_organization_id"": ""{Forma_dePago}"",
        ""type_liability_id"": ""{Unidad_de_Media}"",
        ""municipality_id"": {id_ciudad},
        ""type_regime_id"": ""{Tipo_Persona}""
    }},
        ""payment_form"": {{
		""payment_form_id"": 1,
		""payment_method_id"": 10,
		""payment_due_date"": ""{Format(Now, "yyyy-MM-dd")}"",
		""duration_measure"": ""0""
	}},	
        ""allowance_charges"": [
		{{
			""discount_id"": 10,
			""charge_indicator"": false,
			""allowance_charge_reason"": ""DESCUENTO GENERAL"",
			""amount"": ""{RETENCION}"",
			""base_amount"": ""{VENTAS}""
		}}
	],
    ""legal_monetary_totals"": {{
        ""line_extension_amount"": ""{VENTAS}"",
        ""tax_exclusive_amount"": ""{VENTAS}"",
        ""tax_inclusive_amount"": ""{VENTAS}"",
        ""allowance_total_amount"": ""{RETENCION}"",
        ""charge_total_amount"": ""0.00"",
        ""payable_amount"": ""{Total_Neto_Documento}""
    }},
    ""tax_totals"": [{{
        ""tax_id"": 1,
        ""tax_amount"": ""0.00"",
        ""percent"": ""0.00"",
        ""taxable_amount"": ""{VENTAS}""
    }}  
        ],
     ""invoice_lines"": 
	[
		{{
			""unit_measure_id"": 70,
			""invoiced_quantity"": 1,
			""line_extension_amount"": ""{VENTAS}"",
			""free_of_charge_indicator"": false,
            ""allowance_charges"": [{{
					""charge_indicator"": false,
					""allowance_charge_reason"": ""DESCUENTO GENERAL"",
					""amount"": ""{RETENCION}"",
					""base_amount"": ""{VENTAS}""
				}}
			],
			""tax_totals"": [
				{{
					""tax_id"": 1,
					""tax_amount"": ""0.00"",
                    ""percent"": ""0.00"",
					""taxable_amount"": ""{VENTAS}""	
				}}
			],
			""description"": {JsonConvert.ToString(DESCUENTO_GENERAL)},
            ""notes"": {JsonConvert.ToString(DESCUENTO_GENERAL)},
			""code"": ""SERVICIOS"",
			""type_item_identification_id"": 4,
			""price_amount"": ""{VENTAS}"",
			""base_quantity"": ""1"",
            ""type_generation_transmition_id"": 1,
			""start_date"": ""{Format(Now, "yyyy-MM-dd")}""
		}}
	]
}}
"

        ' Guarda el contenido JSON del cuerpo de la solicitud en un archivo
        Dim jsonFilePath As String = "c:\facturas\" & g_strprefijodocs & number & ".json" ' Ruta donde guardar el archivo JSON
        ' A copy of the body is written as prefix plus number. A missing folder throws here before
        ' any request is made, and a resend with the same number overwrites the file.
        File.WriteAllText(jsonFilePath, bodyJson)

        ' Convertir el JSON en un contenido que pueda ser enviado en la solicitud
        Dim content As StringContent = New StringContent(bodyJson, Encoding.UTF8, "application/json")

        ' Asignar el contenido a la solicitud
        requestsapi.Content = content

        ' Hacer el HttpClient send
        Dim response = Await client.SendAsync(requestsapi)

        ' Validar respuesta
        If response.IsSuccessStatusCode Then
            ' The status code is shown in the message, and the database is updated only after that
            ' point.
            MessageBox.Show("El envio Documento Soporte a la Dian fue exitoso. Código de respuesta: " & response.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The shared connection is reopened so that a new transaction can start, and g_Tran is
            ' replaced by it.
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Open()
            g_Tran = cn.BeginTransaction
            Try
            ' The counter update and the voucher marking commit together. If either statement
            ' fails, both are rolled back and the exception propagates to the caller.
            Dim sqlUpdateDos As String = "UPDATE alm_configuracion SET num_soporte = '" & number & "'"
            SqlS.f_intSQL(sqlUpdateDos, cn, g_Tran)
            ' num_orden_ingreso = 'S' and cargo_elabora = number mark the voucher as sent and keep
            ' the document number on it.
            Dim sqlUpdate As String = "UPDATE CON_ENCABEZADO_MOVIMIENTO Set num_orden_ingreso = 'S',cargo_elabora = '" & number & "' WHERE num_enc='" & Replace(numeroegreso, "'", "''") & "'"
            SqlS.f_intSQL(sqlUpdate, cn, g_Tran)
            g_Tran.Commit()
            Catch
                g_Tran.Rollback()
                Throw
            End Try
        Else
            ' Leer y mostrar el contenido del error
            Dim errorContent = Await response.Content.ReadAsStringAsync()
            ' The body of the error response is included so the user sees the API's message along
            ' with the status.
            MessageBox.Show("La solicitud falló. Código de respuesta: " & response.StatusCode & vbCrLf & "Contenido del error: " & errorContent, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            response.Dispose()
        End If
        ' For a non-success status this throws HttpRequestException, so the failure also reaches
        ' the awaiting caller after the message box. On success, execution continues to read the
        ' body.
        response.EnsureSuccessStatusCode()

        ' Leer el contenido de la respuesta
        Dim responseBody = Await response.Content.ReadAsStringAsync()

        ' Hacer algo con el resultado, por ejemplo, imprimirlo
        Console.WriteLine(responseBody)
        ' The response is disposed after its body has been read and written to the console.
        response.Dispose()

    End Function


End Class
