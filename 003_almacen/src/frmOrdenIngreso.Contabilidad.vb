' Builds the accounting entry for an inventory receipt and then writes it out.
' LlenarGrillaContabilidad makes four passes over the dgvDetalle rows: inventory debit, causation
' credit, IVA debit and ICA credit. Each pass merges rows that share an account code into
' dgvContabilidad, which holds both local and NIIF columns. AfectarContabilidad then saves the
' header, the details and a payable, and passes the finished grid to GuardarContabilidad.
' GuardarCuentaPorPagar records the payable as one header with one installment under movement type
' FCO, using the shared g_Transaccion.
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    'contabilidad

#Region "CONTABILIZACION"


    'funcion recorrer el pedido para crear pasarlo al grid de contabilizacion y poder afectar
    Private Sub LlenarGrillaContabilidad()

        ' Clearing first means a rerun after editing the detail does not stack duplicate entries;
        ' intItem also restarts, so entry numbers begin again at 1.
        dgvContabilidad.RowCount = 0 'para renegrar la grilla

        ' DETALLE CAUSACION DE LA CUENTA DE INVENTARIOS - DEBITO ______________________________________________________________________
        Dim intItem As Long
        ' Each linear search sets this flag so the branch after it can tell a new account from one
        ' already in the grid.
        Dim blnEncontroClave As Boolean
        ' After Exit For, xj and xr still hold the index of the matching row, and the accumulate
        ' branch writes to that index; they are only used when a match was found.
        Dim xj As Long 'contador de la casilla que ya existe
        Dim xr As Long 'contador de la casilla que ya existe e

        'agregarlo tambien con las cuentas de las existencias
        With dgvDetalle
            ' intItem numbers entries in the order they are created across all four passes, so a
            ' merged row keeps the number of its first line.
            intItem = 1
            For i As Long = 0 To dgvDetalle.RowCount - 1
                If dgvContabilidad.RowCount = -1 Then  ''agregar la fila de la grilla

                    dgvContabilidad.Rows.Add()
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_inventario").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("cuenta_inventario").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = .Rows(i).Cells("total").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(i).Cells("codigo_inventario_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(i).Cells("cuenta_inventario_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito_niif").Value = .Rows(i).Cells("total").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito_niif").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                    intItem += 1
                Else

                    ' The search covers every row already in the grid, including rows created
                    ' earlier in this pass, so detail lines with the same codigo_inventario
                    ' collapse onto one entry.
                    blnEncontroClave = False
                    'buscar la clave si ya existe en la grilla
                    For xr = 0 To dgvContabilidad.RowCount - 1
                        ' Only the local code is compared, so for merged lines the NIIF code and
                        ' name come from the first line that created the row.
                        If dgvDetalle.Rows(i).Cells("codigo_inventario").Value = dgvContabilidad.Rows(xr).Cells("con_codigo").Value Then

                            blnEncontroClave = True
                            Exit For

                        End If
                    Next
                    ' metodo encontro la clave ?? debito credito 
                    If blnEncontroClave = False Then
                        ' A new account is debited with the line total and credited zero, with the
                        ' same amount on the NIIF side; rows appear in the order their codes first
                        ' show up.
                        dgvContabilidad.Rows.Add()
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_inventario").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("cuenta_inventario").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = .Rows(i).Cells("total").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                        '' crear debito NIIF
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(i).Cells("codigo_inventario_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(i).Cells("cuenta_inventario_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito_niif").Value = .Rows(i).Cells("total").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito_niif").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                        intItem += 1
                    Else
                        ' Example: two lines on the same inventory account with totals 100 and 50
                        ' give one row with con_debito 150 and con_debito_niif 150. Val turns an
                        ' empty cell into 0 before the sum.
                        dgvContabilidad.Rows(xr).Cells("con_debito").Value = Val(dgvContabilidad.Rows(xr).Cells("con_debito").Value) + Val(.Rows(i).Cells("total").Value)
                        dgvContabilidad.Rows(xr).Cells("con_debito_niif").Value = Val(dgvContabilidad.Rows(xr).Cells("con_debito_niif").Value) + Val(.Rows(i).Cells("total").Value)
                    End If
                End If
            Next i
        End With


        'DETALLE CRADITO CAUSACION ___________________________________________________________________________


        With dgvDetalle
            ' The credit side uses grantotal, not total, and places it against the causation
            ' account of each line.
            For i As Long = 0 To dgvDetalle.RowCount - 1
                If dgvContabilidad.RowCount = 0 Then  ''agregar la fila de la grilla
                    dgvContabilidad.Rows.Add("")
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_causacion").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("cuenta_causacion").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = .Rows(i).Cells("grantotal").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                    ''niif

                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(i).Cells("codigo_causacion_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(i).Cells("cuenta_causacion_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito_niif").Value = .Rows(i).Cells("grantotal").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito_niif").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                    intItem += 1
                Else
                    ''' buscar si existe
                    blnEncontroClave = False
                    ' This search also spans the rows from the debit pass, so if a causation code
                    ' equals an inventory code, the credit lands on that same row and it ends up
                    ' with both a debit and a credit.
                    For xj = 0 To dgvContabilidad.RowCount - 1
                        If dgvDetalle.Rows(i).Cells("codigo_causacion").Value = dgvContabilidad.Rows(xj).Cells("con_codigo").Value Then
                            blnEncontroClave = True
                            Exit For
                        End If
                    Next
                    ' metodo encontro la clave ?? debito credito 
                    If blnEncontroClave = False Then
                        dgvContabilidad.Rows.Add()
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_causacion").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("cuenta_causacion").Value
                        ' A new causation row is credited with grantotal and debited zero, and the
                        ' NIIF columns get the same figures.
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = .Rows(i).Cells("grantotal").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                        ''crear  la niif
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(i).Cells("codigo_causacion_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(i).Cells("cuenta_causacion_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito_niif").Value = .Rows(i).Cells("grantotal").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito_niif").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                        intItem += 1
                    Else
                        ' Example: grantotal values of 119 and 59.5 on one causation account
                        ' accumulate to a credit of 178.5 on both the local and NIIF sides.
                        dgvContabilidad.Rows(xj).Cells("con_credito").Value = Val(dgvContabilidad.Rows(xj).Cells("con_credito").Value) + Val(.Rows(i).Cells("grantotal").Value)
                        dgvContabilidad.Rows(xj).Cells("con_credito_niif").Value = Val(dgvContabilidad.Rows(xj).Cells("con_credito_niif").Value) + Val(.Rows(i).Cells("grantotal").Value)
                    End If
                End If
            Next i
        End With

        '________________________________________________________________________________________________


        'DETALLE IVA - DEBITO ____________________________________________________________________________
        With dgvDetalle
            ' The IVA pass debits iva_valor to codigo_cuenta_iva. It searches the whole grid, so
            ' an IVA code that matches an earlier account adds to that row's debit.
            For i As Long = 0 To dgvDetalle.RowCount - 1
                If dgvContabilidad.RowCount = 0 Then  ''agregar la fila de la grilla
                    dgvContabilidad.Rows.Add()
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_cuenta_iva").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("nombre_cuenta_iva").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = .Rows(i).Cells("iva_valor").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                    ''niif
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(i).Cells("codigo_iva_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(i).Cells("cuenta_iva_niif").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito_niif").Value = .Rows(i).Cells("iva_valor").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito_niif").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                    intItem += 1
                Else
                    ''' buscar si existe
                    blnEncontroClave = False
                    For xj = 0 To dgvContabilidad.RowCount - 1
                        ' A line with no IVA account has an empty code, so it either creates a row
                        ' with an empty con_codigo or adds to one; the cleanup at the end removes
                        ' such rows.
                        If dgvDetalle.Rows(i).Cells("codigo_cuenta_iva").Value = dgvContabilidad.Rows(xj).Cells("con_codigo").Value Then
                            blnEncontroClave = True
                            Exit For
                        End If
                    Next
                    ' metodo encontro la clave ?? debito credito 
                    If blnEncontroClave = False Then
                        dgvContabilidad.Rows.Add()
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_cuenta_iva").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("nombre_cuenta_iva").Value
                        ' The new IVA row starts with the line's iva_valor as debit on both the
                        ' local and NIIF sides, and zero credit.
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = .Rows(i).Cells("iva_valor").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = 0
                        ''crear niif
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo_niif").Value = .Rows(i).Cells("codigo_iva_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta_niif").Value = .Rows(i).Cells("cuenta_iva_niif").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito_niif").Value = .Rows(i).Cells("iva_valor").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito_niif").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                        intItem += 1
                    Else
                        ' For an account already in the grid, the line's IVA amount is added to
                        ' the running debit, and the NIIF debit gets the same amount.
                        dgvContabilidad.Rows(xj).Cells("con_debito").Value = Val(dgvContabilidad.Rows(xj).Cells("con_debito").Value) + .Rows(i).Cells("iva_valor").Value
                        dgvContabilidad.Rows(xj).Cells("con_debito_niif").Value = Val(dgvContabilidad.Rows(xj).Cells("con_debito_niif").Value) + .Rows(i).Cells("iva_valor").Value
                    End If
                End If
            Next i

        End With
        '________________________________________________________________________________________________

        'DETALLE ICA - CREDITO ____________________________________________________________________________
        With dgvDetalle
            ' The ICA pass credits ica_valor to codigo_cuenta_ica and fills only the local
            ' columns, so NIIF cells on rows created here are left unset.
            For i As Long = 0 To dgvDetalle.RowCount - 1
                If dgvContabilidad.RowCount = 0 Then  ''agregar la fila de la grilla
                    dgvContabilidad.Rows.Add()
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_cuenta_ica").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("nombre_cuenta_ica").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = .Rows(i).Cells("ica_valor").Value
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                    dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                    intItem += 1
                Else
                    ''' buscar si existe
                    blnEncontroClave = False
                    For xj = 0 To dgvContabilidad.RowCount - 1
                        ' The match is again on the local code alone, across every row built by
                        ' the earlier passes.
                        If dgvDetalle.Rows(i).Cells("codigo_cuenta_ica").Value = dgvContabilidad.Rows(xj).Cells("con_codigo").Value Then
                            blnEncontroClave = True
                            Exit For
                        End If
                    Next
                    ' metodo encontro la clave ?? debito credito 
                    If blnEncontroClave = False Then
                        dgvContabilidad.Rows.Add()
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_codigo").Value = .Rows(i).Cells("codigo_cuenta_ica").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_nombre_cuenta").Value = .Rows(i).Cells("nombre_cuenta_ica").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_credito").Value = .Rows(i).Cells("ica_valor").Value
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_debito").Value = 0
                        dgvContabilidad.Rows(dgvContabilidad.RowCount - 1).Cells("con_item").Value = intItem
                        intItem += 1
                    Else
                        ' Repeated ICA accounts accumulate their credit on the first matching row;
                        ' the NIIF credit on that row is not touched here.
                        dgvContabilidad.Rows(xj).Cells("con_credito").Value = Val(dgvContabilidad.Rows(xj).Cells("con_credito").Value) + .Rows(i).Cells("ica_valor").Value
                    End If
                End If
            Next i
        End With
        '________________________________________________________________________________________________


        'BORRAR DE LA GRILLA DE PREVIO SI EXISTE ALGUNA FILA SIN NUMERO DE DOCUMETO CONTABLE
        With dgvContabilidad
            ' Walking backwards keeps RemoveAt from shifting rows the loop has not visited yet. In
            ' Visual Basic a cell with no value compares equal to "", so unset codes are dropped
            ' too, along with the amounts they carried.
            For i As Long = (.RowCount - 1) To 0 Step -1
                If .Rows(i).Cells("con_codigo").Value = "" Then
                    .Rows.RemoveAt(i) ''borrar la fila
                End If
            Next i
        End With

        '________________________________________________________________________________________________


    End Sub


    ''' <summary>
    ''' Runs the header, details and payable saves in that order, all before GuardarContabilidad, so
    ''' LlenarGrillaContabilidad should already have built dgvContabilidad.
    ''' </summary>
    Private Sub AfectarContabilidad()
        '--- Insertar encabezado de los resultados 
        Call GuardarEncabezadoContabilidad()
        Call GuardarDetallesContabilidad()
        Call GuardarCuentaPorPagar()
        ' The grid is passed exactly as last built, including the merges and the empty-code
        ' removals made by LlenarGrillaContabilidad.
        Call GuardarContabilidad(dgvContabilidad)
    End Sub

    ''' <summary>
    ''' Records the supplier payable for the full txtTotal amount as one installment. The header and
    ''' detail inserts run on cn inside g_Transaccion, so they commit or roll back with the rest of
    ''' the posting.
    ''' </summary>
    Private Sub GuardarCuentaPorPagar()
        Dim dsConsultar As DataSet
        Dim intIde_Encabezado As Integer
        Dim intMaximo As Integer

        intMaximo = SqlS.f_strMaximoMas1("con_acreedor_encabezado", "num_encabezado", cn, g_Transaccion)
        ' Single quotes are doubled so that text values stay inside the SQL literals. CDate raises
        ' an error if mskFechaFactura does not hold a valid date, and the date is written as
        ' yyyyMMdd. The payment form and installment count are fixed at "2" and "1". Str always
        ' uses a period as the decimal separator and puts a leading space before positive numbers.
        Call SqlS.f_intSQL("INSERT INTO con_acreedor_encabezado (num_encabezado,des_encabezado, fec_encabezado, for_pago, num_cuotas, vlr_por_pagar, cod_tipo_movimiento)VALUES('" _
                           + Replace(strNumeroComprobanteContabilidad, "'", "''") + "','" _
                           + Replace(txtObservacion.Text, "'", "''") + "','" _
                           + Format(CDate(mskFechaFactura.Text), "yyyyMMdd") + "','" _
                           + "2" + "','" _
                           + "1" + "','" _
                           + Str(pg.f_Val(txtTotal.Text)) + "','" _
                           + "FCO" + "')", cn, g_Transaccion)
        ' The header is read back by movement type and comprobante number to get its
        ' Ide_Encabezado, which the detail row needs as its link.
        dsConsultar = SqlS.f_dsDataSet("SELECT * FROM con_acreedor_encabezado WHERE cod_tipo_movimiento ='" + "FCO" + "' AND num_encabezado ='" + Replace(strNumeroComprobanteContabilidad, "'", "''") + "'", "t", cn, g_Transaccion)
        ' If the read-back finds no row, intIde_Encabezado stays 0; if it finds several, the first
        ' one is used.
        If dsConsultar.Tables(0).Rows.Count > 0 Then intIde_Encabezado = dsConsultar.Tables(0).Rows(0).Item("Ide_Encabezado")
        ' Writes a single installment (cuota 1) for the invoice date and full total. It is keyed
        ' to the third party in m_strCodigoTerceroContabilidad, and the account code 220505 and
        ' its name are written as fixed values.
        Call SqlS.f_intSQL("INSERT INTO con_acreedor_detalle (ide_encabezado,cod_tercero, num_cuota, fec_cuota, vlr_cuota, cod_cuenta, nom_cuenta)VALUES('" _
                   + CStr(intIde_Encabezado) + "','" _
                   + Replace(m_strCodigoTerceroContabilidad, "'", "''") + "','" _
                   + CStr(1) + "','" _
                   + Format(CDate(mskFechaFactura.Text), "yyyyMMdd") + "','" _
                   + Str(pg.f_Val(txtTotal.Text)) + "','" _
                   + "220505" + "','" _
                   + "PROVEEDORES NACIONALES" + "')", cn, g_Transaccion)
    End Sub


#End Region

End Class
