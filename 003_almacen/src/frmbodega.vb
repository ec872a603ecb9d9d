''' <summary>
''' Lets a warehouse user load an invoice by its number and record how many units of each article
''' are handed over now. Leaving the invoice box runs BuscarRegistro, which queries the primary
''' invoice tables, or the tables suffixed with 1 when chkotra is checked, and fills the grid with
''' pending, delivered, invoiced and stock amounts per article. Accepting checks the number, asks
''' for confirmation and calls GuardarRegistro, which validates each row's can_salida entry and
''' writes the new delivered totals inside one transaction on the shared connection. m_blnGuardado
''' carries the save outcome back to the click handler.
''' </summary>
Public Class frmbodega
    ''' <summary>
    ''' Set only after a commit, so the click handler shows its success message only when every row
    ''' passed validation and was written.
    ''' </summary>
    Private m_blnGuardado As Boolean = False

    ''' <summary>
    ''' Exit Function leaves the Boolean result at its default of False, so an empty invoice number
    ''' stops the save in btnAceptar_Click.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txtCodigoAnterior.Text = "" Then
            MsgBox("Debe ingresar un código que se encuentre registrado.", vbInformation, g_strApp)
            txtCodigoAnterior.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub GuardarRegistro()
        ' New delivered total for the current row. For example, with 4 already delivered (serial)
        ' and 5 entered in can_salida, it becomes 9.
        Dim cant_entre As Double = 0
        m_blnGuardado = False
        ' The transaction is kept in the global g_Transaccion so the error path in
        ' btnAceptar_Click can roll it back too. Every exit before Commit must call
        ' DeshacerTransaccion.
        g_Transaccion = cn.BeginTransaction
        ' Stops at Count - 2 because the last grid row is the empty new-row placeholder, matching
        ' how BuscarRegistro adds rows at RowCount - 2.
        For i As Integer = 0 To dgvDatos.Rows.Count - 2

            ' descripcion holds the pending amount computed in BuscarRegistro. With 10 invoiced
            ' and 4 delivered, pending is 6, so entering 7 is rejected here.
            If f_Val(dgvDatos.Rows(i).Cells("can_salida").Value) > f_Val(dgvDatos.Rows(i).Cells("descripcion").Value) Then
                MsgBox("La cantidad a Entregar es mayor que la Pendiente.", vbInformation, g_strApp)
                ' Rolls back updates already made for earlier rows and leaves the grid as it is so
                ' the user can correct the amount.
                DeshacerTransaccion(g_Transaccion)
                Exit Sub
            End If

            ' Second bound, against the invoiced total. With 10 invoiced and 4 delivered,
            ' can_salida 5 gives 9, which passes, while 7 gives 11 and is rejected.
            If (f_Val(dgvDatos.Rows(i).Cells("can_salida").Value) + f_Val(dgvDatos.Rows(i).Cells("serial").Value)) > f_Val(dgvDatos.Rows(i).Cells("can_articulo").Value) Then
                MsgBox("La cantidad a Entregar es mayor que la facturada.", vbInformation, g_strApp)
                DeshacerTransaccion(g_Transaccion)
                Exit Sub
            End If

            cant_entre = 0
            cant_entre = (f_Val(dgvDatos.Rows(i).Cells("serial").Value) + f_Val(dgvDatos.Rows(i).Cells("can_salida").Value))

            ' Rows already fully delivered are skipped without an update. Any nonzero can_salida
            ' on such a row has already failed the pending check above, because pending is 0.
            If f_Val(dgvDatos.Rows(i).Cells("can_articulo").Value) = f_Val(dgvDatos.Rows(i).Cells("serial").Value) Then
                GoTo s
            End If

            ' chkotra has to match the choice made in BuscarRegistro, or the totals are written to
            ' the other detail table.
            If chkotra.Checked Then
                ' The WHERE clause matches by article code and invoice number, so every detail row
                ' with that article on the invoice receives the same total. Single quotes are
                ' doubled to keep the literals intact.
                f_intSQL("UPDATE alm_factura_detalle1 SET cant_entregado = '" & cant_entre & "'" & " WHERE cod_articulo = '" & Replace(dgvDatos.Rows(i).Cells("cod_articulo").Value & "", "'", "''") & "' and num_factura = '" & Replace(txtCodigoAnterior.Text, "'", "''") & "' ", cn, g_Transaccion)
            Else
                f_intSQL("UPDATE alm_factura_detalle SET cant_entregado = '" & cant_entre & "'" & " WHERE cod_articulo = '" & Replace(dgvDatos.Rows(i).Cells("cod_articulo").Value & "", "'", "''") & "' and num_factura = '" & Replace(txtCodigoAnterior.Text, "'", "''") & "' ", cn, g_Transaccion)
            End If

