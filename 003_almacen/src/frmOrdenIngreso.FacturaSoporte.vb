' Builds a JSON support document (type_document_id 11) for a purchase entry, writes it to a file
' and records that file's name against the entry order. Supplier data comes from the dbo.tercero
' row and the amounts from txtTotal. The lines come from the dgvDetalle grid, and the next
' consecutive number comes from f_strMaximoMas1 on alm_configuracion. After the file is written, a
' transaction on the shared cn and g_Tran stores the new consecutive and the file name together.
' The file is written before that transaction begins, so a rollback leaves the file on disk.
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' codigotercero selects the supplier row in dbo.tercero, and numeroegreso is matched against
    ''' num_ingreso when the file name is saved at the end.
    ''' </summary>
    Public Async Function Mainfacturasoporte(codigotercero As String, numeroegreso As String) As Task
        Dim articulosdetalle As New List(Of String)()
        Dim datoslinea As String
        Dim tipoorg, typeliability, establishmentNameaux, tipodocumento As String
        ' The global g_strtipodian chooses between two fixed sets of codes: the value "13" gets
        ' one set and any other value gets the other.
        If g_strtipodian = "13" Then
            tipoorg = "2"
            typeliability = "2"
            establishmentNameaux = "117"
            tipodocumento = "3"
        Else
            tipoorg = "1"
            typeliability = "1"
            establishmentNameaux = "1"
            tipodocumento = "6"
        End If
        ' Single quotes are doubled before being concatenated into the query. Rows(0) is read
        ' without a count check, so the supplier must exist or an exception is raised outside the
        ' Try block.
        Dim dtclientes As DataTable = SqlS.f_dtDataTable("SELECT * FROM dbo.tercero WHERE cod_ter = '" & Replace(codigotercero, "'", "''") & "'", g_strConexion)
        Dim tipopersona As String = dtclientes.Rows(0).Item("TIPO_PERSONA")
        Dim identification_number As String = dtclientes.Rows(0).Item("num_identificacion")
        Dim phone As String = dtclientes.Rows(0).Item("tel_ter")
        Dim address As String = dtclientes.Rows(0).Item("dir_ter")
        Dim email As String = dtclientes.Rows(0).Item("email")
        Dim name As String = dtclientes.Rows(0).Item("nom_ter")
        Dim municipio As String = dtclientes.Rows(0).Item("ide_mun")
        ' The municipality code is looked up by code, and a fixed id is used when no row matches.
        Dim dtmun As DataTable = SqlS.f_dtDataTable("SELECT * FROM dbo.municipalities WHERE code = '" & Replace(municipio, "'", "''") & "'", g_strConexion)
        Dim municipioid As String
        If dtmun.Rows.Count > 0 Then
            municipioid = dtmun.Rows(0).Item("id")
        Else
            municipioid = "716"
        End If
        ' Both prices and payableamount start from the same form total text.
        Dim prices As String = txtTotal.Text
        Dim payableamount As String = txtTotal.Text
        'variables montos
        Dim allowancetotal, taxexclusiveamount, taxinclusiveamount As String
        ' These totals stay at zero, and allowancetotal is sent as the header discount amount and
        ' the allowance total.
        allowancetotal = "0.00"
        taxexclusiveamount = "0.00"
        taxinclusiveamount = "0.00"
        Dim observacion As String = txtObservacion.Text
        Dim auxprices As String
        auxprices = prices
        ' A value without a decimal point gets ".00" appended to what f_Str returns. For example,
        ' a total of 1500 is sent as that result followed by ".00", while 1500.5 keeps the f_Str
        ' result alone.
        If InStr(1, Str(prices), ".") > 0 Then
            prices = f_Str(prices)
        Else
            prices = f_Str(prices) & ".00"
        End If

        If InStr(1, Str(payableamount), ".") > 0 Then
            payableamount = f_Str(payableamount)
        Else
            payableamount = f_Str(payableamount) & ".00"
        End If

        If InStr(1, Str(auxprices), ".") > 0 Then
            auxprices = f_Str(auxprices)
        Else
            auxprices = f_Str(auxprices) & ".00"
        End If

        Dim customertype, paymentformid, paymentmethodid As String
        ' tipopersona "1" selects one set of customer and payment codes, and any other value
        ' selects the other set.
        If tipopersona = "1" Then
            customertype = "2"
            paymentformid = "6"
            paymentmethodid = "14"
        Else
            customertype = "1"
            paymentformid = "3"
            paymentmethodid = "117"
        End If

        'Hora  variable 
        Dim hora As String = DateTimeOffset.Now.ToString("HH:mm:ss")
        ' The next support number is read with the current cn and g_Tran, before the transaction
        ' opened further down replaces g_Tran.
        Dim number_soporte As String = f_strMaximoMas1("alm_configuracion", "num_soporte", cn, g_Tran)

        ' The check digit computed from the identification number is sent as the seller's dv.
        Dim digitoverification As String = CalcularDigitoVerificacion(identification_number)
        'aqui obtenemos los detalles o los articulos adquiridos
        Dim dtdetalle As DataGridView = Me.dgvDetalle
        ' Rows are kept only when they are not the grid's new-row placeholder, have a non-empty
        ' article name and have a value greater than zero.
        For i As Integer = 0 To dtdetalle.RowCount - 1
            If Not dtdetalle.Rows(i).IsNewRow Then
                If dtdetalle.Rows(i).Cells.Item("nom_articulo").Value IsNot Nothing Then
                    If dtdetalle.Rows(i).Cells.Item("nom_articulo").Value <> "" And f_Val(dtdetalle.Rows(i).Cells.Item("val_articulo").Value) > 0 Then
                        Dim name_articulo As String = dtdetalle.Rows(i).Cells.Item("nom_articulo").Value.ToString
                        ' Double and single quotes become "-" so that the name cannot close the
                        ' JSON string literal it is inserted into.
                        name_articulo = name_articulo.Replace("""", "-")
                        name_articulo = name_articulo.Replace("'", "-")

                        Dim code_articulo As String = dtdetalle.Rows(i).Cells.Item("cod_articulo").Value.ToString
                        Dim cant_articulo As String = dtdetalle.Rows(i).Cells.Item("can_articulo").Value.ToString
                        Dim val_articulo As String = dtdetalle.Rows(i).Cells.Item("val_articulo").Value.ToString
                        Dim descuento_articulo As String = f_Val(dtdetalle.Rows(i).Cells.Item("descuento").Value.ToString)
                        Dim tax As String = "0.00"

                        Dim allowance_charge_reasonlin As String
                        If f_Val(descuento_articulo) > 1 Then
                            allowance_charge_reasonlin = cant_articulo * val_articulo
                        Else
                            allowance_charge_reasonlin = "0.00"
                        End If
                        Dim taxamount, percent, taxableamount, basequantity As String
                        If f_Val(dtdetalle.Rows(i).Cells.Item("iva_articulo").Value < 1) Then
                            taxamount = "0.00"
                            percent = "00.00"
                            taxableamount = "0.00"
                            basequantity = "00.00"
                        Else

                        End If
                        ' Doubled braces emit literal JSON braces. The string cells are multiplied
                        ' through implicit numeric conversion, so quantity "2" with value "150"
                        ' gives 300 for line_extension_amount, base_amount and taxable_amount.
                        ' start_date is today's date.
                        datoslinea = String.Format("
                {{
                    ""unit_measure_id"": 70,
                    ""invoiced_quantity"": ""{0}"",
                    ""line_extension_amount"": ""{1}"",
                    ""free_of_charge_indicator"": false,
                    ""allowance_charges"": [{{
                        ""charge_indicator"": false,
                        ""allowance_charge_reason"": ""DESCUENTO GENERAL"",
                        ""amount"": ""{2}"",
                        ""base_amount"": ""{3}""
                    }}],
                    ""tax_totals"": [{{
                        ""tax_id"": 1,
					    ""tax_amount"": ""0.00"",
                        ""percent"": ""0.00"",
					    ""taxable_amount"": ""{4}""	
                    }}],
                    ""description"": ""{5}"",
                    ""notes"": ""Nota para {6}"",
                    ""code"": ""CODIGO-{7}"",
                    ""type_item_identification_id"": 2,
                    ""price_amount"": ""{8}"",
                    ""base_quantity"": ""{9}"",
                     ""type_generation_transmition_id"": 1,
			        ""start_date"": ""{10}""
                }}", cant_articulo, val_articulo * cant_articulo,
            descuento_articulo, val_articulo * cant_articulo, val_articulo * cant_articulo,
            name_articulo, name_articulo, code_articulo, val_articulo, cant_articulo, Format(Now, "yyyy-MM-dd"))

                        articulosdetalle.Add(datoslinea)
                    End If
                End If
            End If
        Next
        ' Only the local reference to the grid is cleared; the grid itself stays on the form.
        dtdetalle = Nothing
        '-----------AQUI IMPORTAMOS LOS VALORES DE DETALLES-----------
        Dim joinedLines As String = String.Join(",", articulosdetalle)
        ' Seller fields come from the supplier row. The payment due date is today. paymentformid,
        ' customertype, paymentmethodid and tipopersona fill the identification, organization,
        ' liability and regime ids in that order.
        Dim jsonForiptv = String.Format("
 {{ 
    ""number"": ""{0}"",
    ""type_document_id"": 11,
    ""date"": ""{1}"",
    ""time"": ""{2}"",
    ""notes"": ""{3}"",
    ""sendmail"": true,
    ""sendmailtome"": true,
    ""resolution_number"": ""{4}"",
    ""prefix"": ""{5}"",
    ""establishment_name"": ""{6}"",
     ""tarifaica"": ""0"",
    ""actividadeconomica"": ""6201"",
    ""seller"": {{
        ""identification_number"": ""{7}"",
        ""dv"": ""{8}"",
        ""name"": ""{9}"",
        ""phone"": ""{10}"",
        ""address"": ""{11}"",
        ""email"": ""{12}"",
        ""merchant_registration"": ""0000000-00"",
        ""postal_zone_code"": 520001,
        ""type_document_identification_id"": ""{13}"",
        ""type_organization_id"": ""{14}"",
        ""type_liability_id"": ""{15}"",
        ""municipality_id"": 716,
        ""type_regime_id"": ""{16}""
    }},
        ""payment_form"": {{
		""payment_form_id"": 1,
		""payment_method_id"": 10,
		""payment_due_date"": ""{17}"",
		""duration_measure"": ""0""
	}},	
        ""allowance_charges"": [
		{{
			""discount_id"": 10,
			""charge_indicator"": false,
			""allowance_charge_reason"": ""DESCUENTO GENERAL"",
			""amount"": ""{18}"",
			""base_amount"": ""{19}""
		}}
	],
    ""legal_monetary_totals"": {{
        ""line_extension_amount"": ""{20}"",
        ""tax_exclusive_amount"": ""{21}"",
        ""tax_inclusive_amount"": ""{22}"",
        ""allowance_total_amount"": ""{23}"",
        ""charge_total_amount"": ""0.00"",
        ""payable_amount"": ""{24}""
    }},
    ""tax_totals"": [{{
        ""tax_id"": 1,
        ""tax_amount"": ""0.00"",
        ""percent"": ""0.00"",
        ""taxable_amount"": ""{25}""
    }}  
        ],
     ""invoice_lines"": [{26}]
}}
", number_soporte, Format(Now, "yyyy-MM-dd"), hora, observacion, g_strResolucionFacturaciond, g_strprefijodocs,
g_strNombreEntidad, identification_number, digitoverification, name, phone, address, email,
paymentformid, customertype, paymentmethodid, tipopersona, Format(Now, "yyyy-MM-dd"),
allowancetotal, prices, prices, prices, prices,
allowancetotal, auxprices, prices, joinedLines)
        'aqui escribimos los datos en el archivo JSON
        Dim archivo As String = "c:\facturas\" & g_strprefijodocs & number_soporte & ".json"
        ' Only the file name without the folder is what gets stored in the database.
        Dim archivofinal As String = g_strprefijodocs & number_soporte & ".json"
        ' WriteAllText replaces any existing file with the same prefix and number.
        File.WriteAllText(archivo, jsonForiptv)
        Try
            ' A State value of 1 means the connection is open. The connection is closed and
            ' reopened so the new transaction starts on a fresh connection.
            If cn.State = 1 Then cn.Close()
            cn.Open()
            g_Tran = cn.BeginTransaction
            Dim consnum As String
            ' With no WHERE clause, num_soporte is set on every alm_configuracion row.
            consnum = "UPDATE alm_configuracion 
         SET num_soporte = '" & number_soporte & "'"
            f_intSQL(consnum, cn, g_Tran)
            Dim cmdGasto1 As SqlClient.SqlCommand
            Dim queryGasto1 As String
            Dim intError1 As Integer
            ' This update is parameterized, unlike the lookups above.
            queryGasto1 = "UPDATE alm_orden_ingreso_encabezado SET prepara_orden_ingreso = @archivo WHERE num_ingreso = @numero"
            cmdGasto1 = New SqlClient.SqlCommand(queryGasto1, cn, g_Tran)
            cmdGasto1.Parameters.AddWithValue("@archivo", archivofinal)
            cmdGasto1.Parameters.AddWithValue("@numero", numeroegreso)
            intError1 = cmdGasto1.ExecuteNonQuery()
            ' Both updates commit together, so the consecutive number and the order's file name
            ' are saved as one unit.
            g_Tran.Commit()
        Catch ex As Exception
            ' On failure both updates are rolled back and the message is shown. The exception is
            ' not rethrown, so the awaiting caller continues normally.
            If Not g_Tran Is Nothing Then g_Tran.Rollback()
            MessageBox.Show(ex.Message)
        End Try
    End Function
End Class
