' Sets up the production-order egress form and switches it between browsing and editing. The
' constructor loads the egress type combo. f_ActivarBarra enables the entry controls according to
' the requested action and permission. It then derives the menu and toolbar states from that
' permission and from mskFechaEgreso.Enabled, which serves as the editing flag. ActDesObjeto
' therefore has to run before those states are computed, and LimpiarObjetos resets the fields for
' a new record.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

#Region "Propiedades"
#End Region

    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private WithEvents tsmOrdenEgreso As New System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmMovimientoContable As New System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsbImprimir As System.Windows.Forms.ToolStripSplitButton

    Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' The filter clause limits the combo to the egress type named 'Orden de Produccion'.
        SqlS.LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso",
                          "nom_tipo_egreso = 'Orden de Produccion'", "nom_tipo_egreso", cboTipoEgreso, g_strConexion, -1)
    End Sub

#Region "Funciones y Procedimientos"
    ''' <summary>
    ''' Returns the same permission object it receives. Under Resume Next, any failing step is
    ''' skipped silently, including an item name missing from ts.Items.
    ''' </summary>
    Function f_ActivarBarra(ByVal PermisoUsuario As clsPermiso) As clsPermiso
        On Error Resume Next
        With PermisoUsuario
            ' Insert enables and clears the fields, while Update enables them and keeps the loaded
            ' record. For any other action, or when the permission is lacking, the controls keep
            ' their current state.
            If .Accion = "Insertar" And .PermisoInsert Then
                Call ActDesObjeto(True)
                Call LimpiarObjetos()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate Then
                Call ActDesObjeto(True)
            End If
        End With
        tsmBuscar.Enabled = False
        tsmNuevo.Enabled = False
        tsmGuardar.Enabled = False
        tsmImprimir.Enabled = False
        ' For example, with PermisoSelect true while editing, Buscar is disabled and Guardar is
        ' enabled. After editing ends, the reverse holds.
        tsmBuscar.Enabled = PermisoUsuario.PermisoSelect And Not mskFechaEgreso.Enabled
        tsmNuevo.Enabled = PermisoUsuario.PermisoInsert And Not mskFechaEgreso.Enabled
        tsmGuardar.Enabled = mskFechaEgreso.Enabled
        ' Printing also needs a third party identified on the loaded record.
        tsmImprimir.Enabled = PermisoUsuario.PermisoSelect And txtIdentificacionTercero.Text <> "" And Not mskFechaEgreso.Enabled
        ''*Barra de Herramientas
        With ts.Items
            .Item("tsbEliminarFila").Enabled = False
            .Item("tsbBuscar").Enabled = False
            .Item("tsbNuevo").Enabled = False
            .Item("tsbGuardar").Enabled = False
            .Item("tsbImprimir").Enabled = False
            .Item("tsbModificar").Enabled = False
            .Item("tsbEliminar").Enabled = False

            .Item("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And Not mskFechaEgreso.Enabled
            .Item("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And Not mskFechaEgreso.Enabled
            .Item("tsbGuardar").Enabled = mskFechaEgreso.Enabled
            .Item("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtIdentificacionTercero.Text <> "" And Not mskFechaEgreso.Enabled
            ' Modificar exists only on the toolbar and follows the same rule as printing, but uses
            ' PermisoUpdate.
            .Item("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And txtIdentificacionTercero.Text <> "" And Not mskFechaEgreso.Enabled
        End With
        ' Restores normal error handling before returning.
        On Error GoTo 0
        Return PermisoUsuario
    End Function

    ''' <summary>
    ''' Toggles all entry controls together. Because mskFechaEgreso is among them, this call sets
    ''' the mode that f_ActivarBarra reads.
    ''' </summary>
    Private Sub ActDesObjeto(ByVal Activar As Boolean)
        Call pg.ActDes(cboTipoEgreso, Activar, Nothing, -2, -2)
        btnSeleccionarArticulo.Enabled = Activar
        Call pg.ActDes(mskFechaEgreso, Activar, Nothing, "Vacio", "Vacio")
        Call pg.ActDes(txtCodigoArticulo, Activar, Nothing, "Vacio", "Vacio")
        Call pg.ActDes(txtcan_articulo, Activar, Nothing, "Vacio", "Vacio")
        btnAsignar.Enabled = Activar
        Call pg.ActDes(txtIdentificacionTercero, Activar, Nothing, "Vacio", "Vacio")
        btnSeleccionar.Enabled = Activar
        Call pg.ActDes(txtObservacion, Activar, Nothing, "Vacio", "Vacio")
        txtObservacion.Enabled = Activar
    End Sub

    Private Sub LimpiarObjetos()
        cboTipoEgreso.SelectedIndex = -1
        txtNumeroEgreso.Text = ""
        mskFechaEgreso.Text = "__/__/____"
        txtIdentificacionTercero.Text = ""
        txtTercero.Text = ""
        txtObservacion.Text = ""
        tabEgreso.SelectedIndex = 0
        txtCodigoArticulo.Text = ""
        txtArticulo.Text = ""
        txtcan_articulo.Text = 0
        txtValor.Text = 0
        txtTotal.Text = 0
        lblValorLetras.Text = ""
        Dim i As Byte
        With dgvDetalle
            ' Shrinks the grid to one row, then blanks every cell of that row.
            .RowCount = 1
            For i = 0 To .ColumnCount - 1
                .Item(i, 0).Value = ""
            Next
        End With
    End Sub
#End Region

End Class
