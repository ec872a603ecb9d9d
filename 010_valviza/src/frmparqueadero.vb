' Shows parking entries from alm_parqueadero in a grid, searched by entry code or plate prefix,
' and from there opens the registration and payment dialogs, deletes unpaid entries and prints an
' entry report. The toolbar ts is filled with buttons on each activation and emptied on
' deactivation, and each button is wired to the same handler as its menu item. Before and after
' most actions, f_ActBarraGeneral re-checks permissions and closes the form when select permission
' is gone. Printing and deleting act on the row index m_intRow, which is set as the user moves
' through the grid.
Imports SySConexion
Imports SySAsistentes.clsList

Public Class frmparqueadero

    ''' <summary>
    ''' Set on each RowEnter; Imprimir and tsmEliminar read it to pick the grid row they act on.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Stays False until Shown has run its own permission check, so Activated skips the check the
    ''' first time.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Used as a scratch variable while VisibleMenu builds the toolbar, then left pointing at the
    ''' Buscar button.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Private WithEvents tsbImprimir As ToolStripButton

#Region "DECLARACION EVENTOS FORMULARIO"

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        '--Si el formulario se activa, activa las opciones de la barra de herramientas general

        ts.Visible = True
        VisibleMenu(True)

        ' Only activations after the first showing re-check select permission; losing it closes
        ' the form.
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Close()
        End If

    End Sub

    Private Sub frm_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Close()

        ' Errors from maximizing and from the first search-panel toggle are ignored from here to
        ' the end of the handler.
        On Error Resume Next
        Me.WindowState = FormWindowState.Maximized

        m_blnMostrado = True

        ' Flips the search panel, syncs the Buscar button's check state, re-lays out the grid and
        ' puts focus in the entry-code box.
        tsmBuscar_Click(Nothing, Nothing)

    End Sub

    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' A missing image must not stop loading; On Error GoTo 0 restores normal error handling
        ' before the grid is set up.
        On Error Resume Next
        btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")
        On Error GoTo 0

        With dgvDatos
            ' Columns come from the designer; BuscarRegistro fills cells by column name, so
            ' renaming a column breaks the search.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Dispose()
    End Sub

    Private Sub frm_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        On Error Resume Next

        With grp
            .Top = 0
            ' Centers the search panel horizontally: with a client width of 1000 and a panel width
            ' of 400, Left becomes 300.
            .Left = ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        ' tsb holds the Buscar button, which VisibleMenu and tsmBuscar_Click look up by name.
        If tsb.Checked = False Then
            With dgvDatos
                .SetBounds(0, 0, ClientRectangle.Width, ClientRectangle.Height - sst.Height)
            End With
        Else
            grp.Visible = True
            With dgvDatos
                .SetBounds(0, grp.Height + 4, ClientRectangle.Width, ClientRectangle.Height - grp.Height - sst.Height - 4)
            End With
        End If

    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, so index 0 in a 25-row grid reads "Registro: 1 de 25".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.RowEnter
        m_intRow = e.RowIndex
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As System.EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

#End Region

