' Posts one received line of an entry order to stock inside the shared transaction g_Transaccion.
' It reads the article's current stock and costs, records the serial if the line has one,
' recalculates the weighted average cost, writes a kardex entry and updates the article.
' Actualizar_Inventario is called once per grid row with the movement number. Every query goes
' through cn and g_Transaccion, so the caller must have opened both and decides whether to commit
' or undo. f_strTexto escapes each value concatenated into the SQL.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; concatenating with ""
    ''' turns Nothing into an empty string.
    ''' </summary>
    Private Function f_strTexto(ByVal valor As Object) As String
        Return Replace(valor & "", "'", "''")
    End Function

    ''' <summary>
    ''' Fila indexes dgvDetalle and Num_Mov goes into the kardex row. The article must already
    ''' exist, since Rows(0) of its lookup is read without a check.
    ''' </summary>
    Private Sub Actualizar_Inventario(ByVal Fila As Long, ByVal Num_Mov As Long)
        Dim dsDatos As DataSet
        Dim dblCostoPromedio As Double
        Dim dblCostoUnitario As Double
        Dim dblImprevisto As Double = 0
        Dim dblTotalCosto As Double
        Dim dblCantidadNueva As Long
        Dim dblCantidadSerial As Long
        Dim dblTotalCostoNuevo As Double
        Dim dblIva As Double = 0
        Dim strValorCompra As String = txtUtilidad.Text
        Dim dblPrecioArticulo As Double
        Dim strValorArticulo As String

        'Obtengo Datos actuales del articulo
        dsDatos = f_dsDataSet("SELECT can_articulo, val_promedio, pre_articulo, val_articulo FROM alm_articulo " &
                              "WHERE cod_articulo='" & f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", "alm_articulo", cn, g_Transaccion)
        ' Stock after the receipt; being a Long, a fractional sum is rounded on assignment.
        dblCantidadNueva = dsDatos.Tables(0).Rows(0).Item("can_articulo") + f_Val(dgvDetalle.Rows(Fila).Cells("can_articulo").Value)
        ' A Nothing cell also equals "" here, so lines without a serial skip the serial table.
        If dgvDetalle.Rows(Fila).Cells("serial").Value = "" Then
        Else
            ' Busco serial
            Dim consulta As String = "SELECT * FROM alm_articulo_serial WHERE serie ='" & f_strTexto(dgvDetalle.Rows(Fila).Cells("serial").Value) & "' and " &
                "cod_articulo = '" & f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'"

            Dim dtDatos As DataTable = f_dsDataSet(consulta, "alm_articulo_serial", cn, g_Transaccion).Tables(0)

            '   Calculo dblCostoUnitario
            dblCostoUnitario = Math.Round((f_Val(dgvDetalle.Rows(Fila).Cells("val_articulo").Value) - dblImprevisto + dblIva), 0)
            ' An existing serial gets its quantity increased and its unit value replaced, while a
            ' new one is inserted with the line's quantity. dblIva is still 0 at this point, so
            ' the serial value excludes VAT.
            If dtDatos.Rows.Count > 0 Then
                dblCostoUnitario = Math.Round((f_Val(dgvDetalle.Rows(Fila).Cells("val_articulo").Value) - dblImprevisto + dblIva), 0)
                dblCantidadSerial = dtDatos.Rows(0).Item("cant_articulo") + f_Val(dgvDetalle.Rows(Fila).Cells("can_articulo").Value)

                'Actualizo serial del articulo
                f_intSQL("UPDATE alm_articulo_serial SET val_articulo ='" & Str(dblCostoUnitario) & "'," &
                         "cant_articulo ='" & dblCantidadSerial & "' WHERE cod_articulo = '" & f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "' and " &
                         "serie = '" & f_strTexto(dgvDetalle.Rows(Fila).Cells("serial").Value) & "'", cn, g_Transaccion)
                dblCostoUnitario = 0
            Else
                f_intSQL("INSERT INTO alm_articulo_serial(cod_articulo, serie, cant_articulo, val_articulo) VALUES ('" & f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "','" &
                    f_strTexto(dgvDetalle.Rows(Fila).Cells("serial").Value) & "','" & f_strTexto(dgvDetalle.Rows(Fila).Cells("can_articulo").Value) & "','" & Str(dblCostoUnitario) & "')", cn, g_Transaccion)
                dblCostoUnitario = 0
            End If
        End If

        With dgvDetalle
            ' VAT per unit from the line's percentage: 19 on a value of 1000 gives 190, so the
            ' unit cost below is 1190 while dblTotalCosto stays 1000.
            dblIva = Math.Round(f_Val(.Rows(Fila).Cells("iva_articulo").Value) / 100 * f_Val(.Rows(Fila).Cells("val_articulo").Value), 0)
            strValorArticulo = dsDatos.Tables(0).Rows(0).Item("val_articulo")
            dblImprevisto = 0

            'Obtengo datos remplazando IVA
            dblCostoUnitario = Math.Round(f_Val(.Rows(Fila).Cells("val_articulo").Value) - dblImprevisto + dblIva, 0)

            dblTotalCosto = Math.Round((f_Val(.Rows(Fila).Cells("val_articulo").Value) - dblImprevisto), 0)

            'Calculo Costo Promedio en firme
            If dblCantidadNueva > 0 Then
                ' Weighted average: 10 in stock at 1000 plus 5 received at 1190 gives (10000 +
                ' 5950) / 15 = 1063. With no resulting stock the sum is kept undivided, which
                ' avoids dividing by zero.
                dblCostoPromedio = Math.Round((f_Val(dsDatos.Tables(0).Rows(0).Item("val_promedio")) * f_Val(dsDatos.Tables(0).Rows(0).Item("can_articulo")) +
                                           dblCostoUnitario * f_Val(.Rows(Fila).Cells("can_articulo").Value)) / dblCantidadNueva, 0)
            Else
                dblCostoPromedio = Math.Round((f_Val(dsDatos.Tables(0).Rows(0).Item("val_promedio")) * f_Val(dsDatos.Tables(0).Rows(0).Item("can_articulo")) +
                                       dblCostoUnitario * f_Val(.Rows(Fila).Cells("can_articulo").Value)), 0)
            End If

            If dblCantidadNueva > 0 Then
                ' Same weighting applied to val_articulo, but using the cost without VAT.
                dblTotalCostoNuevo = Math.Round((f_Val(dsDatos.Tables(0).Rows(0).Item("val_articulo")) * f_Val(dsDatos.Tables(0).Rows(0).Item("can_articulo")) +
                                    dblTotalCosto * f_Val(.Rows(Fila).Cells("can_articulo").Value)) / dblCantidadNueva, 0)
            Else
                dblTotalCostoNuevo = Math.Round((f_Val(dsDatos.Tables(0).Rows(0).Item("val_articulo")) * f_Val(dsDatos.Tables(0).Rows(0).Item("can_articulo")) +
                                                 dblTotalCosto * f_Val(.Rows(Fila).Cells("can_articulo").Value)), 0)
            End If
            ' When g_strcosto is "N" averaging is off, and the article simply takes this receipt's
            ' costs.
            If g_strcosto = "N" Then
                dblCostoPromedio = dblCostoUnitario
                dblTotalCostoNuevo = dblTotalCosto
            End If
        End With

        ' Entry row of the kardex: quantity in, zero out, unit cost with VAT, new stock and
        ' average. Str always writes a period as decimal separator, whatever the regional
        ' settings.
        f_intSQL("INSERT INTO alm_kardex(cod_articulo, num_ingreso_egreso, num_movimiento, interno_Externo, fec_movimiento, " &
                  "can_entrada, can_salida, val_unitario, can_existencia, val_promedio, ent_centro_costo, Det_Movimiento, serial, tipo_movimiento, en_inventario) VALUES ('" &
                  f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "','" & f_strTexto(txtNumeroIngreso.Text) & "','" & Num_Mov & "','" & "I','" &
                  Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "','" & f_strTexto(dgvDetalle.Rows(Fila).Cells("can_articulo").Value) & "','" & "0" & "','" &
                  Str(dblCostoUnitario) & "','" & dblCantidadNueva & "','" & Str(dblCostoPromedio) & "','" & f_strTexto(txtTercero.Text) & "','" & f_strTexto(txtObservacion.Text) &
                  "','" & f_strTexto(dgvDetalle.Rows(Fila).Cells("serial").Value) & "','" & "Orden de ingreso" & "','" & "S" & "')", cn, g_Transaccion)


        Dim dblValorActual As Double
        Dim dblValorUtilidad As Double
        dblValorActual = dsDatos.Tables(0).Rows(0).Item("val_promedio")
        ' txtUtilidad holds a markup percentage and is compared as a number, so its text must
        ' parse. With 0 the price is just the average cost.
        If strValorCompra = 0 Then
            dblPrecioArticulo = Str(dblCostoPromedio)
        Else
            ' With no previous average the sum equals the new average alone; otherwise old and new
            ' averages are halved. Example: new 1063, old 1000, markup 20 gives 1031.5 * 1.2 =
            ' 1237.8.
            If dblValorActual = 0 Then
                dblValorUtilidad = Str(dblCostoPromedio) + dsDatos.Tables(0).Rows(0).Item("val_promedio")
            Else
                dblValorUtilidad = (Str(dblCostoPromedio) + dsDatos.Tables(0).Rows(0).Item("val_promedio")) / 2
            End If
            dblPrecioArticulo = (strValorCompra / 100) * dblValorUtilidad + dblValorUtilidad
        End If

        ' Actualizo Costo Promedio del articulo
        If strValorCompra > 0 Then
            ' Only a positive markup rewrites pre_articulo; otherwise the stored sale price is
            ' left as it was.
            f_intSQL("UPDATE alm_articulo SET val_promedio ='" & Str(dblCostoPromedio) &
             "',pre_articulo ='" & Str(dblPrecioArticulo) &
             "',can_articulo ='" & dblCantidadNueva &
             "', fec_vencimiento ='" & Format(CDate(dgvDetalle.Rows(Fila).Cells("fec_vencimiento").Value), "yyyyMMdd") &
             "', val_articulo ='" & Str(dblTotalCostoNuevo) &
             "' WHERE cod_articulo = '" & f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", cn, g_Transaccion)
        Else
            f_intSQL("UPDATE alm_articulo SET val_promedio ='" & Str(dblCostoPromedio) &
             "',can_articulo ='" & dblCantidadNueva &
             "', fec_vencimiento ='" & Format(CDate(dgvDetalle.Rows(Fila).Cells("fec_vencimiento").Value), "yyyyMMdd") &
             "', val_articulo ='" & Str(dblTotalCostoNuevo) &
             "' WHERE cod_articulo = '" & f_strTexto(dgvDetalle.Rows(Fila).Cells("cod_articulo").Value) & "'", cn, g_Transaccion)

        End If


    End Sub
End Class
