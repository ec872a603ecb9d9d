' Builds and posts the accounting side of a sales invoice from the article grid dgvDatos.
' LlenarGrillaContabilidad turns the article lines into one dgvContabilidad row per account code,
' summing debits and credits. AfectarContabilidad drives the posting: it writes the voucher
' header, then the details, and then decides whether to call GuardarContabilidad. The form fields
' ejecuta, lngNumeroComprobanteContabilidad and lngIdeEncabezadoContabilidad carry state between
' these steps. GuardarEncabezadoContabilidad sets that state. Its reads and writes go through cn
' and g_Tran, so they take part in whatever transaction the caller holds.
Imports valviza.Conexion
Imports Zalravex
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data
Imports Ionic.Zip
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports Newtonsoft.Json
Imports Gma.QrCodeNet.Encoding.Net35
Imports System.Net.Mail
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Web.Script.Serialization
Imports System.Web
Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds dgvContabilidad from scratch in four passes over dgvDatos: sales debit accounts,
    ''' sales credit accounts, IVA accounts and discount accounts. Each pass searches every existing
    ''' row by con_codigo. A code already present from an earlier pass therefore gets its amount
    ''' added to that same row instead of a new row. For example, two article lines with
    ''' codigo_debito 1305 and subtotaliva 100 and 50 yield one row with con_debito 150.
    ''' </summary>
    Private Sub LlenarGrillaContabilidad()
        ' Clearing first keeps repeated calls from doubling the totals.
        dgvContabilidad.RowCount = 0
        Dim intFila As Long
        Dim intFilaContabilidad As Long
        Dim blnEncontrado As Boolean
        ' Running sequence number written to con_item on each new row; it continues across all
        ' four passes.
        Dim item As Long = 1
        With dgvDatos
            For intFila = 0 To .RowCount - 1
                ' An empty grid has nothing to search, so the first source row always creates a
                ' row.
                If dgvContabilidad.RowCount = 0 Then
                    dgvContabilidad.Rows.Add("")
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_debito").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_debito").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_debito_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("cuenta_debito_niif").Value
                    ' The debit side of the sale takes subtotaliva, while the credit pass below
                    ' takes subtotal, so the two can differ by the tax.
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = f_Val(.Rows(intFila).Cells("subtotaliva").Value)
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                    item = item + 1
                Else
                    blnEncontrado = False
                    ' Linear search over every row built so far, whichever pass created it. When
                    ' the loop exits early, intFilaContabilidad is left on the matching row.
                    For intFilaContabilidad = 0 To dgvContabilidad.RowCount - 1
                        ' The match uses only the plain account code; the NIIF code is not
                        ' compared, so the first row created for a code keeps its NIIF columns.
                        If dgvDatos.Rows(intFila).Cells("codigo_debito").Value = dgvContabilidad.Rows(intFilaContabilidad).Cells("con_codigo").Value Then
                            blnEncontrado = True
                            Exit For
                        End If
                    Next intFilaContabilidad
                    If blnEncontrado = False Then
                        dgvContabilidad.Rows.Add("")
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_debito").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_debito").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_debito_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("cuenta_debito_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = f_Val(.Rows(intFila).Cells("subtotaliva").Value)
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                        item = item + 1
                    Else
                        ' Accumulates into the matched row. The first amount went through f_Val,
                        ' but additions use Val on both the stored and the new value.
                        dgvContabilidad.Rows(intFilaContabilidad).Cells("con_debito").Value = Val(dgvContabilidad.Rows(intFilaContabilidad).Cells("con_debito").Value) + Val(.Rows(intFila).Cells("subtotaliva").Value)
                    End If
                End If

            Next intFila
            ' This loop visits every row but its body is empty, so it changes nothing.
            For intFila = 0 To .RowCount - 1
                If .Rows(intFila).Cells("cod_articulo").Value <> "" Then

                End If


            Next intFila
            ' Credit pass for the sale amount. It follows the same create-or-accumulate rule as
            ' the debit pass, but posts subtotal to con_credito with con_debito 0.
            For intFila = 0 To .RowCount - 1
                If dgvContabilidad.RowCount = 0 Then
                    dgvContabilidad.Rows.Add("")
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_credito").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_credito").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_credito_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("cuenta_credito_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = f_Val(.Rows(intFila).Cells("subtotal").Value)
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                    item = item + 1
                Else
                    blnEncontrado = False
                    For intFilaContabilidad = 0 To dgvContabilidad.RowCount - 1
                        ' A credit code equal to a debit code found earlier lands on that debit
                        ' row. That row then carries both a debit and a credit amount.
                        If dgvDatos.Rows(intFila).Cells("codigo_credito").Value = dgvContabilidad.Rows(intFilaContabilidad).Cells("con_codigo").Value Then
                            blnEncontrado = True
                            Exit For
                        End If
                    Next intFilaContabilidad
                    If blnEncontrado = False Then
                        dgvContabilidad.Rows.Add("")
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_credito").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_credito").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_credito_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("cuenta_credito_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = f_Val(.Rows(intFila).Cells("subtotal").Value)
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                        item = item + 1
                    Else
                        ' Adds to con_credito of the matched row, leaving its con_debito
                        ' untouched.
                        dgvContabilidad.Rows(intFilaContabilidad).Cells("con_credito").Value = Val(dgvContabilidad.Rows(intFilaContabilidad).Cells("con_credito").Value) + Val(.Rows(intFila).Cells("subtotal").Value)
                    End If
                End If

            Next intFila
            For intFila = 0 To .RowCount - 1
                If .Rows(intFila).Cells("cod_articulo").Value <> "" Then

                End If


            Next intFila
            ' IVA pass: tax amounts from the iva column go to the credit side of the account named
            ' in codigo_cuenta_iva.
            For intFila = 0 To .RowCount - 1
                If dgvContabilidad.RowCount = 0 Then
                    dgvContabilidad.Rows.Add("")
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_cuenta_iva").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("nombre_cuenta_iva").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_cuenta_iva_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("nomnbre_cuenta_iva_niif").Value
                    ' The tax is posted as a credit, alongside the sale credit, against the debit
                    ' built from subtotaliva.
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = f_Val(.Rows(intFila).Cells("iva").Value)
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                    item = item + 1
                Else
                    blnEncontrado = False
                    For intFilaContabilidad = 0 To dgvContabilidad.RowCount - 1
                        If dgvDatos.Rows(intFila).Cells("codigo_cuenta_iva").Value = dgvContabilidad.Rows(intFilaContabilidad).Cells("con_codigo").Value Then
                            blnEncontrado = True
                            Exit For
                        End If
                    Next intFilaContabilidad
                    If blnEncontrado = False Then
                        dgvContabilidad.Rows.Add("")
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_cuenta_iva").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("nombre_cuenta_iva").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_cuenta_iva_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("nombre_cuenta_iva_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = f_Val(.Rows(intFila).Cells("iva").Value)
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                        item = item + 1
                    Else
                        ' Repeated IVA account codes collapse into one credit row, for example IVA
                        ' 19 and 9.5 on the same account giving 28.5.
                        dgvContabilidad.Rows(intFilaContabilidad).Cells("con_credito").Value = Val(dgvContabilidad.Rows(intFilaContabilidad).Cells("con_credito").Value) + Val(.Rows(intFila).Cells("iva").Value)
                    End If
                End If

            Next intFila
            For intFila = 0 To .RowCount - 1
                If .Rows(intFila).Cells("cod_articulo").Value <> "" Then

                End If


            Next intFila
            ' Discount pass: descuento goes to the debit side.
            For intFila = 0 To .RowCount - 1
                If dgvContabilidad.RowCount = 0 Then
                    dgvContabilidad.Rows.Add("")
                    ' Only runs when no earlier pass created a row. It reads codigo_descuento and
                    ' cuenta_decuento and leaves the NIIF columns unset.
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_descuento").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("cuenta_decuento").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = f_Val(.Rows(intFila).Cells("descuento").Value)
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                    item = item + 1
                    item = item + 1
                Else
                    blnEncontrado = False
                    For intFilaContabilidad = 0 To dgvContabilidad.RowCount - 1
                        ' The search and append branches key on codigo_cuenta_desc, not the
                        ' codigo_descuento read in the empty-grid branch above.
                        If dgvDatos.Rows(intFila).Cells("codigo_cuenta_desc").Value = dgvContabilidad.Rows(intFilaContabilidad).Cells("con_codigo").Value Then
                            blnEncontrado = True
                            Exit For
                        End If
                    Next intFilaContabilidad
                    If blnEncontrado = False Then
                        dgvContabilidad.Rows.Add("")
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(intFila).Cells("codigo_cuenta_desc").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(intFila).Cells("nombre_cuenta_desc").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(intFila).Cells("codigo_cuenta_desc_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(intFila).Cells("nombre_cuenta_desc_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = f_Val(.Rows(intFila).Cells("descuento").Value)
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = item
                        item = item + 1
                    Else
                        ' Adds the discount to con_debito of the matched row, which may be a row
                        ' built by an earlier pass with the same code.
                        dgvContabilidad.Rows(intFilaContabilidad).Cells("con_debito").Value = Val(dgvContabilidad.Rows(intFilaContabilidad).Cells("con_debito").Value) + Val(.Rows(intFila).Cells("descuento").Value)
                    End If
                End If

            Next intFila
            For intFila = 0 To .RowCount - 1
                If .Rows(intFila).Cells("cod_articulo").Value <> "" Then

                End If


            Next intFila
        End With

        ' Drops rows whose account code is blank, such as lines whose source row had no account
        ' configured. Any amounts summed into such a row are dropped with it.
        With dgvContabilidad
            ' Walks backward so that RemoveAt does not shift rows that have not been checked yet.
            For intFilaContabilidad = .RowCount - 1 To 0 Step -1
                If .Rows(intFilaContabilidad).Cells("con_codigo").Value = "" Then
                    .Rows.RemoveAt(intFilaContabilidad)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Posts the invoice to accounting. The header is always saved before the details.
    ''' GuardarEncabezadoContabilidad leaves ejecuta as "1" on success or "0" when the voucher
    ''' number is already taken, and the later steps test that flag.
    ''' </summary>
    Private Sub AfectarContabilidad()

        ' For credit article invoicing, GuardarContabilidad is not called here. Whether it runs is
        ' decided further down from the article's configuration.
        If cboTipoEgreso.Text = "FACTURACION ARTICULOS CREDITO" Then
            GuardarEncabezadoContabilidad()
            GuardarDetallesContabilidad()
        Else
            GuardarEncabezadoContabilidad()
            GuardarDetallesContabilidad()
            ' Other egress types call GuardarContabilidad only when the header was inserted, that
            ' is when ejecuta is "1".
            If ejecuta = "1" Then
                GuardarContabilidad()
            End If
        End If



        ' The lookup below runs for every egress type, but its result is only used for credit
        ' invoicing.
        Dim strSQL As String
        Dim dtrDatos As DataTable
        Dim intFila As Integer
        ' Only the first article row is checked, so its con_devolutivo setting decides for the
        ' whole invoice.
        intFila = 0
        With dgvDatos
            ' Quotes inside the article code and egress type are doubled before being embedded in
            ' the SQL literal.
            strSQL = "SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(.Rows(intFila).Cells("cod_articulo").Value & "", "'", "''") & "' and " & _
                      "cod_tipo_egreso='" & Replace(pg.ItemData(cboTipoEgreso), "'", "''") & "'"
            dtrDatos = SqlS.f_dtDataTable(strSQL, g_strConexion)
            ' AndAlso keeps Rows(0) from being read for other egress types. For credit invoicing,
            ' the view must return at least one row, or Rows(0) raises an exception.
            If cboTipoEgreso.Text = "FACTURACION ARTICULOS CREDITO" AndAlso dtrDatos.Rows(0).Item("con_devolutivo") <> "S" Then
                ' If the header was rejected for a duplicate number, this leaves before the
                ' permission check below is reached.
                If ejecuta = "0" Then
                    Exit Sub
                End If
                ' Credit invoices whose article is not marked "S" in con_devolutivo go on to
                ' GuardarContabilidad.
                GuardarContabilidad()

            End If
        End With

        ' After posting, the form's toolbar is refreshed from the user's "Seleccionar" permission
        ' on FACTURACION. Without that permission the form closes.
        With f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.FACTURACION, g_strConexion), tsmRegistro)
            If Not .PermisoSelect Then
                Me.Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Creates the accounting voucher header of type FVE for the working year and advances that
    ''' type's counter. The outcome goes into the form field ejecuta: "" while running, "0" when the
    ''' next number is already used, "1" once the insert is reached.
    ''' </summary>
    Private Sub GuardarEncabezadoContabilidad()

        ' Resetting first means a failure before the duplicate check leaves ejecuta empty rather
        ' than holding a stale result.
        ejecuta = ""

        Dim DTS As DataSet
        ' The movement-type row for FVE and g_intAñoTrabajo holds the last voucher number used
        ' (con_tmc) and the type id. The code assumes this row exists, since Rows(0) is read
        ' directly.
        DTS = SqlS.f_dsDataSet("SELECT * FROM con_tipo_movimiento WHERE " & _
                                     "cod_tmc = 'FVE' and " & _
                                     "anno= " & g_intAñoTrabajo & " ", _
                                     "con_tipo_movimiento", cn, g_Tran)

        ' Kept on the form as mov_niif for later steps of the posting.
        mov_niif = DTS.Tables(0).Rows(0).Item("mov_niif")

        ' The next voucher number is the stored counter plus one, passed to pg.f_strCompletarCeros
        ' with width 8. For example, con_tmc 41 gives 42 before padding.
        Me.lngNumeroComprobanteContabilidad = pg.f_strCompletarCeros(DTS.Tables(0).Rows(0).Item("con_tmc") + 1, 8)
        ' Refuses to reuse a number that already has an FVE header. In that case nothing is
        ' inserted and the counter is not advanced.
        If SqlS.f_blnEncontrado("con_encabezado_movimiento", "num_enc = '" + CStr(Me.lngNumeroComprobanteContabilidad) + "' and cod_tmc='FVE'", "num_enc", g_strConexion) = True Then
            MsgBox("El número de comprobante contable ya se encuentra asignado.", MsgBoxStyle.Information, g_strApp)
            ejecuta = "0"
            Exit Sub
        End If

        ' Set before the insert, so a failure inside the insert still leaves ejecuta as "1".
        ejecuta = "1"
        ' The header is balanced: DEB_ENC, CRE_ENC and VLR_DOC all take txtTotal, converted with
        ' Str, which always writes a period as decimal separator. The quotation number fills both
        ' NUM_DOC and num_orden_egreso. The observation fills both DES_ENC and OBS_ENC, and dates
        ' are stored as yyyyMMdd text.
        SqlS.f_intSQL("INSERT INTO con_encabezado_movimiento(ID_ENC, num_enc, cod_tmc, id_tmc, fec_enc, COD_TER, DEB_ENC, CRE_ENC, DES_ENC," & _
                      "NUM_DOC, FEC_DOC, VLR_DOC, COD_RET, num_orden_egreso, OBS_ENC) " & _
                      "VALUES('" & SqlS.f_strMaximoMas1("con_encabezado_movimiento", "id_enc", cn, g_Tran) & _
                      "','" & CStr(Me.lngNumeroComprobanteContabilidad) & _
                      "','FVE" & _
                      "' ,'" & DTS.Tables(0).Rows(0).Item("id_tmc") & _
                      "','" & CStr(Format(CDate(mskFecha.Text), "yyyyMMdd")) & _
                      "','" & Replace(txtCliente.Tag & "", "'", "''") & _
                      "','" & Str(txtTotal.Text) & _
                      "','" & Str(txtTotal.Text) & _
                      "','" & Replace(txtObservacion.Text, "'", "''") & _
                      "','" & Replace(txtNumeroCotizacion.Text, "'", "''") & _
                      "','" & CStr(Format(CDate(mskFecha.Text), "yyyyMMdd")) & _
                      "','" & Str(txtTotal.Text) & _
                      "','" & "" & _
                      "','" & Replace(txtNumeroCotizacion.Text, "'", "''") & _
                      "','" & Replace(txtObservacion.Text, "'", "''") & "')", cn, g_Tran)

        '' Actualizar de la tabla Tipo_movimiento el numero de compronbante contable
        SqlS.f_intSQL("UPDATE con_tipo_movimiento SET " & _
                      "con_tmc='" & CStr(Me.lngNumeroComprobanteContabilidad) & "' " & _
                      "WHERE cod_tmc='FVE' and " & _
                      "anno= " & g_intAñoTrabajo & " ;", cn, g_Tran)


        ' Marks that a header exists for this posting.
        g_blnGuardarEncabezado = True
        Dim dtsDatos As DataSet
        ' Reads back the header just inserted, by type and number, to learn the id_enc assigned by
        ' SqlS.f_strMaximoMas1. It goes through cn and g_Tran so the row is visible before any
        ' commit.
        dtsDatos = (SqlS.f_dsDataSet("SELECT * FROM CON_ENCABEZADO_MOVIMIENTO WHERE " & _
                          "Cod_Tmc ='FVE' " & _
                          " AND Num_Enc =" & Me.lngNumeroComprobanteContabilidad, "con_encabezado_movimiento", cn, g_Tran))
        ' If the row is not found, lngIdeEncabezadoContabilidad keeps whatever value it held
        ' before.
        If dtsDatos.Tables(0).Rows.Count > 0 Then
            Me.lngIdeEncabezadoContabilidad = dtsDatos.Tables(0).Rows(0).Item("id_enc")
        End If

    End Sub

End Class
