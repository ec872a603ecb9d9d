' Recalculates each article's kardex (running stock and weighted-average unit cost) for every
' article in frmRecalcularKardex's grid and writes the results back. Calcular walks the articles,
' loads each article's alm_kardex rows in num_movimiento order, and hands each row to
' Actualizar_Inventario. That sub sends "I" rows through Orden_Ingreso, and every other row
' through the issue, invoice and cancelled-invoice lookups in a fixed order. The lookup subs share
' the running state in the m_ fields and find the current row through dtKardex, lngFiladKardex and
' lngFilaArticulo, so they only make sense when called from inside Calcular's loops. Shown checks
' the permission, runs Calcular and closes the form.
#Region "Bloque de Imports"
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
#End Region
Public Class frmCalculo
#Region "Declaraciones"
    ''' <summary>
    ''' Kardex rows of the article being processed, sorted by num_movimiento. Calcular replaces it
    ''' for each article, and every lookup sub indexes it with lngFiladKardex.
    ''' </summary>
    Dim dtKardex As DataTable
    ''' <summary>
    ''' Running stock of the current article after the last processed movement. It starts at 0 for
    ''' each article, grows on receipts and cancelled invoices, and shrinks on issues and invoices.
    ''' It is what each kardex row, and then alm_articulo, receive as existence.
    ''' </summary>
    Private m_lngExistenciaAnterior As Integer
    ''' <summary>
    ''' Running weighted-average unit cost. Only the receipt and cancelled-invoice subs change it;
    ''' issues and invoices leave it as it is and use it as their unit value.
    ''' </summary>
    Private m_dblValorPromedioAnterior As Double
    ''' <summary>
    ''' This and the next field are set from the matched quantity and zeroed again before the same
    ''' sub returns, so between calls they are always 0.
    ''' </summary>
    Private m_lngEntradaAnterior As Integer
    Private m_lngSalidaAnterior As Integer
    Private m_lngFacturaAnterior As Integer
    Private m_lngFacturaAnteriorAnulada As Integer
    Private m_lngFacturaAnteriorbienes As Integer
    Private m_lngFacturaAnteriorAnuladabienes As Integer


    ''' <summary>
    ''' Index of the article row in frmRecalcularKardex.dgvKardex. It is Calcular's outer For
    ''' counter, so subs reading cod_articulo through it see the article currently being processed.
    ''' </summary>
    Dim lngFilaArticulo As Integer
    ''' <summary>
    ''' Index of the current row in dtKardex. It is Calcular's inner For counter, and it is also
    ''' what Actualizar_Inventario receives as Fila.
    ''' </summary>
    Dim lngFiladKardex As Integer
#End Region

#Region "Métodos"
    ''' <summary>
    ''' Looks up the receipt line for the current kardex row and article, prices it with tax added,
    ''' and folds it into the weighted average, using only the first matching row. Example: 10 units
    ''' on hand at 5.00 and a receipt of 4 at val_articulo 10 with iva_articulo 12 give iva 1.20,
    ''' ValorUnitario 11.20, ValorPromedio (50 + 44.80) / 14 ≈ 6.7714, and stock 14.
    ''' </summary>
    Private Sub Orden_Ingreso(ByRef Fila As Integer, ByRef ValorUnitario As Double,
                              ByRef ValorPromedio As Double, ByRef can_articuloIngreso As Integer)

        Dim dtOrden_Ingreso As DataTable
        Dim iva As Double

        dtOrden_Ingreso = SqlS.f_dtDataTable(
                                    "SELECT * FROM view_alm_orden_ingreso WHERE num_ingreso = " & dtKardex.Rows(lngFiladKardex).Item("num_ingreso_egreso") & " AND " &
                                                        "cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' ", g_strConexion)


        With dtOrden_Ingreso
            ' Rows.Count is tested as a Boolean, so any nonzero count enters. With no match, the
            ' ByRef outputs keep the caller's values.
            If .Rows.Count Then
                iva = (.Rows(0).Item("iva_articulo") / 100) * .Rows(0).Item("val_articulo")
                lblRegistro.Text = .Rows(0).Item("nom_tipo_ingreso")
                ValorUnitario = .Rows(0).Item("val_articulo") + iva
                can_articuloIngreso = .Rows(0).Item("can_articulo")
                ' Guards the division: if the receipt brings stock exactly to zero (for example 4
                ' received against -4 on hand), the average becomes 0 instead of dividing by zero.
                If (.Rows(0).Item("can_articulo") + m_lngExistenciaAnterior) <> 0 Then
                    ValorPromedio = ((m_dblValorPromedioAnterior * m_lngExistenciaAnterior) + (ValorUnitario * .Rows(0).Item("can_articulo"))) / (.Rows(0).Item("can_articulo") + m_lngExistenciaAnterior)
                Else
                    ValorPromedio = 0
                End If

                m_lngEntradaAnterior = dtOrden_Ingreso.Rows(0).Item("can_articulo")
            End If
        End With

        dtOrden_Ingreso = Nothing

        ' Stock advances only after the average is computed, because the formula needs the stock
        ' as it was before this receipt.
        m_lngExistenciaAnterior = m_lngExistenciaAnterior + can_articuloIngreso
        m_lngSalidaAnterior = 0
        m_lngEntradaAnterior = 0

        m_dblValorPromedioAnterior = ValorPromedio

    End Sub
    ''' <summary>
    ''' Looks up the issue line for the current kardex row. An issue is valued at the running
    ''' average, so ValorUnitario and ValorPromedio both equal m_dblValorPromedioAnterior and only
    ''' the stock changes. Example: 14 on hand at 6.7714, issuing 5, leaves 9 at 6.7714.
    ''' </summary>
    Private Sub Orden_Egreso(ByRef Fila As Integer, ByRef ValorUnitario As Double,
                             ByRef ValorPromedio As Double, ByRef can_articuloEgreso As Integer)

        Dim dtOrden_Egreso As DataTable

        dtOrden_Egreso = SqlS.f_dtDataTable(
                          "SELECT * FROM view_alm_orden_egreso WHERE num_egreso = " & dtKardex.Rows(lngFiladKardex).Item("num_ingreso_egreso") & " AND " & _
                                            "cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' ", g_strConexion)

        With dtOrden_Egreso
            If .Rows.Count Then
                lblRegistro.Text = .Rows(0).Item("nom_tipo_egreso")
                ValorUnitario = m_dblValorPromedioAnterior
                can_articuloEgreso = .Rows(0).Item("can_articulo")
                ValorPromedio = m_dblValorPromedioAnterior
                m_lngSalidaAnterior = dtOrden_Egreso.Rows(0).Item("can_articulo")
            End If
        End With

        dtOrden_Egreso = Nothing

        ' With no match, can_articuloEgreso keeps the caller's value. Actualizar_Inventario passes
        ' a fresh 0, so stock is unchanged.
        m_lngExistenciaAnterior = m_lngExistenciaAnterior - can_articuloEgreso
        m_lngEntradaAnterior = 0
        m_lngSalidaAnterior = 0

    End Sub
    ''' <summary>
    ''' Same treatment as Orden_Egreso, but matched by num_factura against view_alm_factura: the
    ''' invoiced quantity leaves stock at the running average. The label shows the invoice number
    ''' instead of a movement type name.
    ''' </summary>
    Private Sub Factura(ByRef Fila As Integer, ByRef ValorUnitario As Double,
                             ByRef ValorPromedio As Double, ByRef can_articuloFactura As Integer)

        Dim dtOrden_Egreso As DataTable

        dtOrden_Egreso = SqlS.f_dtDataTable(
                          "SELECT * FROM view_alm_factura  WHERE num_factura = " & dtKardex.Rows(lngFiladKardex).Item("num_ingreso_egreso") & " AND " & _
                                            "cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' ", g_strConexion)

        With dtOrden_Egreso
            If .Rows.Count Then
                lblRegistro.Text = .Rows(0).Item("num_factura")

                ValorUnitario = m_dblValorPromedioAnterior
                can_articuloFactura = .Rows(0).Item("can_articulo")
                ValorPromedio = m_dblValorPromedioAnterior
                m_lngSalidaAnterior = dtOrden_Egreso.Rows(0).Item("can_articulo")
            End If
        End With

        dtOrden_Egreso = Nothing

        m_lngExistenciaAnterior = m_lngExistenciaAnterior - can_articuloFactura
        m_lngEntradaAnterior = 0
        m_lngSalidaAnterior = 0

    End Sub
    ''' <summary>
    ''' Works like Factura but reads view_alm_factura1. A kardex number found in both views is
    ''' therefore deducted once for each.
    ''' </summary>
    Private Sub Facturabienes(ByRef Fila As Integer, ByRef ValorUnitario As Double,
                             ByRef ValorPromedio As Double, ByRef can_articuloFactura_bienes As Integer)

        Dim dtOrden_Egreso As DataTable

        dtOrden_Egreso = SqlS.f_dtDataTable(
                          "SELECT * FROM view_alm_factura1 WHERE num_factura = " & dtKardex.Rows(lngFiladKardex).Item("num_ingreso_egreso") & " AND " & _
                                            "cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' ", g_strConexion)

        With dtOrden_Egreso
            If .Rows.Count Then
                lblRegistro.Text = .Rows(0).Item("num_factura")

                ValorUnitario = m_dblValorPromedioAnterior
                can_articuloFactura_bienes = .Rows(0).Item("can_articulo")
                ValorPromedio = m_dblValorPromedioAnterior
                m_lngSalidaAnterior = dtOrden_Egreso.Rows(0).Item("can_articulo")
            End If
        End With

        dtOrden_Egreso = Nothing

        m_lngExistenciaAnterior = m_lngExistenciaAnterior - can_articuloFactura_bienes
        m_lngEntradaAnterior = 0
        m_lngSalidaAnterior = 0

    End Sub

    ''' <summary>
    ''' Reads the same view_alm_factura row as Factura but takes can_articulo_anulado. It returns
    ''' that quantity to stock at costo_articulo as stored and re-averages like a receipt. Example:
    ''' 9 on hand at 6.00 with 3 returned at costo 8.00 gives (54 + 24) / 12 = 6.50.
    ''' </summary>
    Private Sub FacturaAnulada(ByRef Fila As Integer, ByRef ValorUnitario As Double,
                             ByRef ValorPromedio As Double, ByRef can_articuloFacturaAnulada As Integer)

        Dim dtOrden_Egresoanulada As DataTable
        Dim iva As Double

        dtOrden_Egresoanulada = SqlS.f_dtDataTable(
                            "SELECT * FROM view_alm_factura WHERE num_factura = " & dtKardex.Rows(lngFiladKardex).Item("num_ingreso_egreso") & " AND " &
                                            "cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' ", g_strConexion)

        With dtOrden_Egresoanulada
            If .Rows.Count Then
                iva = (.Rows(0).Item("iva_articulo") / 100) * .Rows(0).Item("costo_articulo")
                lblRegistro.Text = .Rows(0).Item("num_factura")
                ValorUnitario = .Rows(0).Item("costo_articulo")
                can_articuloFacturaAnulada = .Rows(0).Item("can_articulo_anulado")

                ' Same division guard as Orden_Ingreso. When nothing was cancelled and stock is
                ' nonzero, the result equals the previous average, so the running average carries
                ' through.
                If (.Rows(0).Item("can_articulo_anulado") + m_lngExistenciaAnterior) <> 0 Then
                    ValorPromedio = ((m_dblValorPromedioAnterior * m_lngExistenciaAnterior) + (ValorUnitario * .Rows(0).Item("can_articulo_anulado"))) / (.Rows(0).Item("can_articulo_anulado") + m_lngExistenciaAnterior)
                Else
                    ValorPromedio = 0
                End If
                m_lngEntradaAnterior = dtOrden_Egresoanulada.Rows(0).Item("can_articulo_anulado")
            End If
        End With

        dtOrden_Egresoanulada = Nothing

        ' This sub runs after Factura for the same row, so stock first drops by the invoiced
        ' quantity and then rises by the cancelled part.
        m_lngExistenciaAnterior = can_articuloFacturaAnulada + m_lngExistenciaAnterior
        m_lngSalidaAnterior = 0
        m_lngEntradaAnterior = 0

        ' Unlike the issue subs, this assignment makes the returned cost part of the average used
        ' by every later movement of the article.
        m_dblValorPromedioAnterior = ValorPromedio

    End Sub
    ''' <summary>
    ''' Cancelled-invoice counterpart for view_alm_factura1, computed exactly like FacturaAnulada.
    ''' It runs last in the egress path, so its average is the one Actualizar_Inventario finally
    ''' stores.
    ''' </summary>
    Private Sub FacturaAnuladabienes(ByRef Fila As Integer, ByRef ValorUnitario As Double,
                             ByRef ValorPromedio As Double, ByRef can_articuloFacturaAnulada_bienes As Integer)

        Dim dtOrden_Egresoanulada As DataTable
        Dim iva_bienes As Double

        dtOrden_Egresoanulada = SqlS.f_dtDataTable(
                            "SELECT * FROM view_alm_factura1 WHERE num_factura = " & dtKardex.Rows(lngFiladKardex).Item("num_ingreso_egreso") & " AND " &
                                            "cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' ", g_strConexion)

        With dtOrden_Egresoanulada
            If .Rows.Count Then
                iva_bienes = (.Rows(0).Item("iva_articulo") / 100) * .Rows(0).Item("costo_articulo")
                lblRegistro.Text = .Rows(0).Item("num_factura")
                ValorUnitario = .Rows(0).Item("costo_articulo")
                can_articuloFacturaAnulada_bienes = .Rows(0).Item("can_articulo_anulado")

                If (.Rows(0).Item("can_articulo_anulado") + m_lngExistenciaAnterior) <> 0 Then
                    ValorPromedio = ((m_dblValorPromedioAnterior * m_lngExistenciaAnterior) + (ValorUnitario * .Rows(0).Item("can_articulo_anulado"))) / (.Rows(0).Item("can_articulo_anulado") + m_lngExistenciaAnterior)
                Else
                    ValorPromedio = 0
                End If
                m_lngEntradaAnterior = dtOrden_Egresoanulada.Rows(0).Item("can_articulo_anulado")
            End If
        End With

        dtOrden_Egresoanulada = Nothing

        m_lngExistenciaAnterior = can_articuloFacturaAnulada_bienes + m_lngExistenciaAnterior
        m_lngSalidaAnterior = 0
        m_lngEntradaAnterior = 0

        m_dblValorPromedioAnterior = ValorPromedio

    End Sub

    ''' <summary>
    ''' Processes one kardex row. It picks the movement kind from interno_externo, lets the matching
    ''' subs update the running state, then writes the row's values and the article's current stock
    ''' and average. Each write runs in its own short transaction on cn and is committed at once, so
    ''' rows already written stay committed if a later statement fails.
    ''' </summary>
    Private Sub Actualizar_Inventario(ByRef Fila As Integer)
        Dim ValorPromedio As Double
        Dim ValorUnitario As Double

        Dim can_articuloIngreso As Integer
        Dim can_articuloEgreso As Integer
        Dim can_articuloFactura As Integer
        Dim can_articuloFacturaAnulada As Integer
        Dim can_articuloFactura_bienes As Integer
        Dim can_articuloFacturaAnulada_bienes As Integer


        ' An error goes to Calcular's handler, which rolls the open transaction back and ends the run.

        With dtKardex.Rows(lngFiladKardex)
            ' UCase makes the test case-insensitive. Only "I" counts as a receipt; any other value
            ' takes the egress path.
            Select Case UCase(.Item("interno_externo"))
                Case "I"
                    lblNombreMovimiento.Text = "Movimiento ingreso: "

                    Orden_Ingreso(Fila, ValorUnitario, ValorPromedio, can_articuloIngreso)

                    ' Unlike the egress branches, this update is not gated on a nonzero quantity.
                    g_Transaccion = cn.BeginTransaction()

                    ' Str always writes a period as the decimal separator (with a leading space
                    ' for non-negative values), so the literal does not follow the regional
                    ' settings.
                    If SqlS.f_intSQL("UPDATE alm_kardex SET val_promedio ='" & Str(ValorPromedio) &
                                 "', val_unitario ='" & Str(ValorUnitario) &
                                 "', can_entrada ='" & can_articuloIngreso &
                                 "', can_existencia ='" & m_lngExistenciaAnterior &
                                 "' WHERE ide_inventario =" & dtKardex.Rows(lngFiladKardex).Item("ide_inventario"), cn, g_Transaccion) = 0 Then
                    End If

                    g_Transaccion.Commit()

                Case Else
                    lblNombreMovimiento.Text = "Movimiento egreso: "

                    ' The egress path tries all five document lookups for the same
                    ' num_ingreso_egreso, in this fixed order. A lookup that matches nothing
                    ' leaves its quantity at 0 and writes nothing, but still runs its stock and
                    ' average arithmetic.
                    Orden_Egreso(Fila, ValorUnitario, ValorPromedio, can_articuloEgreso)

                    ' Only a positive issued quantity is written. can_salida gets the quantity and
                    ' val_unitario gets the average, since issues are valued at average cost.
                    If can_articuloEgreso > 0 Then
                        g_Transaccion = cn.BeginTransaction()


                        If SqlS.f_intSQL("UPDATE alm_kardex SET val_promedio ='" & Str(ValorPromedio) &
                                                    "', val_unitario = '" & Str(ValorPromedio) &
                                                    "', can_salida ='" & can_articuloEgreso &
                                                    "', can_existencia ='" & m_lngExistenciaAnterior &
                                                    "' WHERE ide_inventario =" & dtKardex.Rows(lngFiladKardex).Item("ide_inventario"), cn, g_Transaccion) = 0 Then
                        End If

                        g_Transaccion.Commit()
                    End If


                    ' Factura runs even after a matched issue, carrying on from the stock
                    ' Orden_Egreso left.
                    lblNombreMovimiento.Text = "Movimiento Factura: "
                    Factura(Fila, ValorUnitario, ValorPromedio, can_articuloFactura)
                    If can_articuloFactura > 0 Then
                        g_Transaccion = cn.BeginTransaction()

                        If SqlS.f_intSQL("UPDATE alm_kardex SET val_promedio ='" & Str(ValorPromedio) &
                                                     "', val_unitario = '" & Str(ValorPromedio) &
                                                     "', can_salida ='" & can_articuloFactura &
                                                     "', can_existencia ='" & m_lngExistenciaAnterior &
                                                     "' WHERE ide_inventario =" & dtKardex.Rows(lngFiladKardex).Item("ide_inventario"), cn, g_Transaccion) = 0 Then
                        End If

                        g_Transaccion.Commit()
                    End If

                    lblNombreMovimiento.Text = "Movimiento Factura bienes: "
                    Facturabienes(Fila, ValorUnitario, ValorPromedio, can_articuloFactura_bienes)
                    If can_articuloFactura_bienes > 0 Then
                        g_Transaccion = cn.BeginTransaction()

                        If SqlS.f_intSQL("UPDATE alm_kardex SET val_promedio ='" & Str(ValorPromedio) &
                                                     "', val_unitario = '" & Str(ValorPromedio) &
                                                     "', can_salida ='" & can_articuloFactura_bienes &
                                                     "', can_existencia ='" & m_lngExistenciaAnterior &
                                                     "' WHERE ide_inventario =" & dtKardex.Rows(lngFiladKardex).Item("ide_inventario"), cn, g_Transaccion) = 0 Then
                        End If
                        g_Transaccion.Commit()
                    End If

                    lblNombreMovimiento.Text = "Movimiento Factura Anulada: "
                    FacturaAnulada(Fila, ValorUnitario, ValorPromedio, can_articuloFacturaAnulada)
                    ' Cancellations are recorded as entries in can_entrada, with the recomputed
                    ' average as the unit value.
                    If can_articuloFacturaAnulada > 0 Then
                        g_Transaccion = cn.BeginTransaction()

                        If SqlS.f_intSQL("UPDATE alm_kardex SET val_promedio ='" & Str(ValorPromedio) &
                                                    "', val_unitario = '" & Str(ValorPromedio) &
                                                    "', can_entrada ='" & can_articuloFacturaAnulada &
                                                    "', can_existencia ='" & m_lngExistenciaAnterior &
                                                    "' WHERE ide_inventario =" & dtKardex.Rows(lngFiladKardex).Item("ide_inventario"), cn, g_Transaccion) = 0 Then
                        End If
                        g_Transaccion.Commit()
                    End If

                    lblNombreMovimiento.Text = "Movimiento Factura Anulada Bienes: "
                    FacturaAnuladabienes(Fila, ValorUnitario, ValorPromedio, can_articuloFacturaAnulada_bienes)
                    If can_articuloFacturaAnulada_bienes > 0 Then
                        g_Transaccion = cn.BeginTransaction()

                        If SqlS.f_intSQL("UPDATE alm_kardex SET val_promedio ='" & Str(ValorPromedio) &
                                                    "', val_unitario = '" & Str(ValorPromedio) &
                                                    "', can_entrada ='" & can_articuloFacturaAnulada_bienes &
                                                    "', can_existencia ='" & m_lngExistenciaAnterior &
                                                    "' WHERE ide_inventario =" & dtKardex.Rows(lngFiladKardex).Item("ide_inventario"), cn, g_Transaccion) = 0 Then
                        End If
                        g_Transaccion.Commit()
                    End If


            End Select
        End With

        ' Runs after every kardex row, not once per article, so alm_articulo ends with the stock
        ' and average of the article's last movement. ValorPromedio here is the last value any sub
        ' set during this call.
        g_Transaccion = cn.BeginTransaction()

        If SqlS.f_intSQL("UPDATE alm_articulo SET val_promedio ='" & Str(ValorPromedio) &
                     "', can_articulo ='" & m_lngExistenciaAnterior &
                     "' WHERE cod_articulo = '" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "'", cn, g_Transaccion) = 0 Then
        End If

        g_Transaccion.Commit()

    End Sub
    ''' <summary>
    ''' Drives the whole recalculation. For each article row in frmRecalcularKardex.dgvKardex it
    ''' clears the running state, loads that article's kardex in num_movimiento order and processes
    ''' it row by row, so each movement sees the stock and average left by the one before.
    ''' </summary>
    Private Sub Calcular()
        ' Handler L0 covers errors raised here and in every sub called below; the success message
        ' is then skipped.
        On Error GoTo L0
        lblArticulo.Text = frmRecalcularKardex.dgvKardex.Rows.Count

        ' The count is stored in the label and read back with Val to set the bar maximum. Value
        ' only goes up to count - 1, so the bar stops one step short of full.
        pgbArticulo.Maximum = Val(lblArticulo.Text)

        For lngFilaArticulo = 0 To frmRecalcularKardex.dgvKardex.Rows.Count - 1

            ' The loop runs on the UI thread from Shown. DoEvents lets the labels and bars repaint
            ' and keeps the window responsive between articles and movements.
            Application.DoEvents()

            lblArticulo.Text = (lngFilaArticulo + 1) & " de " & frmRecalcularKardex.dgvKardex.Rows.Count

            lblNombreMovimiento.Text = "Movimientos: "
            lblRegistro.Text = ""

            pgbArticulo.Value = lngFilaArticulo

            ' Reset per article so stock and average never carry over from the previous article.
            m_lngExistenciaAnterior = 0
            m_dblValorPromedioAnterior = 0
            m_lngEntradaAnterior = 0
            m_lngSalidaAnterior = 0
            m_lngFacturaAnterior = 0
            m_lngFacturaAnteriorAnulada = 0
            m_lngFacturaAnteriorbienes = 0
            m_lngFacturaAnteriorAnuladabienes = 0

            ' An empty result skips the inner loop and leaves the article untouched, because
            ' alm_articulo is only updated from Actualizar_Inventario.
            dtKardex = SqlS.f_dtDataTable("SELECT * FROM alm_kardex WHERE cod_articulo ='" & frmRecalcularKardex.dgvKardex.Item("cod_articulo", lngFilaArticulo).Value & "' " &
                                          "ORDER BY num_movimiento ", g_strConexion)

            With dtKardex
                If .Rows.Count > 0 Then

                    pgbMovimiento.Maximum = dtKardex.Rows.Count

                    For lngFiladKardex = 0 To .Rows.Count - 1
                        Application.DoEvents()

                        Actualizar_Inventario(lngFiladKardex)

                        pgbMovimiento.Value = lngFiladKardex
                    Next
                    ' Reset so the movement bar starts empty for the next article.
                    pgbMovimiento.Value = 0

                End If
            End With

        Next

        MsgBox("El kárdex se recalculo con éxito.", MsgBoxStyle.Information, "Importante")
        Exit Sub
