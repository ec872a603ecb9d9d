''' <summary>
''' Listado de una tabla (ventana hija del MDI) con el menú Registro: Nuevo, Modificar, Eliminar, Refrescar y
''' Cerrar. Cada listado da su consulta, su tabla, su columna clave y la ventana de registro que abre; al
''' modificar copia la fila seleccionada en los campos de esa ventana.
''' </summary>
Public Class frmListadoBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' List grid. It is rebound on every refresh and read through CurrentRow by Modificar and
    ''' Eliminar.
    ''' </summary>
    Protected WithEvents dgvLista As New DataGridView
    Protected mnuRegistro As New MenuStrip
    Protected tsmRegistro As New ToolStripMenuItem("&Registro")
    Protected WithEvents tsmNuevo As New ToolStripMenuItem("&Nuevo")
    Protected WithEvents tsmModificar As New ToolStripMenuItem("&Modificar")
    Protected WithEvents tsmEliminar As New ToolStripMenuItem("&Eliminar")
    Protected WithEvents tsmRefrescar As New ToolStripMenuItem("Re&frescar")
    Protected WithEvents tsmCerrar As New ToolStripMenuItem("&Cerrar")
    ''' <summary>
    ''' These are settings each derived list gives in its constructor. m_strSQL fills the grid.
    ''' m_strTabla and m_strClave are needed for Eliminar. m_intOpcion is the option the permission
    ''' checks use, and it stays PLAN_CONTABLE when a list does not set it.
    ''' </summary>
    Protected m_strSQL As String
    Protected m_strTabla As String
    Protected m_strClave As String
    Protected m_intOpcion As Integer = PLAN_CONTABLE

    Public Sub New()
        dgvLista.Dock = DockStyle.Fill
        dgvLista.ReadOnly = True
        dgvLista.AllowUserToAddRows = False
        dgvLista.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Menu items built in code have no Name unless one is assigned, so each item gets one
        ' here.
        tsmRegistro.Name = "tsmRegistro" : tsmNuevo.Name = "tsmNuevo" : tsmModificar.Name = "tsmModificar"
        tsmEliminar.Name = "tsmEliminar" : tsmRefrescar.Name = "tsmRefrescar" : tsmCerrar.Name = "tsmCerrar"
        tsmRegistro.DropDownItems.AddRange(New ToolStripItem() {tsmNuevo, tsmModificar, tsmEliminar, tsmRefrescar, tsmCerrar})
        mnuRegistro.Items.Add(tsmRegistro)
        Controls.Add(dgvLista)
        Controls.Add(mnuRegistro)
        MainMenuStrip = mnuRegistro
        ClientSize = New Size(720, 420)
    End Sub

    ''' <summary>Ventana de registro que abren Nuevo y Modificar (Nothing: el listado es de consulta).</summary>
    Protected Overridable Function Registro() As Form
        ' The base returns Nothing, so Nuevo and Modificar do nothing on lists that do not
        ' override it.
        Return Nothing
    End Function

    ''' <summary>Copia la fila seleccionada en la ventana de registro antes de modificar.</summary>
    Protected Overridable Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
    End Sub

    ''' <summary>
    ''' Public so it can be called from outside. Every menu action that changes or reloads data ends
    ''' here.
    ''' </summary>
    Public Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs)
        On Error GoTo L0
        ' The query goes into a DataSet table named "t", and the grid binds to it through
        ' DataMember. A failing query jumps to L0.
        dgvLista.DataSource = SqlS.f_dsDataSet(m_strSQL, "t", cn, Nothing)
        dgvLista.DataMember = "t"
        dgvLista.Refresh()
