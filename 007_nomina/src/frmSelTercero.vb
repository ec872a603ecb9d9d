''' <summary>
''' Lets the user pick a third party (tercero) from a grid and copies its identification, name and
''' code into one of several registration forms. The global g_strEnviar, set before the dialog is
''' used, selects both the query run on search and the form filled on accept. Both dispatches
''' upper-case it, so its casing does not matter, and a value that matches no case does nothing. The
''' radio buttons choose which text box filters the search, and btnBuscar fills dgvTercero.
''' btnAceptar or a double-click then copies the current row and closes the dialog, and closing also
''' disposes it.
''' </summary>
Public Class frmSelTercero
    Private Sub cboIndexCero(ByVal cbo As ComboBox)
        If cbo.Items.Count > 0 Then
            cbo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Disposing on close means the grid and controls are gone after every close path, whether
    ''' cancel or accept. Any values meant for another form must therefore be copied before Close is
    ''' called.
    ''' </summary>
    Private Sub frmSelTercero_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Closes without copying anything, so the target form's fields keep their previous values.
    ''' FormClosed still disposes the dialog.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Pairs each search box with its radio: txtNombre with rbtBuscar_0, txtCodigo with rbtBuscar_1
    ''' and txtIdentificacion with rbtBuscar_2. btnBuscar_Click and both search methods use the same
    ''' pairing, so changing it in one place means changing it in all of them.
    ''' </summary>
    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtIdentificacion, rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' One handler serves all three radios. CheckedChanged fires both for the radio being cleared
    ''' and for the one being set, so ActivarObjetos runs twice per switch. It reads all three
    ''' states each time, so the second run gives the same result.
    ''' </summary>
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBuscar_2.CheckedChanged, rbtBuscar_1.CheckedChanged, rbtBuscar_0.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Searches the general tercero table. Only the branch for the checked radio adds a WHERE
    ''' clause, so with no radio checked every row is returned. Single quotes in the typed text are
    ''' doubled to keep the literal closed; for example, O'Neil becomes '%O''Neil%'. Results are
    ''' sorted by cod_ter.
    ''' </summary>
    Private Sub Buscar_Tercero()
        Dim strSql As String
        Dim ds As DataSet
        ' The trailing space separates the table name from the WHERE clause, because the second
        ' and third branches add theirs without a leading space.
        strSql = "SELECT * FROM tercero "
        If rbtBuscar_0.Checked = True Then
            strSql += " WHERE nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%'"
        ElseIf rbtBuscar_1.Checked = True Then
            strSql += "WHERE cod_ter  LIKE '%" & Replace(txtCodigo.Text, "'", "''") & "%'"
        ElseIf rbtBuscar_2.Checked = True Then
            strSql += "WHERE nit_ter  LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%'"
        End If
        strSql += " ORDER BY cod_ter"
        ' The DataSet table is named t, and DataMember must name that same table for the grid to
        ' show its rows. If f_dsDataSet raises an error, DataSource is never reassigned, and the
        ' grid keeps the previous results.
        With dgvTercero
            ds = SqlS.f_dsDataSet(strSql, "t", cn, Nothing)
            .DataSource = ds
            .DataMember = "t"
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Searches view_thu_tercero_cargo. Every branch adds the same fixed filters: car_actual = 'S',
    ''' cod_tipo = 'T', est_tercero of 1 or 2, and ide_seccion equal to the form's Tag. The caller
    ''' must therefore set Tag to the section before a search runs. These filters live inside the
    ''' branches, so with no radio checked none of them apply and the whole view is returned.
    ''' </summary>
    Private Sub Buscar_Tercero_Nomina()
        Dim strSql As String
        Dim ds As DataSet
        strSql = "SELECT * FROM view_thu_tercero_cargo "
        If rbtBuscar_0.Checked = True Then
            ' The OR pair is in parentheses so it is evaluated before the surrounding ANDs.
            ' Without them, a row with est_tercero = '2' and a matching section would pass
            ' whatever its name, car_actual or cod_tipo.
            strSql += " WHERE nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' AND car_actual ='S' AND cod_tipo ='T' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & Me.Tag & "'"
        ElseIf rbtBuscar_1.Checked = True Then
            strSql += "WHERE cod_ter  LIKE '%" & Replace(txtCodigo.Text, "'", "''") & "%' AND car_actual ='S' AND cod_tipo ='T' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & Me.Tag & "'"
        ElseIf rbtBuscar_2.Checked = True Then
            strSql += "WHERE num_identificacion  LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND car_actual ='S' AND cod_tipo ='T' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & Me.Tag & "'"
        End If
        strSql += " ORDER BY Cod_Ter"
        With dgvTercero
            ' Binds the grid exactly as Buscar_Tercero does, so the same grid columns must work
            ' for rows from either source.
            ds = SqlS.f_dsDataSet(strSql, "t", cn, Nothing)
            .DataSource = ds
            .DataMember = "t"
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Checks the search text for the checked mode, then picks the query by g_strEnviar. Only an
    ''' exactly empty box is rejected; a box holding only spaces passes and becomes a pattern such
    ''' as '% %'. Salary and every novedad caller get Buscar_Tercero_Nomina. Entity, parafiscal,
    ''' planilla, cesantias, primaservicios and plain vacaciones callers get Buscar_Tercero.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Any error during the search, such as a failed query, jumps to L1 and skips the rest of
        ' the dispatch.
        On Error GoTo L1
        If rbtBuscar_0.Checked = True Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial " _
                   & "para realizar la búsqueda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
                    My.Application.Info.ProductName)
                ' Focus returns to the empty box, and the handler exits before any query runs, so
                ' the grid is left unchanged.
                txtNombre.Focus()
                Exit Sub
            End If
        ElseIf rbtBuscar_1.Checked = True Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo parcial " _
                                   & "para realizar la búsqueda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
                    My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Sub
            End If
        ElseIf rbtBuscar_2.Checked = True Then
            If txtIdentificacion.Text = "" Then
                MsgBox("Debe ingresar la Identificación completa parcial " _
                                   & "para realizar la búsqueda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
                    My.Application.Info.ProductName)
                txtIdentificacion.Focus()
                Exit Sub
            End If
        End If

        ' Both sides are upper-cased, so a g_strEnviar of 'codigo tercero salario' still matches
        ' the first case. A value that matches no case leaves the grid as it was.
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Tercero Salario")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Entidad Aporte Salud")
                Buscar_Tercero()
            Case UCase("Codigo Tercero Entidad Aporte Pension")
                Buscar_Tercero()
            Case UCase("Codigo Tercero Entidad Aporte Riegos")
                Buscar_Tercero()
            Case UCase("Codigo Tercero Parafiscal")
                Buscar_Tercero()
            Case UCase("Codigo Tercero Novedad Auxilio")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Bonificacion")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad horasextras")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Deduccion")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Descuento")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Retroactivo Sueldo")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Incentivo")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Operador Planilla")
                Buscar_Tercero()
            Case UCase("Codigo Tercero Cesantias")
                Buscar_Tercero()
            Case UCase("Codigo Tercero primaservicios")
                Buscar_Tercero()
            Case UCase("Codigo Tercero novedad primas")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero novedad vacaciones")
                Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero vacaciones")
                Buscar_Tercero()
        End Select
        Exit Sub