#Region "DECLARACION SUBRUTINAS - FUNCIONES"

    Private Sub VisibleMenu(Optional Visible As Boolean = True)

        On Error Resume Next

        With ts

            ' The buttons are rebuilt on each activation, and Clear removes them all on
            ' deactivation, so they never pile up across activations.
            If Visible Then

                'CONSTRUYE MENU

                'OPCION NUEVO 
                tsb = New ToolStripButton
                ' Each toolbar button shares its click handler and image with the matching menu
                ' item, so both paths run the same code.
                tsb.Name = "tsbNuevo" : tsb.Text = "ingresar tiket" : tsb.Image = mdisysfacturacion.img.Images("nuevo") : AddHandler tsb.Click, AddressOf tsmNuevo_Click : .Items.Add(tsb) : tsmNuevo.Image = mdisysfacturacion.img.Images("nuevo")

                'OPCION SEPARADOR 1
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep1" : .Items.Add(tsbSep)

                'OPCION MODIFICAR - BONO
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar" : tsb.Text = "Ingresas pago" : tsb.Image = mdisysfacturacion.img.Images("modificar") : AddHandler tsb.Click, AddressOf tsmModificar_Click : .Items.Add(tsb) : tsmModificar.Image = mdisysfacturacion.img.Images("modificar")

                'OPCION ELIMINAR
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = mdisysfacturacion.img.Images("eliminar") : AddHandler tsb.Click, AddressOf tsmEliminar_Click : .Items.Add(tsb) : tsmEliminar.Image = mdisysfacturacion.img.Images("eliminar")

                'OPCION SEPARADOR 2
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep2" : .Items.Add(tsbSep)

                'OPCION BUSCAR
                tsb = New ToolStripButton
                ' Checked copies the panel's visibility so the toggle state survives the toolbar
                ' being rebuilt.
                tsb.Name = "tsbBuscar" : tsb.Text = "Buscar" : tsb.Image = mdisysfacturacion.img.Images("buscar") : tsb.Checked = grp.Visible : AddHandler tsb.Click, AddressOf tsmBuscar_Click : .Items.Add(tsb) : tsmBuscar.Image = mdisysfacturacion.img.Images("buscar")


                'OPCION SEPARADOR 3
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep3" : .Items.Add(tsbSep)

                'OPCION IMPRIMIR
                tsbImprimir = New ToolStripButton
                tsbImprimir.Name = "tsbImprimir" : tsbImprimir.Text = "Imprimir" : tsbImprimir.Image = mdisysfacturacion.img.Images("imprimir") : AddHandler tsbImprimir.Click, AddressOf tsmImprimir_Click : .Items.Add(tsbImprimir) : tsmImprimir.Image = mdisysfacturacion.img.Images("imprimir")

                'OPCION SEPARADOR 4
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep4" : .Items.Add(tsbSep)

                'OPCION CERRAR
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = mdisysfacturacion.img.Images("cerrar") : AddHandler tsb.Click, AddressOf tsmCerrar_Click : .Items.Add(tsb)
                ' Leaves tsb on the Buscar button so that frm_Resize and tsmBuscar_Click read its
                ' Checked state, not the Cerrar button's.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)

            Else
                .Items.Clear()
            End If

        End With

        tsmSalir.Image = mdisysfacturacion.img.Images("salir")

    End Sub

    Private Sub ActivarObjetos()

        ' Only the text box that belongs to the checked radio button is enabled.
        ActDes(txtingreso, rbtNumDoc.Checked)
        ActDes(txtPlaca, rbtplaca.Checked)

    End Sub

    Private Sub Imprimir()

        ' If select permission is gone, the form closes and nothing is printed.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Close() : Return

        On Error GoTo Err_Renamed
        '--Reportes

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor

            .Text = "Bonos"

            '--Envia la direccion del Reporte --> Nombre del informe , contendor de crystal report
            With .g_Reporte
                ' The report definition is loaded from the Reportes folder beside the application
                ' executable.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\parqueadero.rpt")
                ' The values are wrapped in single quotes so the report formulas receive them as
                ' string literals.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Bonos Clientes") & "'"
                Dim strSQL As String
                '--Fuente de Datos
                strSQL = "SELECT alm_parqueadero.*, alm_parqueadero_conf.* FROM alm_parqueadero, alm_parqueadero_conf WHERE alm_parqueadero.cod_ingreso='" & Replace(dgvDatos.Rows(m_intRow).Cells("cod_ingreso").Value & "", "'", "''") & "'"
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))

                ' The selected row's amount goes through f_Val and f_strNumeroPalabra, with the
                ' currency names from monedapais and monedapais1 and a thousands separator of 0.
                Dim txtNumero As String = f_Val(dgvDatos.Rows(m_intRow).Cells("valor").Value)
                Dim txtMoneda As String = " " & monedapais
                Dim txtCentimos As String = monedapais1 & ""
                Dim txtSeparadorMiles As Integer = 0
                Dim letras As String = UCase(f_strNumeroPalabra(txtNumero, txtMoneda, txtCentimos, txtSeparadorMiles))
            End With

            Cursor.Current = Cursors.Arrow

            .ShowDialog()
        End With

Err_Renamed:
        f_blnError()

    End Sub
#End Region

#Region "MANEJO DE LA INFORMACION CON LA BASE DE DATOS"

    Private Sub BuscarRegistro()


        Dim intContador As Integer = 0

        Dim strSQL As String
        Dim dtsResultado As DataTable
        Dim CampoOrden As String = ""

        ' Clears the grid and status texts before searching, and DoEvents repaints the "searching"
        ' message before the query blocks.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        Application.DoEvents()

        strSQL = "SELECT * FROM alm_parqueadero "

        ' Prefix match on the chosen field: typing ABC gives LIKE 'ABC%', and O'B becomes 'O''B%'
        ' because quotes are doubled.
        If rbtNumDoc.Checked Then

            strSQL = strSQL & "WHERE cod_ingreso LIKE '" & Replace(txtingreso.Text, "'", "''") & "%' "
            CampoOrden = "cod_ingreso"

        ElseIf rbtplaca.Checked Then

            strSQL = strSQL & "WHERE cod_placa LIKE '" & Replace(txtPlaca.Text, "'", "''") & "%' "
            CampoOrden = "cod_placa"

        End If

        ' Sorts by the same column that was filtered on.
        strSQL = strSQL & "  ORDER BY " & CampoOrden

        '--Envia la consulta para capturar el esquema y la estructura de las tablas
        m_strSQL = strSQL

        dtsResultado = f_dtDataTable(strSQL, g_strConexion)

        ' With no matches, the grid stays empty and the method returns before the progress bar and
        ' the permission refresh.
        If dtsResultado.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtsResultado.Rows.Count, 0)
        ' The bar's maximum is the row count, and each row sets Value to its zero-based index.
        ' With 10 rows the bar stops at 9 and is then reset to 0.
        pgb.Maximum = dtsResultado.Rows.Count

        For intContador = 0 To dtsResultado.Rows.Count - 1
            dgvDatos.Rows.Add()

            With dgvDatos.Rows(dgvDatos.RowCount - 1)
                .Cells("cod_ingreso").Value = dtsResultado.Rows(intContador).Item("cod_ingreso")
                .Cells("cod_placa").Value = dtsResultado.Rows(intContador).Item("cod_placa")
                .Cells("hora").Value = dtsResultado.Rows(intContador).Item("hora")
                ' Columns that may be null go through f_strNulo, while cod_ingreso, cod_placa and
                ' hora are copied as they are.
                .Cells("fecha").Value = f_strNulo(dtsResultado.Rows(intContador).Item("fecha"))
                .Cells("hora_salida").Value = f_strNulo(dtsResultado.Rows(intContador).Item("hora_salida"))
                .Cells("fecha_salida").Value = f_strNulo(dtsResultado.Rows(intContador).Item("fecha_salida"))
                .Cells("tiempo").Value = f_strNulo(dtsResultado.Rows(intContador).Item("tiempo"))
                .Cells("valor").Value = f_strNulo(dtsResultado.Rows(intContador).Item("valor"))
            End With

            '--Barra de progreso
            pgb.Value = intContador

        Next

        pgb.Value = 0
        If dgvDatos.Rows.Count > 0 Then dgvDatos.Focus()

        '--Activar permisos nuevamente y panel de acciones

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Close()


    End Sub

