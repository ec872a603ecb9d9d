Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.IO.Compression
Imports Ionic.Zip
Imports System.Security.Cryptography
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Threading.Tasks
Imports System.Globalization
Imports System.Xml.Linq

Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts a payroll adjustment note that cancels the payroll document identified by
    ''' consecutivonomina and cunen. Only on a successful response does it save the new note number
    ''' and clear the cost-centre fields of payroll idenomina.
    ''' </summary>
    Public Async Function Mainfacturanominanota(consecutivonomina As String, cunen As String, diastrabajados As String, idenomina As String) As Task

        Using client As New HttpClient()
        Dim tiponota, conceptonota, tipodocumento, tipodocumentonomina As String
        If g_strtipodian = "13" Then
            tiponota = "2"
            conceptonota = "2"
            tipodocumento = "117"
            tipodocumentonomina = "3"

        Else
            tiponota = "1"
            conceptonota = "1"
            tipodocumento = "1"
            tipodocumentonomina = "6"

        End If

        Dim selectedItem As String = cboPeriodo.Text
        ' Dividir la selección de ComboBox en las horas de inicio y fin
        Dim selectedTimes As String() = selectedItem.Split(New String() {" - "}, StringSplitOptions.None)

        ' Descomponer la primera parte en día, mes y año
        Dim startDateString As String = $"{selectedTimes(0)} {selectedTimes(1)} {selectedTimes(2)}"
        ' cboPeriodo.Text must split on " - " into at least six parts, as "dd - MMM - yyyy - dd -
        ' MMM - yyyy". Fewer parts throw IndexOutOfRangeException. Month abbreviations are parsed
        ' with the current culture, the one the period text was built with.
        Dim endDateString As String = $"{selectedTimes(3)} {selectedTimes(4)} {selectedTimes(5)}"
        ' Convertir la primera fecha a objeto DateTime
        Dim startDate As DateTime = DateTime.ParseExact(startDateString, "dd MMM yyyy", CultureInfo.CurrentCulture)

        ' Convertir la segunda fecha a objeto DateTime
        Dim endDate As DateTime = DateTime.ParseExact(endDateString, "dd MMM yyyy", CultureInfo.CurrentCulture)

        ' Formatear las fechas al formato deseado (año-mes-día)
        Dim formattedStartDate As String = startDate.ToString("yyyy-MM-dd")
        Dim formattedEndDate As String = endDate.ToString("yyyy-MM-dd")
        Dim horaactual As String
        horaactual = DateTimeOffset.Now.ToString("HH:mm:ss")

        Dim consecutivonom As String
        ' The note number is stored back in num_nominanota only after the service accepts the
        ' note, so a failed send leaves the counter unchanged.
        consecutivonom = f_strMaximoMas1("alm_configuracion", "num_nominanota", cn, g_Tran)

        ' The cancelled document's issue date is the FechaGen of its own XML, downloaded as its CUNE was when it was sent.
        Dim fechapred As String = XDocument.Parse(Await client.GetStringAsync(g_strurlapi & "/api/download/" & g_strnit & "/NIS-NI" & consecutivonomina & ".xml")).Descendants().First(Function(el) el.Name.LocalName = "InformacionGeneral").Attribute("FechaGen").Value

        Dim urlApi As String
        ' The SETP prefix sends to the test-set endpoint, with the test-set id appended to the
        ' path.
        If g_strprefijo = "SETP" Then
            urlApi = g_strurlapi & "/api/ubl2.1/payroll-adjust-note/" & g_stridesetpruebasni
        Else
            urlApi = g_strurlapi & "/api/ubl2.1/payroll-adjust-note"
        End If

        Using request As New HttpRequestMessage(HttpMethod.Post, urlApi)
        ' Agrega encabezados a la solicitud (opcional)
        request.Headers.Add("accept", "application/json")
        request.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        request.Headers.Add("X-CSRF-TOKEN", " ")

        ' Define los campos que deseas enviar en el cuerpo de la solicitud (JSON)
        Dim requestBodyJson As String = $"
 {{
  ""type_document_id"": 10,
  ""establishment_name"": {JsonConvert.ToString(g_strNombreEntidad)},
  ""establishment_address"": {JsonConvert.ToString(g_strdireccion)},
  ""establishment_phone"": {JsonConvert.ToString(g_strtelefono)},
  ""establishment_municipality"": 716,
  ""establishment_email"": {JsonConvert.ToString(g_strcorreo)},
  ""head_note"": ""ELIMINACION PAGO DE NOMINA"",
  ""foot_note"": ""ELIMINACION PAGO DE NOMINA"",
   ""type_note"": 2,
  ""predecessor"": {{
    ""predecessor_number"": {JsonConvert.ToString(consecutivonomina)},
    ""predecessor_cune"": {JsonConvert.ToString(cunen)},
  ""predecessor_issue_date"": {JsonConvert.ToString(fechapred)}
  }},
  ""period"": {{
    ""admision_date"": ""{formattedStartDate}"",
    ""settlement_start_date"": ""{formattedStartDate}"",
    ""settlement_end_date"": ""{formattedEndDate}"",
    ""worked_time"": {JsonConvert.ToString(diastrabajados)},
    ""issue_date"": ""{Format(Now(), "yyyy-MM-dd")}""
  }},
    ""prefix"": ""NA"",
    ""consecutive"": {JsonConvert.ToString(consecutivonom)},
    ""payroll_period_id"": 5,
    ""notes"": ""NOMINA DE AJUSTE ELECTRONICA - ELIMINAR"" 
}}"

        ' A copy of the body is written before sending. If c:\facturas does not exist,
        ' WriteAllText throws and nothing is sent.
        Dim rutaArchivo As String = "c:\facturas\" & "NA" & consecutivonom & ".json"
        File.WriteAllText(rutaArchivo, requestBodyJson)


        ' Convierte el cuerpo de la solicitud a contenido JSON
        Dim content As New StringContent(requestBodyJson, Encoding.UTF8, "application/json")
        request.Content = content

        ' Realiza la solicitud POST
        Using response As HttpResponseMessage = Await client.SendAsync(request)

        ' Verifica si la respuesta fue exitosa
        If response.IsSuccessStatusCode Then
            ' Si la respuesta fue exitosa, puedes mostrar un MessageBox
            MessageBox.Show("El envio Documento Soporte a la Dian fue exitoso. Código de respuesta: " & response.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim responseBodyJson As String
            Dim zipKey As String = responseBodyJson

            Dim uuid As String
            uuid = GetUUIDFromXML(zipKey)

            If cn.State = 1 Then cn.Close()
            cn.Open()
            g_Tran = cn.BeginTransaction
            Try
            Dim consql As String

            ' There is no WHERE clause, so every row of alm_configuracion gets the new number.
            consql = "UPDATE alm_configuracion SET num_nominanota = @num_nominanota"
            Using cmd As New SqlClient.SqlCommand(consql, cn, g_Tran)
                cmd.Parameters.AddWithValue("@num_nominanota", consecutivonom)
                cmd.ExecuteNonQuery()
            End Using

            Dim consql2 As String

            ' Only the payroll matching ide_nomina has its cost-centre code and name blanked.
            consql2 = "UPDATE nom_liquidar_nomina Set cod_centro_utilidad = '', nom_centro_utilidad = ''  WHERE ide_nomina=@ide_nomina"
            Using cmd2 As New SqlClient.SqlCommand(consql2, cn, g_Tran)
                cmd2.Parameters.AddWithValue("@ide_nomina", idenomina)
                cmd2.ExecuteNonQuery()
            End Using

            ' Both updates share g_Tran, so they take effect together at this commit.
            g_Tran.Commit()
            Catch
                g_Tran.Rollback()
                Throw
            End Try


        Else
            ' Si la respuesta no fue exitosa, muestra un MessageBox con detalles del error
            Dim errorContent As String = Await response.Content.ReadAsStringAsync()
            MessageBox.Show("La solicitud falló. Código de respuesta: " & response.StatusCode & vbCrLf & "Contenido del error: " & errorContent, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' After a failure has been shown, this throws HttpRequestException, so the body is written
        ' to the console only on success.
        response.EnsureSuccessStatusCode()
        Dim responseBody As String = Await response.Content.ReadAsStringAsync()
        Console.WriteLine(responseBody)
        End Using
        End Using
        End Using

    End Function

End Class