L1:
        pg.f_blnError("")
    End Sub

    '------------------Enviar Codigo -----------------------------'
    Private Sub Enviar_Codigo_Tercero_Salario()
        ' With an empty grid CurrentRow is Nothing, and the error goes back to the caller's error
        ' handler. Nothing is copied and the dialog stays open. A DBNull cell cannot be
        ' converted to String, so the copy stops there. Fields already written keep their new
        ' values, and Close is not reached.
        Dim vRow As DataGridViewRow
        ' The row comes from CurrentRow, not from a clicked index. Both btnAceptar and a
        ' double-click therefore copy whichever row the grid reports as current.
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        ' Cell Value is an Object and is converted to String on assignment. The identification is
        ' read from the num_identificacion column even when the search filtered on nit_ter.
        frmSalarioTerceroRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmSalarioTerceroRegistro.txtNombre.Text = vRow.Cells("nom_ter").Value
        frmSalarioTerceroRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        ' Close raises FormClosed, which disposes this form, so every value must be read from the
        ' grid before this line.
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the salary version and reads the same three cells. Entity forms
    ''' such as this one receive the name in txtEntidad rather than txtNombre.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Salud()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmEntidadAporteSaludRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmEntidadAporteSaludRegistro.txtEntidad.Text = vRow.Cells("nom_ter").Value
        frmEntidadAporteSaludRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Filled for the value 'Codigo Tercero Entidad Aporte Pension'; the name goes to txtEntidad.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Pension()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmEntidadAportePensionRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmEntidadAportePensionRegistro.txtEntidad.Text = vRow.Cells("nom_ter").Value
        frmEntidadAportePensionRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Riegos()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmEntidadAporteRiegosRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmEntidadAporteRiegosRegistro.txtEntidad.Text = vRow.Cells("nom_ter").Value
        frmEntidadAporteRiegosRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub
    ''' <summary>
    ''' Runs for the value 'Codigo Tercero Parafiscal' and fills frmAporteParafiscalRegistro,
    ''' putting the name in txtNombre.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Parafiscal()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmAporteParafiscalRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmAporteParafiscalRegistro.txtNombre.Text = vRow.Cells("nom_ter").Value
        frmAporteParafiscalRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Novedad targets receive the name in txtPersonal. The same holds for each of the following
    ''' Novedad methods, whose rows come from the view filtered by section.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Novedad_Auxilio()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadAuxilioRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadAuxilioRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadAuxilioRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Bonificacion()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadBonificacionRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadBonificacionRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadBonificacionRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub
    ''' <summary>
    ''' Matches the value 'Codigo Tercero Novedad horasextras'. Casing in the value does not matter,
    ''' because the dispatch upper-cases both sides.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Novedad_horasextras()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadhorasextrasRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadhorasextrasRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadhorasextrasRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Deduccion()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadDeduccionRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadDeduccionRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadDeduccionRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Handles 'Codigo Tercero novedad vacaciones'. That value is different from plain 'Codigo
    ''' Tercero vacaciones', which is handled by Enviar_Codigo_Tercero_vacaciones.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Novedad_vacaciones()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadvacacionesRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadvacacionesRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadvacacionesRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub
    ''' <summary>
    ''' Handles 'Codigo Tercero novedad primas' and fills frmNovedadprimasRegistro, putting the name
    ''' in txtPersonal.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Novedad_primas()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadprimasRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadprimasRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadprimasRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Descuento()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadDescuentoRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadDescuentoRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadDescuentoRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Retroactivo_Sueldo()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadRetroactivoSueldoRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadRetroactivoSueldoRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadRetroactivoSueldoRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Incentivo()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmNovedadIncentivoRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmNovedadIncentivoRegistro.txtPersonal.Text = vRow.Cells("nom_ter").Value
        frmNovedadIncentivoRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' The planilla operator form takes the name in txtEntidad, as the entity forms do. Its rows
    ''' come from the general tercero search.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Operador_Planilla()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmOperadorPlanillaIntegradaRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmOperadorPlanillaIntegradaRegistro.txtEntidad.Text = vRow.Cells("nom_ter").Value
        frmOperadorPlanillaIntegradaRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    Private Sub Enviar_Codigo_Tercero_Cesantias()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmAporteCesantiasRegistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmAporteCesantiasRegistro.txtNombre.Text = vRow.Cells("nom_ter").Value
        frmAporteCesantiasRegistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub
    Private Sub Enviar_Codigo_Tercero_primaservicios()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmprimaserviciosregistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmprimaserviciosregistro.txtNombre.Text = vRow.Cells("nom_ter").Value
        frmprimaserviciosregistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Runs for the value 'Codigo Tercero primaservicios' and fills frmprimaserviciosregistro,
    ''' putting the name in txtNombre.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_primas()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmprimaserviciosregistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmprimaserviciosregistro.txtNombre.Text = vRow.Cells("nom_ter").Value
        frmprimaserviciosregistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Runs for plain 'Codigo Tercero vacaciones'. Its rows come from the general tercero table,
    ''' not from the section-filtered view.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_vacaciones()
        Dim vRow As DataGridViewRow
        vRow = dgvTercero.Rows(dgvTercero.CurrentRow.Index)
        frmvacacionesregistro.txtIdentificacion.Text = vRow.Cells("num_identificacion").Value
        frmvacacionesregistro.txtNombre.Text = vRow.Cells("nom_ter").Value
        frmvacacionesregistro.txtCodigo.Text = vRow.Cells("cod_ter").Value
        Me.Close()
        vRow = Nothing
    End Sub

    ''' <summary>
    ''' Dispatches on g_strEnviar to the Enviar method for the calling form. The case list mirrors
    ''' the ones in btnBuscar_Click and dgvTercero_CellDoubleClick, so a new caller needs a case in
    ''' all three. An unmatched value copies nothing and leaves the dialog open.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' An error raised inside the called Enviar procedure ends that call. Execution jumps
        ' to L1, which reports it and leaves the dialog open.
        On Error GoTo L1
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Tercero Salario")
                Enviar_Codigo_Tercero_Salario()
            Case UCase("Codigo Tercero Entidad Aporte Salud")
                Enviar_Codigo_Tercero_Entidad_Aporte_Salud()
            Case UCase("Codigo Tercero Entidad Aporte Pension")
                Enviar_Codigo_Tercero_Entidad_Aporte_Pension()
            Case UCase("Codigo Tercero Entidad Aporte Riegos")
                Enviar_Codigo_Tercero_Entidad_Aporte_Riegos()
            Case UCase("Codigo Tercero Parafiscal")
                Enviar_Codigo_Tercero_Entidad_Aporte_Parafiscal()
            Case UCase("Codigo Tercero Novedad Auxilio")
                Enviar_Codigo_Tercero_Novedad_Auxilio()
            Case UCase("Codigo Tercero Novedad Bonificacion")
                Enviar_Codigo_Tercero_Novedad_Bonificacion()
            Case UCase("Codigo Tercero Novedad horasextras")
                Enviar_Codigo_Tercero_Novedad_horasextras()
            Case UCase("Codigo Tercero Novedad Deduccion")
                Enviar_Codigo_Tercero_Novedad_Deduccion()
            Case UCase("Codigo Tercero Novedad Descuento")
                Enviar_Codigo_Tercero_Novedad_Descuento()
            Case UCase("Codigo Tercero Novedad Retroactivo Sueldo")
                Enviar_Codigo_Tercero_Novedad_Retroactivo_Sueldo()
            Case UCase("Codigo Tercero Novedad Incentivo")
                Enviar_Codigo_Tercero_Novedad_Incentivo()
            Case UCase("Codigo Tercero Operador Planilla")
                Enviar_Codigo_Tercero_Operador_Planilla()
            Case UCase("Codigo Tercero Cesantias")
                Enviar_Codigo_Tercero_Cesantias()
            Case UCase("Codigo Tercero novedad primas")
                Enviar_Codigo_Tercero_Novedad_primas()
            Case UCase("Codigo Tercero primaservicios")
                Enviar_Codigo_Tercero_primas()
            Case UCase("Codigo Tercero novedad vacaciones")
                Enviar_Codigo_Tercero_Novedad_vacaciones()
            Case UCase("Codigo Tercero vacaciones")
                Enviar_Codigo_Tercero_vacaciones()

        End Select
        Exit Sub
L1:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Sets the button images under On Error Resume Next, so a missing resource leaves a button
    ''' without an image instead of stopping the load. On Error GoTo 0 then restores normal error
    ''' handling for the rest of the method.
    ''' </summary>
    Private Sub frmSelTercero_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnAceptar.Image = My.Resources.Recursos.aceptar16
        btnCancelar.Image = My.Resources.Recursos.prohibido16
        On Error GoTo 0
        With dgvTercero
            ' With automatic column generation off, only the grid's designer columns appear, even
            ' though both queries select every column. The Cells lookups by name in the Enviar
            ' methods rely on those designer columns being named num_identificacion, nom_ter and
            ' cod_ter.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub dgvTercero_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTercero.CellContentClick

    End Sub

    ''' <summary>
    ''' Uses the same dispatch as btnAceptar_Click, so a double-click accepts the selection. The
    ''' event arguments are not consulted, which means a double-click on any cell copies the grid's
    ''' current row.
    ''' </summary>
    Private Sub dgvTercero_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTercero.CellDoubleClick
        On Error GoTo L1
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Tercero Salario")
                Enviar_Codigo_Tercero_Salario()
            Case UCase("Codigo Tercero Entidad Aporte Salud")
                Enviar_Codigo_Tercero_Entidad_Aporte_Salud()
            Case UCase("Codigo Tercero Entidad Aporte Pension")
                Enviar_Codigo_Tercero_Entidad_Aporte_Pension()
            Case UCase("Codigo Tercero Entidad Aporte Riegos")
                Enviar_Codigo_Tercero_Entidad_Aporte_Riegos()
            Case UCase("Codigo Tercero Parafiscal")
                Enviar_Codigo_Tercero_Entidad_Aporte_Parafiscal()
            Case UCase("Codigo Tercero Novedad Auxilio")
                Enviar_Codigo_Tercero_Novedad_Auxilio()
            Case UCase("Codigo Tercero Novedad Bonificacion")
                Enviar_Codigo_Tercero_Novedad_Bonificacion()
            Case UCase("Codigo Tercero Novedad horasextras")
                Enviar_Codigo_Tercero_Novedad_horasextras()
            Case UCase("Codigo Tercero Novedad Deduccion")
                Enviar_Codigo_Tercero_Novedad_Deduccion()
            Case UCase("Codigo Tercero Novedad Descuento")
                Enviar_Codigo_Tercero_Novedad_Descuento()
            Case UCase("Codigo Tercero Novedad Retroactivo Sueldo")
                Enviar_Codigo_Tercero_Novedad_Retroactivo_Sueldo()
            Case UCase("Codigo Tercero Novedad Incentivo")
                Enviar_Codigo_Tercero_Novedad_Incentivo()
            Case UCase("Codigo Tercero Operador Planilla")
                Enviar_Codigo_Tercero_Operador_Planilla()
            Case UCase("Codigo Tercero Cesantias")
                Enviar_Codigo_Tercero_Cesantias()
            Case UCase("Codigo Tercero novedad primas")
                Enviar_Codigo_Tercero_Novedad_primas()
            Case UCase("Codigo Tercero primaservicios")
                Enviar_Codigo_Tercero_primas()
            Case UCase("Codigo Tercero novedad vacaciones")
                Enviar_Codigo_Tercero_Novedad_vacaciones()
            Case UCase("Codigo Tercero vacaciones")
                Enviar_Codigo_Tercero_vacaciones()

        End Select
        Exit Sub
L1:
        ' Errors from the Enviar methods, such as an empty grid or a DBNull cell, arrive here and
        ' the dialog stays open.
        pg.f_blnError("")
    End Sub
End Class
