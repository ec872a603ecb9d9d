' Drives the toolbar and edit state of the remission-movement form. On each activation it fills
' the shared toolbar ts with Nuevo, Guardar, Buscar, Imprimir and Cerrar buttons, which are wired
' to the menu items' handlers, and on deactivation it empties ts again. f_ActBarra takes a
' permission object and switches the data-entry controls on for an allowed insert or update. It
' then sets each button and menu item's enabled state from the permissions and from
' mskFecha.Enabled, which acts as the edit-mode flag. The select-permission check runs in Shown
' and on each later activation, and the form closes if selecting is denied.
Imports SySObjects
Imports CapaNegocio
Imports System.Data.SqlClient
Imports System.Drawing
Imports System
Imports System.Math

Partial Public Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    Public WithEvents txtNumeroCotizacion As SySObjects.SySTextBox
    Public WithEvents txtValorLetras As SySObjects.SySTextBox
    Private WithEvents btnSeleccionarCotizacion As System.Windows.Forms.Button
    Public WithEvents txtNumeroFactura As SySObjects.SySTextBox
    Private WithEvents btnSeleccionarFactura As System.Windows.Forms.Button

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        m_blnCargando = True
        InitializeComponent()
        m_blnCargando = False


        ' Add any initialization after the InitializeComponent() call.
        cboTipoRemision.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' VisibleMenu rebuilds the buttons with their default states, so f_ActBarra must apply the
    ''' permission-based state again here; until Shown has run, m_blnMostrado is false and the check
    ''' is left to frm_Shown.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If Me.m_blnMostrado Then
            If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.REMISION, g_strConexion), tsmRegistro).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the buttons here keeps the next activation, which adds them again, from duplicating
    ''' them.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The check comes before On Error Resume Next, so an error while fetching permissions is
        ' raised rather than skipped; the maximize and ActDesMenus steps after it run with errors
        ' suppressed.
        If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.REMISION, g_strConexion), tsmRegistro).PermisoSelect Then Me.Close()
        On Error Resume Next
        Me.WindowState = FormWindowState.Maximized
        ' From now on frm_Activated repeats the permission check on every activation.
        Me.m_blnMostrado = True
        ActDesMenus("C")

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        On Error GoTo 0
        With dgvDatos
            .AutoGenerateColumns = False
        End With

    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Toggles the data-entry controls together; mskFecha's Enabled value is the edit-mode flag
    ''' that f_ActBarra reads, so it has to stay in this list.
    ''' </summary>
    Private Sub ActDes_Objeto(ByVal Activar As Boolean)
        pg.ActDes(mskFecha, Activar)
        pg.ActDes(txtIdentificacionCliente, Activar)
        pg.ActDes(txtIdentificacionElabora, Activar)

        btnSeleccionarCliente.Enabled = Activar
        btnSeleccionarVendedor.Enabled = Activar
        pg.ActDes(txtObservacion, Activar)

        dgvDatos.Enabled = Activar
        rbtFormaPagoContado.Enabled = Activar
        rbtFormaPagoCredito.Enabled = Activar

        pg.ActDes(txtDiaEntrega, Activar)

    End Sub

    ''' <summary>
    ''' Returns the same permission object it receives. An allowed Insertar enables editing and
    ''' clears the fields; an allowed Actualizar enables editing and keeps the loaded data; any
    ''' other Accion, or a denied one, leaves the controls as they are.
    ''' </summary>
    Friend Function f_ActBarra(ByRef PermisoUsuario As clsPermiso, ByRef tsm As ToolStripMenuItem) As clsPermiso
        On Error Resume Next
        With PermisoUsuario
            If .Accion = "Insertar" And .PermisoInsert = True Then
                Me.ActDes_Objeto(True)
                Limpiar_Objeto()
            ElseIf .Accion = "Actualizar" And .PermisoUpdate = True Then
                Me.ActDes_Objeto(True)
            End If
        End With

        ' Every button is first disabled and then re-enabled from the permissions: Buscar and
        ' Nuevo only outside edit mode, Guardar only in edit mode, and Imprimir and Modificar only
        ' outside edit mode with a remission number loaded. Example: select and insert allowed,
        ' not editing and an empty number gives Buscar and Nuevo on and the rest off.
        With ts
            .Items.Item("tsbNuevo").Enabled = False
            .Items.Item("tsbGuardar").Enabled = False
            .Items.Item("tsbModificar").Enabled = False
            .Items.Item("tsbEliminar").Enabled = False
            .Items.Item("tsbBuscar").Enabled = False
            .Items.Item("tsbImprimir").Enabled = False
            .Items.Item("tsbRefrescar").Enabled = False
            .Items.Item("tsbBuscar").Enabled = PermisoUsuario.PermisoSelect And Not mskFecha.Enabled
            .Items.Item("tsbNuevo").Enabled = PermisoUsuario.PermisoInsert And Not mskFecha.Enabled
            .Items.Item("tsbGuardar").Enabled = mskFecha.Enabled
            .Items.Item("tsbImprimir").Enabled = PermisoUsuario.PermisoSelect And txtNumeroRemision.Text <> "" And Not mskFecha.Enabled
            .Items.Item("tsbModificar").Enabled = PermisoUsuario.PermisoUpdate And txtNumeroRemision.Text <> "" And Not mskFecha.Enabled

            ' In edit mode the close action is relabelled Cancelar on both the menu and the
            ' toolbar.
            If .Items.Item("tsbGuardar").Enabled = True Then
                Me.tsmCerrar.Text = "Cancelar"
                .Items.Item("tsbcerrar").Text = "Cancelar"
            End If
        End With

        ' Each menu item copies the enabled state of the toolbar button with the same suffix, so
        ' the menu offers the same actions as the toolbar.
        With tsm
            .DropDownItems.Item("tsmNuevo").Enabled = ts.Items.Item("tsbNuevo").Enabled
            .DropDownItems.Item("tsmGuardar").Enabled = ts.Items.Item("tsbGuardar").Enabled
            .DropDownItems.Item("tsmModificar").Enabled = ts.Items.Item("tsbModificar").Enabled
            .DropDownItems.Item("tsmEliminar").Enabled = ts.Items.Item("tsbEliminar").Enabled
            .DropDownItems.Item("tsmBuscar").Enabled = ts.Items.Item("tsbBuscar").Enabled
            .DropDownItems.Item("tsmImprimir").Enabled = ts.Items.Item("tsbImprimir").Enabled
            .DropDownItems.Item("tsmRefrescar").Enabled = ts.Items.Item("tsbRefrescar").Enabled
        End With
        On Error GoTo 0
        Return PermisoUsuario
    End Function

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        'Pone visible o ocultos las opciones del menu principal depende del formulario activo
        On Error Resume Next
        ' A call with Visible true creates new button objects and appends them, so it depends on
        ' an earlier call with Visible false having emptied ts. tsbImprimir is kept in its own
        ' field, while the other buttons reuse tsb.
        With ts
            If Visible Then
                'Inserta una nueva opcion en la barra de herramientas
                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = mdisysfacturacion.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)

                tsmNuevo.Image = mdisysfacturacion.img.Images.Item("nuevo")

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Enabled = False
                tsb.Image = mdisysfacturacion.img.Images.Item("guardar")
                AddHandler tsb.Click, AddressOf Me.tsmGuardar_Click
                .Items.Add(tsb)

                tsmGuardar.Image = mdisysfacturacion.img.Images.Item("guardar")

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Enabled = True
                tsb.Image = mdisysfacturacion.img.Images.Item("buscar")
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = mdisysfacturacion.img.Images.Item("buscar")

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsbImprimir = New Windows.Forms.ToolStripButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Enabled = False
                tsbImprimir.Image = mdisysfacturacion.img.Images.Item("imprimir")
                AddHandler tsbImprimir.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsbImprimir)
                tsmImprimir.Image = mdisysfacturacion.img.Images.Item("imprimir")

                tsbSep = New Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = mdisysfacturacion.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                .Items.Clear()
            End If
            ' This runs in both branches, so the Salir image is set whether buttons are being
            ' added or removed.
            tsmSalir.Image = mdisysfacturacion.img.Images.Item("salir")
        End With
    End Sub

End Class