s:
        Next

        ' Reached only when every row passed both checks. After the commit the form is cleared,
        ' ready for the next invoice.
        g_Transaccion.Commit()
        m_blnGuardado = True

        txtCodigoAnterior.Text = ""
        txtcliente.Text = ""
        dgvDatos.Rows.Clear()
        txtCodigoAnterior.Focus()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo + vbDefaultButton1, g_strApp) = vbNo Then Exit Sub
        ' Label 1 runs both after a normal save and after a runtime error. The rollback below
        ' depends on what f_blnError returns.
        On Error GoTo 1

        GuardarRegistro()
        If m_blnGuardado Then MsgBox("Articulos Entregados con exito.", vbInformation, g_strApp)
1:
        Dim strError As String = ""
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Transaccion)
        End If

    End Sub


    Private Sub frmbodega_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmbodega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image key leaves a button without an icon instead of stopping the form from
        ' loading.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images.Item("Ok")
        btnCancelar.Image = frmImg.img.Images.Item("Prohibido")
        On Error GoTo 0
    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarRegistro()
        Dim i As Integer
        Dim dtResultado As DataTable

        ' The grid is cleared before the lookup, so an unknown invoice number leaves it empty.
        dgvDatos.Rows.Clear()
        On Error GoTo 1
        Dim strSQL As String

        If chkotra.Checked Then


            strSQL = "SELECT alm_factura_encabezado1.num_factura, alm_factura_encabezado1.fec_factura, alm_factura_encabezado1.fec_vencimiento, alm_factura_encabezado1.cod_ter_cliente," _
       & " alm_factura_encabezado1.cod_ter_vendedor, alm_factura_encabezado1.for_pago, alm_factura_encabezado1.dia_credito, alm_factura_encabezado1.tie_entrega," _
       & " alm_factura_encabezado1.det_factura, alm_factura_encabezado1.resolucion_facturacion, alm_factura_encabezado1.num_cotizacion, alm_factura_encabezado1.est_factura," _
       & " alm_factura_encabezado1.obs_anulacion_factura, alm_factura_encabezado1.fec_anulacion_factura, alm_factura_encabezado1.ide_usuario_anulacion, alm_factura_encabezado1.ide_usuario," _
       & " alm_factura_encabezado1.valor_letras, alm_factura_detalle1.cod_articulo, alm_factura_detalle1.can_articulo, alm_factura_detalle1.cant_entregado, alm_factura_detalle1.val_articulo," _
       & " alm_factura_detalle1.iva_articulo, alm_factura_detalle1.des_articulo, alm_factura_detalle1.descripcion, alm_factura_detalle1.costo_articulo, tercero.nit_ter AS nitcliente," _
       & " tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor, alm_articulo.nom_articulo, alm_articulo.val_promedio," _
       & " alm_articulo.pre_articulo, alm_articulo.can_articulo AS existencias " _
       & "FROM tercero INNER JOIN" _
       & " alm_factura_encabezado1 INNER JOIN" _
       & " alm_factura_detalle1 ON alm_factura_encabezado1.num_factura = alm_factura_detalle1.num_factura ON" _
       & " tercero.cod_ter = alm_factura_encabezado1.cod_ter_cliente INNER JOIN" _
       & " tercero AS vendedor ON alm_factura_encabezado1.cod_ter_vendedor = vendedor.cod_ter INNER JOIN" _
       & " alm_articulo ON alm_factura_detalle1.cod_articulo = alm_articulo.cod_articulo WHERE (alm_factura_encabezado1.num_factura= '" & Replace(txtCodigoAnterior.Text, "'", "''") & "')"
        Else
            strSQL = "SELECT alm_factura_encabezado.num_factura, alm_factura_encabezado.fec_factura, alm_factura_encabezado.fec_vencimiento, alm_factura_encabezado.cod_ter_cliente," _
               & " alm_factura_encabezado.cod_ter_vendedor, alm_factura_encabezado.for_pago, alm_factura_encabezado.dia_credito, alm_factura_encabezado.tie_entrega," _
               & " alm_factura_encabezado.det_factura, alm_factura_encabezado.resolucion_facturacion, alm_factura_encabezado.num_cotizacion, alm_factura_encabezado.est_factura," _
               & " alm_factura_encabezado.obs_anulacion_factura, alm_factura_encabezado.fec_anulacion_factura, alm_factura_encabezado.ide_usuario_anulacion, alm_factura_encabezado.ide_usuario," _
               & " alm_factura_encabezado.valor_letras, alm_factura_detalle.cod_articulo, alm_factura_detalle.can_articulo, alm_factura_detalle.cant_entregado, alm_factura_detalle.val_articulo," _
               & " alm_factura_detalle.iva_articulo, alm_factura_detalle.des_articulo, alm_factura_detalle.descripcion, alm_factura_detalle.costo_articulo, tercero.nit_ter AS nitcliente," _
               & " tercero.nom_ter AS nombrecliente, vendedor.nit_ter AS nitvendedor, vendedor.nom_ter AS nombrevendedor, alm_articulo.nom_articulo, alm_articulo.val_promedio," _
               & " alm_articulo.pre_articulo, alm_articulo.can_articulo AS existencias " _
               & "FROM tercero INNER JOIN" _
               & " alm_factura_encabezado INNER JOIN" _
               & " alm_factura_detalle ON alm_factura_encabezado.num_factura = alm_factura_detalle.num_factura ON" _
               & " tercero.cod_ter = alm_factura_encabezado.cod_ter_cliente INNER JOIN" _
               & " tercero AS vendedor ON alm_factura_encabezado.cod_ter_vendedor = vendedor.cod_ter INNER JOIN" _
               & " alm_articulo ON alm_factura_detalle.cod_articulo = alm_articulo.cod_articulo WHERE (alm_factura_encabezado.num_factura= '" & Replace(txtCodigoAnterior.Text, "'", "''") & "')"
        End If


        ' Reads through g_strConexion and not through cn, so the lookup runs outside any save
        ' transaction.
        dtResultado = f_dtDataTable(strSQL, g_strConexion)

        If dtResultado.Rows.Count = 0 Then
            MsgBox("El numero de Factura no Existe.", vbInformation, g_strApp)
            Exit Sub
        End If

        ' i has not been assigned yet and is still 0, so the client name comes from the first
        ' result row.
        txtcliente.Text = dtResultado.Rows.Item(i).Item("nombrecliente")

        For i = 0 To dtResultado.Rows.Count - 1
            dgvDatos.Rows.Add()
            ' Rows.Add inserts before the new-row placeholder, so the row just added sits at
            ' RowCount - 2.
            With dgvDatos.Rows(dgvDatos.RowCount - 2)
                .Cells(cod_articulo.Name).Value = dtResultado.Rows.Item(i).Item("cod_articulo")
                .Cells(nom_articulo.Name).Value = dtResultado.Rows.Item(i).Item("nom_articulo")
                ' Pending amount, which GuardarRegistro uses as the upper bound for can_salida.
                ' For example, 10 invoiced and 4 delivered gives 6.
                .Cells(descripcion.Name).Value = f_Val(dtResultado.Rows.Item(i).Item("can_articulo")) - f_Val(dtResultado.Rows.Item(i).Item("cant_entregado"))
                ' serial holds the quantity already delivered, which GuardarRegistro adds to the
                ' new entry.
                .Cells(serial.Name).Value = dtResultado.Rows.Item(i).Item("cant_entregado")
                ' Articles with zero stock are shown in red but can still be entered.
                If dtResultado.Rows.Item(i).Item("existencias") = 0 Then
                    .Cells(existencias.Name).Style.ForeColor = Color.Red
                End If
                .Cells(existencias.Name).Value = dtResultado.Rows.Item(i).Item("existencias")

                .Cells(val_articulo.Name).Value = dtResultado.Rows.Item(i).Item("val_articulo")
                ' val_cotizado starts out as the invoice price, the same as val_articulo.
                .Cells(val_cotizado.Name).Value = dtResultado.Rows.Item(i).Item("val_articulo")

                .Cells(can_articulo.Name).Value = dtResultado.Rows.Item(i).Item("can_articulo")

            End With
        Next
1:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub txtCodigoAnterior_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoAnterior.Leave
        ' The lookup runs only for a non-empty number. Leaving the box again reloads the grid and
        ' discards any amounts typed into it.
        If Not txtCodigoAnterior.Text = "" Then BuscarRegistro()
    End Sub

    Private Sub txtCodigoAnterior_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoAnterior.TextChanged

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub

End Class
