' A search dialog that finds a tercero by name, code or identification, lists the matches in
' dgvTercero, and copies the chosen row's identification, name and code into three text boxes on
' another form. The global g_strEnviar drives both steps. In btnBuscar it chooses the query: the
' tercero table, or view_thu_tercero_cargo filtered by the section in Me.Tag. In btnAceptar it
' chooses which form receives the row. The caller must set g_strEnviar, and Me.Tag for the view
' searches, before the user searches. Each Enviar method closes the dialog, and closing disposes
' it.
Imports FirebirdSql.Data.FirebirdClient
Public Class frmSelTercero
    ''' <summary>
    ''' Sets the first entry only when the combo has items, because setting SelectedIndex to 0 on an
    ''' empty ComboBox throws.
    ''' </summary>
    Private Sub cboIndexCero(ByVal cbo As ComboBox)
        If cbo.Items.Count > 0 Then
            cbo.SelectedIndex = 0
        End If
    End Sub
    '************************************************************************************
    'Objetivo:  Destruir el formulario
    '************************************************************************************
    Private Sub frmSelTercero_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Closes without writing to any target form; FormClosed then disposes this dialog.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ActivarObjetos()
        ' Each text box is paired with the radio button of the same index: 0 is name, 1 is code
        ' and 2 is identification. This pairing matches the WHERE branches in Buscar_Tercero,
        ' Buscar_Tercero_Nomina and the empty-text checks in btnBuscar_Click.
        pg.ActDes(Me.txtNombre, Me.rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(Me.txtCodigo, Me.rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(Me.txtIdentificacion, Me.rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, rbtBuscar_1.CheckedChanged, _
    rbtBuscar_2.CheckedChanged
        ' One handler serves all three radio buttons. Switching between grouped buttons raises
        ' CheckedChanged on both the old and the new button. Because ActivarObjetos reads all
        ' three states each time, running twice gives the same result.
        ActivarObjetos()
    End Sub


    Private Sub Buscar_Tercero()
        Dim sSQL As String
        ' The trailing space after the table name lets the code and identification branches append
        ' "WHERE" directly. If no radio button is checked, no WHERE is added and every row of
        ' tercero is returned.
        sSQL = "SELECT * FROM tercero "
        If Me.rbtBuscar_0.Checked = True Then
            ' Single quotes are doubled so the typed text stays inside the SQL literal; for
            ' example, O'Neil becomes nom_ter LIKE '%O''Neil%'. The surrounding % signs make the
            ' match a substring search anywhere in the field.
            sSQL &= " WHERE nom_ter LIKE '%" & Replace(Me.txtNombre.Text, "'", "''") & "%'"
        ElseIf Me.rbtBuscar_1.Checked = True Then
            sSQL &= "WHERE cod_ter  LIKE '%" & Replace(Me.txtCodigo.Text, "'", "''") & "%'"
        ElseIf Me.rbtBuscar_2.Checked = True Then
            sSQL &= "WHERE nit_ter  LIKE '%" & Replace(Me.txtIdentificacion.Text, "'", "''") & "%'"
        End If
        With Me.dgvTercero
            ' ORDER BY is appended after the optional WHERE. The table name "t" passed to
            ' SqlS.f_dsDataSet has to match the DataMember set next, or the grid binds to nothing.
            .DataSource = SqlS.f_dsDataSet(sSQL & " ORDER BY cod_ter", "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With
    End Sub
    Private Sub Buscar_Tercero_Nomina()
        Dim sSQL As String
        ' Searches the same three fields as Buscar_Tercero, but against the view. The
        ' identification branch filters num_identificacion rather than nit_ter.
        sSQL = "SELECT * FROM view_thu_tercero_cargo "
        If Me.rbtBuscar_0.Checked = True Then
            ' Every branch appends the same fixed conditions: car_actual 'S', cod_tipo 'T',
            ' est_tercero '1' or '2', and ide_seccion equal to Me.Tag. Because these sit inside
            ' the branches, having no radio button checked drops them all and lists the whole
            ' view.
            sSQL &= " WHERE nom_ter LIKE '%" & Replace(Me.txtNombre.Text, "'", "''") & "%' AND " & _
                    "car_actual ='S' AND " & _
                    "cod_tipo ='T' AND " & _
                    "(est_tercero ='1' OR est_tercero ='2') AND " & _
                    "ide_seccion ='" & Me.Tag & "'"


        ElseIf Me.rbtBuscar_1.Checked = True Then
            sSQL &= "WHERE cod_ter  LIKE '%" & Replace(Me.txtCodigo.Text, "'", "''") & "%' AND " & _
                    "car_actual ='S' AND " & _
                    "cod_tipo ='T' AND " & _
                    "(est_tercero ='1' OR est_tercero ='2') AND " & _
                    "ide_seccion ='" & Me.Tag & "'"
        ElseIf Me.rbtBuscar_2.Checked = True Then
            sSQL &= "WHERE num_identificacion  LIKE '%" & Replace(Me.txtIdentificacion.Text, "'", "''") & "%' AND " & _
                   "car_actual ='S' AND " & _
                   "cod_tipo ='T' AND " & _
                   "(est_tercero ='1' OR est_tercero ='2') AND " & _
                   "ide_seccion ='" & Me.Tag & "'"
        End If
        With Me.dgvTercero
            .DataSource = SqlS.f_dsDataSet(sSQL & " ORDER BY Cod_Ter", "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With
    End Sub


    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Any failure in validation, query building or data loading jumps to L0 and is passed to
        ' pg.f_blnError. The grid keeps its previous contents in that case.
        On Error GoTo L0

        ' Only an exactly empty box is rejected, with a message and the focus moved to it. A box
        ' holding only spaces passes, so one space searches LIKE '% %'.
        If Me.rbtBuscar_0.Checked = True Then
            If Me.txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
                Me.txtNombre.Focus()
                Exit Sub
            End If
        ElseIf Me.rbtBuscar_1.Checked = True Then
            If Me.txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
                Me.txtCodigo.Focus()
                Exit Sub
            End If
        ElseIf Me.rbtBuscar_2.Checked = True Then
            If Me.txtIdentificacion.Text = "" Then
                MsgBox("Debe ingresar la Identificación completa parcial para realizar la búsqueda.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
                Me.txtIdentificacion.Focus()
                Exit Sub
            End If
        End If
        ' Both sides go through UCase, so the match ignores case; "codigo tercero salario" still
        ' routes to Buscar_Tercero_Nomina. A value that matches no Case runs no query and leaves
        ' the grid as it was. Each key here must produce the columns that the matching Enviar
        ' method in btnAceptar_Click reads.
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Tercero Salario")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Entidad Aporte Salud")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero Entidad Aporte Pension")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero Entidad Aporte Riegos")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero Parafiscal")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero Novedad Auxilio")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Bonificacion")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad horasextras")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Deduccion")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Descuento")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Retroactivo Sueldo")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Novedad Incentivo")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero Operador Planilla")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero Cesantias")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero primaservicios")
                Call Buscar_Tercero()
            Case UCase("Codigo Tercero novedad primas")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero novedad vacaciones")
                Call Buscar_Tercero_Nomina()
            Case UCase("Codigo Tercero vacaciones")
                Call Buscar_Tercero()
        End Select
        ' Exit Sub keeps the normal path from falling through into the L0 handler.
        Exit Sub