L0:     pg.f_blnError("")
    End Sub

    Private Function Permiso(ByVal Accion As String) As clsPermiso
        ' Asks for the permission of Accion on m_intOpcion and passes the result through
        ' f_ActBarraGeneral together with ts, the Registro menu and the grid. Callers test the
        ' returned clsPermiso's flags.
        Return SqlS.f_ActBarraGeneral(SqlS.f_Permiso(Accion, m_intOpcion, g_strConexion, dgvLista), ts, tsmRegistro, dgvLista)
    End Function

    Private Sub frmListadoBase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The data is loaded on Load, before Shown checks the select permission.
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub frmListadoBase_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Closes the list when the user lacks select permission for this option.
        If Not Permiso("Seleccionar").PermisoSelect Then Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmNuevo.Click
        If Registro() Is Nothing OrElse Not Permiso("Insertar").PermisoInsert Then Exit Sub
        ' g_blnEditando False tells the registration form it is a new record. Its Load uses this
        ' to decide between starting a new record and keeping the filled fields.
        g_blnEditando = False
        Registro.ShowDialog()
        ' Refreshes after the dialog whatever its result, so a saved record appears at once.
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmModificar.Click
        ' Modificar needs both a registration form and a selected row.
        If Registro() Is Nothing OrElse dgvLista.CurrentRow Is Nothing Then Exit Sub
        If Not Permiso("Actualizar").PermisoUpdate Then Exit Sub
        g_blnEditando = True
        Dim frm As Form = Registro()
        ' The fields are filled before ShowDialog, so the registration form's Load already sees
        ' them, together with g_blnEditando True.
        LlenarRegistro(frm, dgvLista.CurrentRow)
        frm.ShowDialog()
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' Lists without m_strTabla, such as frmTercero and frmConfigurarCausacionPresupuesto,
        ' never delete anything.
        If dgvLista.CurrentRow Is Nothing OrElse m_strTabla = "" Then Exit Sub
        If Not Permiso("Eliminar").PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then Exit Sub
        ' The delete runs inside g_Tran. The key value is read from the current row's m_strClave
        ' column and passed as @clave.
        g_Tran = cn.BeginTransaction()
        Dim cmd As New SqlClient.SqlCommand("DELETE FROM " & m_strTabla & " WHERE " & m_strClave & " = @clave", cn, g_Tran)
        cmd.Parameters.AddWithValue("@clave", dgvLista.CurrentRow.Cells(m_strClave).Value)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        btnBuscar_Click(Nothing, Nothing)
' The rollback runs only when pg.f_blnError returns True. Both success and error reach this label.
L0:     If pg.f_blnError("") Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmRefrescar.Click
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmListadoBase_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads one cell of the row as text through pg.f_strNulo. The LlenarRegistro overrides use it
    ''' for every text field.
    ''' </summary>
    Protected Shared Function Celda(ByVal Fila As DataGridViewRow, ByVal Columna As String) As String
        Return pg.f_strNulo(Fila.Cells(Columna).Value)
    End Function
End Class

Public Class frmTipoMovimientoContable
    Inherits frmListadoBase
    Public Sub New()
        Text = "Tipos de Movimiento Contable"
        m_strSQL = "SELECT * FROM con_tipo_movimiento ORDER BY cod_tmc"
        ' Eliminar deletes from con_tipo_movimiento by cod_tmc.
        m_strTabla = "con_tipo_movimiento" : m_strClave = "cod_tmc" : m_intOpcion = TIPO_MOVIMIENTO_CONTABILIDAD
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmTipoMovimientoContableRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        ' Writes into the default instance, which is the same object Registro returns, so the frm
        ' argument is not needed.
        With frmTipoMovimientoContableRegistro
            ' The code box is disabled so the key cannot change while editing.
            .txtCod.Text = Celda(Fila, "cod_tmc") : .txtCod.Enabled = False
            .txtNom.Text = Celda(Fila, "nom_tmc")
            .txtDes.Text = Celda(Fila, "des_tmc")
            .txtCon.Text = Celda(Fila, "con_tmc")
        End With
    End Sub
End Class