#End Region

#Region "DECLARACION EVENTOS CONTROL"

    Friend Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' Any search error is reported through f_blnError, and the permission refresh below runs
        ' either way.
        Try
            BuscarRegistro()

        Catch ex As Exception
            f_blnError()
        End Try

        '--Activar permisos nuevamente y panel de acciones
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then Close()

    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNumDoc.CheckedChanged, rbtplaca.CheckedChanged
        ActivarObjetos()
    End Sub

#End Region

#Region "DECLARACION EVENTOS MENU"

    '--Opciones del menu

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click

        ' Opens the registration dialog only when the current permissions include update.
        If Not f_ActBarraGeneral(f_Permiso("seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoUpdate Then Return
        With frmparqueaderoregistro
            .ShowDialog()
        End With

    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click

        If Not f_ActBarraGeneral(f_Permiso("eliminar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoDelete Then Return
        With frmparqueaderocobro
            .ShowDialog()
        End With
    End Sub


    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click

        ' The delete is allowed only when the current permissions include delete.
        If Not f_ActBarraGeneral(f_Permiso("eliminar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoDelete Then Return

        '--Rutina que guarda los datos en la tabla
        Try
            '--Pregunta si desea eliminar el registro
            If MessageBox.Show("Desea eliminar el registro seleccionado?", g_strApp, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            '--Crear el objeto transaction para iniciar la transaccion---
            g_Tran = cn.BeginTransaction()
            ' The DELETE runs inside a transaction on cn. If the entry already has a positive
            ' amount, the transaction is rolled back and the grid row is kept. Otherwise the grid
            ' row is removed and the delete is committed.
            Dim strSQL As String

            With dgvDatos
                strSQL = "DELETE FROM alm_parqueadero WHERE cod_ingreso ='" & Replace(.Rows(m_intRow).Cells("cod_ingreso").Value & "", "'", "''") & "' "
                f_intSQL(strSQL, cn, g_Tran)

                ' Appending "" turns a null amount into an empty string, so the numeric comparison
                ' runs only when an amount exists. For example, "0" still allows the deletion.
                If .Rows(m_intRow).Cells("valor").Value & "" <> "" AndAlso .Rows(m_intRow).Cells("valor").Value > 0 Then
                    MessageBox.Show("el registro no puede ser eliminado por que ya fue pagado.",
                                    g_strApp,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk,
                                    MessageBoxDefaultButton.Button1)

                    DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If

                .Rows.RemoveAt(m_intRow)
            End With

            g_Tran.Commit()

        Catch ex As Exception
            ' The rollback happens only when f_blnError returns True.
            If f_blnError() Then
                DeshacerTransaccion(g_Tran)
            End If
        End Try

        '--Activar permisos nuevamente y panel de acciones (++++ NO BORRAR ++++)
        If Not f_ActBarraGeneral(f_Permiso("seleccionar", mdlVariable.CLIENTE, g_strConexion, dgvDatos), ts, tsmRegistro, dgvDatos).PermisoSelect Then
        End If

    End Sub

    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) Handles tsmBuscar.Click
        ' Flips panel visibility first, because the button's check state and frm_Resize both read
        ' grp.Visible.
        grp.Visible = Not grp.Visible
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton) : tsb.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)

        Me.txtingreso.Focus()
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        Imprimir()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes the mdisysfacturacion form instead of only this window.
        mdisysfacturacion.Close()
    End Sub

    Private Sub dgvDatos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub
#End Region

End Class