L0:
        Call pg.f_blnError("")
    End Sub
    Private Sub Enviar_Codigo_Tercero_Salario()
        ' Reads the current grid row by column name, so the grid needs columns named
        ' num_identificacion, nom_ter and cod_ter. The cell values are assigned straight to the
        ' Text properties of the target form's default instance. Every Enviar method below follows
        ' this pattern and differs only in the target form and its name box (txtNombre, txtEntidad
        ' or txtPersonal).
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmSalarioTerceroRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmSalarioTerceroRegistro.txtNombre.Text = .Cells("nom_ter").Value
            frmSalarioTerceroRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        ' Closing raises FormClosed, which disposes this dialog. The values have already been
        ' written to the target form, so they survive.
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Salud()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmEntidadAporteSaludRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmEntidadAporteSaludRegistro.txtEntidad.Text = .Cells("nom_ter").Value
            frmEntidadAporteSaludRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Pension()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmEntidadAportePensionRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmEntidadAportePensionRegistro.txtEntidad.Text = .Cells("nom_ter").Value
            frmEntidadAportePensionRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Riegos()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmEntidadAporteRiegosRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmEntidadAporteRiegosRegistro.txtEntidad.Text = .Cells("nom_ter").Value
            frmEntidadAporteRiegosRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reached from the "Codigo Tercero Parafiscal" key and fills frmAporteParafiscalRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Entidad_Aporte_Parafiscal()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmAporteParafiscalRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmAporteParafiscalRegistro.txtNombre.Text = .Cells("nom_ter").Value
            frmAporteParafiscalRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Novedad_Auxilio()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadAuxilioRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadAuxilioRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadAuxilioRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Novedad_Bonificacion()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadBonificacionRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadBonificacionRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadBonificacionRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_horasextras()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadhorasextrasRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadhorasextrasRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadhorasextrasRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Deduccion()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadDeduccionRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadDeduccionRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadDeduccionRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_vacaciones()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadvacacionesRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadvacacionesRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadvacacionesRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reached from "Codigo Tercero novedad primas". Fills frmNovedadprimasRegistro, whose rows
    ''' come from Buscar_Tercero_Nomina.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_Novedad_primas()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadprimasRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadprimasRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadprimasRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub

    Private Sub Enviar_Codigo_Tercero_Novedad_Descuento()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadDescuentoRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadDescuentoRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadDescuentoRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Novedad_Retroactivo_Sueldo()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadRetroactivoSueldoRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadRetroactivoSueldoRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadRetroactivoSueldoRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Novedad_Incentivo()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmNovedadIncentivoRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmNovedadIncentivoRegistro.txtPersonal.Text = .Cells("nom_ter").Value
            frmNovedadIncentivoRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Operador_Planilla()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmOperadorPlanillaIntegradaRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmOperadorPlanillaIntegradaRegistro.txtEntidad.Text = .Cells("nom_ter").Value
            frmOperadorPlanillaIntegradaRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_Cesantias()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmAporteCesantiasRegistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmAporteCesantiasRegistro.txtNombre.Text = .Cells("nom_ter").Value
            frmAporteCesantiasRegistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    Private Sub Enviar_Codigo_Tercero_primaservicios()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmprimaserviciosregistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmprimaserviciosregistro.txtNombre.Text = .Cells("nom_ter").Value
            frmprimaserviciosregistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reached from the "Codigo Tercero primaservicios" key in btnAceptar_Click. Fills the same
    ''' three boxes on frmprimaserviciosregistro as Enviar_Codigo_Tercero_primaservicios.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_primas()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmprimaserviciosregistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmprimaserviciosregistro.txtNombre.Text = .Cells("nom_ter").Value
            frmprimaserviciosregistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reached from "Codigo Tercero vacaciones", which searched the plain tercero table. The
    ''' novedad vacaciones key uses the view and a different target form instead.
    ''' </summary>
    Private Sub Enviar_Codigo_Tercero_vacaciones()
        With Me.dgvTercero.Rows(Me.dgvTercero.CurrentRow.Index)
            frmvacacionesregistro.txtIdentificacion.Text = .Cells("num_identificacion").Value
            frmvacacionesregistro.txtNombre.Text = .Cells("nom_ter").Value
            frmvacacionesregistro.txtCodigo.Text = .Cells("cod_ter").Value
        End With
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' With no selected row, CurrentRow is Nothing and the Enviar call fails. The error goes to
        ' pg.f_blnError, so nothing is sent and Close is not reached. A DBNull cell fails the same
        ' way and leaves the later fields unfilled. When the dialog is shown with
        ' ShowDialog, btnAceptar's DialogResult of Cancel still closes it, and the caller receives
        ' Cancel even after a selection.
        On Error GoTo L0
        ' These keys mirror those in btnBuscar_Click and are matched the same case-insensitive
        ' way. A key with no Case here sends nothing and leaves the dialog open.
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Tercero Salario")
                Call Enviar_Codigo_Tercero_Salario()
            Case UCase("Codigo Tercero Entidad Aporte Salud")
                Call Enviar_Codigo_Tercero_Entidad_Aporte_Salud()
            Case UCase("Codigo Tercero Entidad Aporte Pension")
                Call Enviar_Codigo_Tercero_Entidad_Aporte_Pension()
            Case UCase("Codigo Tercero Entidad Aporte Riegos")
                Call Enviar_Codigo_Tercero_Entidad_Aporte_Riegos()
            Case UCase("Codigo Tercero Parafiscal")
                Call Enviar_Codigo_Tercero_Entidad_Aporte_Parafiscal()
            Case UCase("Codigo Tercero Novedad Auxilio")
                Call Enviar_Codigo_Tercero_Novedad_Auxilio()
            Case UCase("Codigo Tercero Novedad Bonificacion")
                Call Enviar_Codigo_Tercero_Novedad_Bonificacion()
            Case UCase("Codigo Tercero Novedad horasextras")
                Call Enviar_Codigo_Tercero_Novedad_horasextras()
            Case UCase("Codigo Tercero Novedad Deduccion")
                Call Enviar_Codigo_Tercero_Novedad_Deduccion()
            Case UCase("Codigo Tercero Novedad Descuento")
                Call Enviar_Codigo_Tercero_Novedad_Descuento()
            Case UCase("Codigo Tercero Novedad Retroactivo Sueldo")
                Call Enviar_Codigo_Tercero_Novedad_Retroactivo_Sueldo()
            Case UCase("Codigo Tercero Novedad Incentivo")
                Call Enviar_Codigo_Tercero_Novedad_Incentivo()
            Case UCase("Codigo Tercero Operador Planilla")
                Call Enviar_Codigo_Tercero_Operador_Planilla()
            Case UCase("Codigo Tercero Cesantias")
                Call Enviar_Codigo_Tercero_Cesantias()
            Case UCase("Codigo Tercero novedad primas")
                Call Enviar_Codigo_Tercero_Novedad_primas()
            Case UCase("Codigo Tercero primaservicios")
                Call Enviar_Codigo_Tercero_primas()
            Case UCase("Codigo Tercero novedad vacaciones")
                Call Enviar_Codigo_Tercero_Novedad_vacaciones()
            Case UCase("Codigo Tercero vacaciones")
                Call Enviar_Codigo_Tercero_vacaciones()
        End Select
        ' Exit Sub keeps a successful send from falling through into the error handler.
        Exit Sub
L0:
        Call pg.f_blnError("")
    End Sub

    Private Sub frmSelTercero_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image loading is allowed to fail quietly, so a missing resource leaves a button without
        ' an icon instead of stopping the form from loading.
        On Error Resume Next
        Me.btnBuscar.Image = My.Resources.Recursos.buscar16
        Me.btnAceptar.Image = My.Resources.Recursos.aceptar16
        Me.btnCancelar.Image = My.Resources.Recursos.prohibido16
        ' Restores normal error handling, so failures after the images are loaded are raised
        ' again.
        On Error GoTo 0
        With Me.dgvTercero
            ' Turned off so binding a DataSet adds no columns. The grid shows only its designer
            ' columns, and their names must include the three that the Enviar methods look up.
            .AutoGenerateColumns = False
        End With
    End Sub
End Class