Public Class frmTipoMovimientoContableniif
    Inherits frmListadoBase
    Public Sub New()
        Text = "Tipos de Movimiento Contable NIIF"
        m_strSQL = "SELECT * FROM con_tipo_movimiento ORDER BY cod_tmc"
        ' The same table, key and permission option as frmTipoMovimientoContable, but rows open
        ' the NIIF registration form.
        m_strTabla = "con_tipo_movimiento" : m_strClave = "cod_tmc" : m_intOpcion = TIPO_MOVIMIENTO_CONTABILIDAD
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmTipoMovimientoContableRegistroniif
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmTipoMovimientoContableRegistroniif
            .txtCod.Text = Celda(Fila, "cod_tmc") : .txtCod.Enabled = False
            .txtNom.Text = Celda(Fila, "nom_tmc")
            .txtDes.Text = Celda(Fila, "des_tmc")
            .txtCon.Text = Celda(Fila, "con_tmc")
        End With
    End Sub
End Class

Public Class frmPeriodoCierre
    Inherits frmListadoBase
    Public Sub New()
        Text = "Cierre de Periodos"
        m_strSQL = "SELECT * FROM con_periodo_cierre ORDER BY fecha_inicial"
        m_strTabla = "con_periodo_cierre" : m_strClave = "ide_periodo" : m_intOpcion = MOVIMIENTO_CONTABLE
    End Sub
    ''' <summary>
    ''' Gives other forms access to the list grid.
    ''' </summary>
    Public ReadOnly Property dgvPeriodoCierre As DataGridView
        Get
            Return dgvLista
        End Get
    End Property
    Protected Overrides Function Registro() As Form
        Return frmPeriodoCierreRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmPeriodoCierreRegistro
            ' Both dates go through CDate and are written as dd/MM/yyyy text into the masked
            ' boxes.
            .mskFechaInicial.Text = Format(CDate(Fila.Cells("fecha_inicial").Value), "dd/MM/yyyy")
            .mskFechaFinal.Text = Format(CDate(Fila.Cells("fecha_final").Value), "dd/MM/yyyy")
            .txtNombreComputador.Text = Celda(Fila, "nombre_computador")
            .txtIpComputador.Text = Celda(Fila, "ip_computador")
        End With
    End Sub
End Class

Public Class frmperiododeterioro
    Inherits frmListadoBase
    Public Sub New()
        Text = "Periodos de Deterioro"
        m_strSQL = "SELECT * FROM con_periodo_deterioro ORDER BY cod_periodo"
        ' Deterioration periods are checked against the RETENCION_FUENTE permission option.
        m_strTabla = "con_periodo_deterioro" : m_strClave = "cod_periodo" : m_intOpcion = RETENCION_FUENTE
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmperiododeteriororegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmperiododeteriororegistro
            .txtCod.Text = Celda(Fila, "cod_periodo") : .txtCod.Enabled = False
            .txtdiainicial.Text = Celda(Fila, "dia_inicial")
            .txtdiafinal.Text = Celda(Fila, "dia_final")
            ' top_porcentaje goes into txtPBas and tasa_efectiva into txtLim.
            .txtPBas.Text = Celda(Fila, "top_porcentaje")
            .txtLim.Text = Celda(Fila, "tasa_efectiva")
        End With
    End Sub
End Class

Public Class frmRetencionFuente
    Inherits frmListadoBase
    Public Sub New()
        Text = "Retención en la Fuente"
        m_strSQL = "SELECT * FROM con_retencion ORDER BY cod_ret"
        m_strTabla = "con_retencion" : m_strClave = "cod_ret" : m_intOpcion = RETENCION_FUENTE
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmRetencionFuenteRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmRetencionFuenteRegistro
            .txtCod.Text = Celda(Fila, "cod_ret") : .txtCod.Enabled = False
            .txtCue.Text = Celda(Fila, "cod_cue")
            .txtNom.Text = Celda(Fila, "nom_cue")
            .txtcueniif.Text = Celda(Fila, "cod_cue_niif")
            .txtnomniif.Text = Celda(Fila, "nom_cue_niif")
            ' The retention base percentage, lower limit and applied percentage fill txtPBas,
            ' txtLim and txtPApl.
            .txtPBas.Text = Celda(Fila, "por_bas")
            .txtLim.Text = Celda(Fila, "lim_inf")
            .txtPApl.Text = Celda(Fila, "por_apl")
        End With
    End Sub
End Class

Public Class frmCree
    Inherits frmListadoBase
    Public Sub New()
        Text = "Impuesto CREE"
        m_strSQL = "SELECT * FROM con_impuesto_cree_tabla ORDER BY cod_impuesto"
        m_strTabla = "con_impuesto_cree_tabla" : m_strClave = "cod_impuesto" : m_intOpcion = DESCUENTOS_IMPUESTOS
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmCreeRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmCreeRegistro
            .txtCod.Text = Celda(Fila, "cod_impuesto") : .txtCod.Enabled = False
            .txtNom.Text = Celda(Fila, "nom_impuesto")
            ' The CREE form reuses txtCon for the rate and txtDes for the accounting account.
            .txtCon.Text = Celda(Fila, "por_tarifa")
            .txtDes.Text = Celda(Fila, "cod_cuenta_contable")
        End With
    End Sub
End Class

Public Class frmrevelaciones
    Inherits frmListadoBase
    Public Sub New()
        Text = "Revelaciones NIIF"
        m_strSQL = "SELECT * FROM con_revelaciones_niif ORDER BY cod_nota"
        ' No m_intOpcion is set, so permissions are checked against the default PLAN_CONTABLE.
        m_strTabla = "con_revelaciones_niif" : m_strClave = "cod_nota"
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmrevelacionesRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmrevelacionesRegistro
            .txtcodigo.Text = Celda(Fila, "cod_nota") : .txtcodigo.Enabled = False
            .txtnota.Text = Celda(Fila, "nota")
        End With
    End Sub
End Class

Public Class frmseccion
    Inherits frmListadoBase
    Public Sub New()
        Text = "Secciones NIIF"
        m_strSQL = "SELECT * FROM con_seccion_niif ORDER BY cod_seccion"
        ' There is no Registro override, so this list only shows and deletes rows.
        m_strTabla = "con_seccion_niif" : m_strClave = "cod_seccion"
    End Sub
End Class

Public Class frmConfigurarCausacionPresupuesto
    Inherits frmListadoBase
    Public Sub New()
        Text = "Deterioro de Cartera"
        ' With no table and no Registro, this list can only show and refresh.
        m_strSQL = "SELECT * FROM con_periodo_deterioro ORDER BY cod_periodo"
    End Sub
    Public ReadOnly Property dgvCausacionPresupuesto As DataGridView
        Get
            Return dgvLista
        End Get
    End Property
End Class

Public Class frmTercero
    Inherits frmListadoBase
    Public g_blnMovimientoTercero As Boolean
    Public Sub New()
        Text = "Terceros"
        m_strSQL = "SELECT * FROM tercero ORDER BY nom_ter"
        ' No m_strTabla is set, so Eliminar does nothing on this list.
        m_intOpcion = TERCERO
    End Sub
    Protected Overrides Function Registro() As Form
        Return frmTerceroRegistro
    End Function
    Protected Overrides Sub LlenarRegistro(ByVal frm As Form, ByVal Fila As DataGridViewRow)
        With frmTerceroRegistro
            ' Code, NIT, name and legal representative, then the address, phone and email of the
            ' tercero.
            .txtCodigo.Text = Celda(Fila, "cod_ter") : .txtIdentificacion.Text = Celda(Fila, "nit_ter")
            .txtTercero.Text = Celda(Fila, "nom_ter") : .txtRepresentante.Text = Celda(Fila, "rep_legal")
            .txtDireccion.Text = Celda(Fila, "dir_ter") : .txtTelefono.Text = Celda(Fila, "tel_ter") : .txtEmail.Text = Celda(Fila, "email")
        End With
    End Sub
End Class