' The rollback runs only when pg.f_blnError() returns True. Either way the sub ends, and Shown
' goes on to close the form.
L0:     If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub
#End Region

#Region "Eventos"
    Private Sub frmCalculo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A modal form is not disposed while its own dialog loop still runs (it closes from Shown).
    End Sub

    ''' <summary>
    ''' Both bars start at 0; Calcular sets their maximums later.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        pgbArticulo.Value = 0
        pgbMovimiento.Value = 0
    End Sub

    ''' <summary>
    ''' Shown fires after the form is first displayed, so the progress is visible while Calcular
    ''' runs. Without the permission the sub returns before Close, leaving the form open with
    ''' nothing done.
    ''' </summary>
    Private Sub frmCalculo_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If SqlS.f_Permiso("actualizar", mdlVariable.RECALCULAR_KARDEX, g_strConexion).PermisoSelect = False Then
            Exit Sub
        End If

        ' Calcular resets the same fields for each article, so this only sets a known state before
        ' the first one.
        m_lngExistenciaAnterior = 0
        m_dblValorPromedioAnterior = 0
        m_lngEntradaAnterior = 0
        m_lngSalidaAnterior = 0
        m_lngFacturaAnterior = 0
        m_lngFacturaAnteriorAnulada = 0
        m_lngFacturaAnteriorbienes = 0
        m_lngFacturaAnteriorAnuladabienes = 0

        Calcular()
        ' Closes the form both after success and after a handled error.
        Me.Close()
    End Sub

    ''' <summary>
    ''' No work is done on Load; the run starts from Shown.
    ''' </summary>
    Private Sub frmCalculo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub pgbArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pgbArticulo.Click

    End Sub
#End Region

End Class
