' Sets up the inventory exit-order form: the constructor loads the exit-type list, and
' f_ActivarBarra turns a permission object into control, menu and toolbar state. ActDesObjeto
' switches the data-entry controls on or off, and LimpiarObjetos resets them for a new record.
' Whether mskFechaEgreso is enabled serves as the editing flag: Guardar follows it, while Buscar,
' Nuevo and Imprimir require it to be off. ActDesObjeto therefore runs before the menu and toolbar
' checks, so those checks read the new state.
Imports System.Data.SqlClient
Imports SySJoinTables
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports SySAlmacen

Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents tsb As ToolStripButton
    Private WithEvents tsmOrdenEgreso As New ToolStripMenuItem
    Private WithEvents tsmMovimientoContable As New ToolStripMenuItem
    Private WithEvents tsbImprimir As ToolStripSplitButton

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        SqlS.LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "", "nom_tipo_egreso", cboTipoEgreso, g_strConexion, -1)
    End Sub

    Public Function f_ActivarBarra(ByVal PermisoUsuario As clsPermiso) As clsPermiso
        ' Any runtime error in the body is skipped, and execution continues with the next
        ' statement.
        On Error Resume Next
        With PermisoUsuario
            ' Example: Accion "Insertar" with PermisoInsert True enables and clears the controls.
            ' Any other combination leaves the controls as they were.
            If .Accion = "Insertar" And .PermisoInsert Then
                ActDesObjeto(True)
                LimpiarObjetos()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate Then
                ActDesObjeto(True)
            End If
        End With

        tsmBuscar.Enabled = False
        tsmNuevo.Enabled = False
        tsmGuardar.Enabled = False
        tsmImprimir.Enabled = False
        tsmModificar.Enabled = False
        ' After an Insertar, the date box is enabled, so Buscar and Nuevo turn off and Guardar
        ' turns on.
        tsmBuscar.Enabled = PermisoUsuario.PermisoSelect And Not mskFechaEgreso.Enabled
        tsmNuevo.Enabled = PermisoUsuario.PermisoInsert And Not mskFechaEgreso.Enabled
        tsmGuardar.Enabled = mskFechaEgreso.Enabled
        tsmModificar.Enabled = PermisoUsuario.PermisoSelect
        ' Printing also needs a third-party identification, which means a loaded record.
        tsmImprimir.Enabled = PermisoUsuario.PermisoSelect And txtIdentificacionTercero.Text <> "" And Not mskFechaEgreso.Enabled

        With ts
            ' tsbEliminarFila and tsbEliminar are disabled here and are not switched back on
            ' below.
            .Items("tsbEliminarFila").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbNuevo").Enabled = False
            .Items("tsbGuardar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False

            .Items("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And Not mskFechaEgreso.Enabled
            .Items("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And Not mskFechaEgreso.Enabled
            .Items("tsbGuardar").Enabled = mskFechaEgreso.Enabled
            .Items("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtIdentificacionTercero.Text <> "" And Not mskFechaEgreso.Enabled
            .Items("tsbModificar").Enabled = PermisoUsuario.PermisoSelect

        End With

        ' Returns the same permission object it received.
        f_ActivarBarra = PermisoUsuario
        On Error GoTo 0
    End Function

    Private Sub ActDesObjeto(ByVal Activar As Boolean)
        pg.ActDes(cboTipoEgreso, Activar, Nothing, -2, -2)
        btnSeleccionarArticulo.Enabled = Activar
        pg.ActDes(mskFechaEgreso, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigoArticulo, Activar, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtcan_articulo, Activar, Nothing, "Vacio", "Vacio")
        btnAsignar.Enabled = Activar
        pg.ActDes(txtIdentificacionTercero, Activar, Nothing, "Vacio", "Vacio")
        btnSeleccionar.Enabled = Activar
        pg.ActDes(txtObservacion, Activar, Nothing, "Vacio", "Vacio")
        ' The observation box is also enabled directly, in addition to the ActDes call above.
        txtObservacion.Enabled = Activar
    End Sub

    Private Sub LimpiarObjetos()
        Dim vl_indice, vl_cantidad_orden As Byte

        With Me
            CType(cboTipoEgreso, ComboBox).SelectedIndex = -1
            CType(txtNumeroEgreso, TextBox).Text = ""
            ' Resets the date to its empty mask placeholder.
            CType(mskFechaEgreso, MaskedTextBox).Text = "__/__/____"
            CType(txtIdentificacionTercero, TextBox).Text = ""
            CType(txtTercero, TextBox).Text = ""
            CType(txtObservacion, TextBox).Text = ""
            tabEgreso.SelectedIndex = 0
            CType(txtCodigoArticulo, TextBox).Text = ""
            CType(txtArticulo, TextBox).Text = ""
            ' The numeric fields are reset to 0 rather than to an empty string.
            CType(txtcan_articulo, TextBox).Text = 0
            CType(txtValor, TextBox).Text = 0
            CType(txtTotal, TextBox).Text = 0
            lblValorLetras.Text = ""

            With dgvDetalle

                ' Reduces the grid to a single row and then blanks every cell in that row, from
                ' index 0 to ColumnCount - 1.
                .RowCount = 1
                vl_cantidad_orden = .ColumnCount - 1
                For vl_indice = 0 To vl_cantidad_orden
                    .Item(vl_indice, 0).Value = ""
                Next

            End With

        End With
    End Sub

End Class
