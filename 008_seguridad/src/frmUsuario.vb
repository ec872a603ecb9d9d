' Manages users and their permissions in a two-level tree and a grid. Each active user is a root
' node, and every program is a child node under it. Selecting a program node fills dgvPermiso with
' that program's options and the user's select, insert, update and delete flags from SEG_PERMISO.
' Each checkbox edit, whether in a cell or in a column-wide header box, is saved at once with an
' update-then-insert. Deleting, deactivating and the admin flag each write through a transaction
' on g_Tran. Activated and Deactivate attach and detach this form's handlers on mdiMenu's toolbar
' buttons.
Imports SySObjects
Public Class frmUsuario
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Grid column positions of per_select, per_insert, per_update and per_delete. The range checks
    ''' assume select comes first and insert to delete follow in a row, and LlenarOpcion passes the
    ''' literals 3 to 6, so these values must match the designer columns.
    ''' </summary>
    Private m_IndexSelect As Integer = 3
    Private m_IndexInsert As Integer = 4
    Private m_IndexUpdate As Integer = 5
    Private m_IndexDelete As Integer = 6
    ''' <summary>
    ''' Shows or hides mdiMenu's toolbar buttons for this form and attaches or detaches this form's
    ''' click handlers to them. Activated passes True and Deactivate passes False, so each
    ''' AddHandler is undone before the next one. Two True calls in a row would attach a handler
    ''' twice, and one click would then run the command twice.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        With mdiMenu
            .tsbNuevo.Visible = Visible
            tsmNuevo.Image = My.Resources.Resources.nuevo
            .tsbNuevo.Image = My.Resources.Resources.nuevo
            If Visible Then
                AddHandler .tsbNuevo.Click, AddressOf tsmNuevo_Click
            Else
                RemoveHandler .tsbNuevo.Click, AddressOf tsmNuevo_Click
            End If

            .tsbDesactivarUsuario.Visible = Visible
            tsmDesactivarUsuario.Image = My.Resources.Resources.usuariodesactivar
            .tsbDesactivarUsuario.Image = My.Resources.Resources.usuariodesactivar
            If Visible Then
                AddHandler .tsbDesactivarUsuario.Click, AddressOf tsmDesactivarUsuario_Click
            Else
                RemoveHandler .tsbDesactivarUsuario.Click, AddressOf tsmDesactivarUsuario_Click
            End If

            .tsbSep1.Visible = Visible

            .tsbModificar.Visible = Visible
            tsmModificar.Image = My.Resources.Resources.modificar
            .tsbModificar.Image = My.Resources.Resources.modificar
            If Visible Then
                AddHandler .tsbModificar.Click, AddressOf tsmModificar_Click
            Else
                RemoveHandler .tsbModificar.Click, AddressOf tsmModificar_Click
            End If

            .tsbSep3.Visible = Visible

            .tsbEliminar.Visible = Visible
            tsmEliminar.Image = My.Resources.Resources.eliminar
            .tsbEliminar.Image = My.Resources.Resources.eliminar
            If Visible Then
                AddHandler .tsbEliminar.Click, AddressOf tsmEliminar_Click
            Else
                RemoveHandler .tsbEliminar.Click, AddressOf tsmEliminar_Click
            End If

            ' Only the image of tsbImprimir is set here; its visibility and click handler are not
            ' touched.
            .tsbImprimir.Image = My.Resources.Resources.imprimir
            .tsbRefrescar.Visible = Visible

            tsmRefrescar.Image = My.Resources.Resources.refrescar
            .tsbRefrescar.Image = My.Resources.Resources.refrescar

            .tsbCerrar.Image = My.Resources.Resources.cerrar
            If Visible Then
                AddHandler .tsbRefrescar.Click, AddressOf tsmRefrescar_Click
            Else
                RemoveHandler .tsbRefrescar.Click, AddressOf tsmRefrescar_Click
            End If

            .tsbSep6.Visible = Visible
            .tsbCerrar.Visible = Visible

            ' The window menu entry and the toolbar button both close only this form.
            If Visible Then
                AddHandler .tsmCerrarVentana.Click, AddressOf tsmCerrar_Click
                AddHandler .tsbCerrar.Click, AddressOf tsmCerrar_Click
            Else
                RemoveHandler .tsmCerrarVentana.Click, AddressOf tsmCerrar_Click
                RemoveHandler .tsbCerrar.Click, AddressOf tsmCerrar_Click
            End If

            tsmNuevoContextual.Image = My.Resources.Resources.nuevo
            tsmDesactivarUsuarioContextual.Image = My.Resources.Resources.usuariodesactivar
            tsmModificarContextual.Image = My.Resources.Resources.modificar
            tsmEliminarContextual.Image = My.Resources.Resources.eliminar
            tsmRefrescarContextual.Image = My.Resources.Resources.refrescar
            tsmSalir.Image = My.Resources.Resources.salir
        End With
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the header layout above the grid starts at the grid's
        ' designer column widths.
        CuadraTamañoCeldaTablelayoPanel()
    End Sub
    Private Sub frmUsuario_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' ActivarBarra sets the enabled state first, and then VisibleMenu makes the buttons
        ' visible and wires them.
        ActivarBarra()
        ts.Visible = True
        VisibleMenu(True)
    End Sub
    Private Sub frmUsuario_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        'Desactivamos los botones del toolstrip
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frmUsuario_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        MyBase.Dispose()
    End Sub
    Private Sub frmUsuario_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Inst As DataGridView
        ' The ide_opcion and ide_usuario columns stay in the grid, hidden, because GuardarPermisos
        ' reads its keys from them.
        Inst = dgvPermiso
        Inst.Columns("ide_opcion").Visible = False
        Inst.Columns("ide_usuario").Visible = False
        On Error GoTo L0
        LlenarUsuario()
L0:
        If pg.f_blnError Then
        End If
    End Sub
    ''' <summary>
    ''' Adds one child node per SEG_PROGRAMA row, keyed by ide_programa and showing nom_programa,
    ''' and returns how many children the node then has. With no programs it leaves through Exit
    ''' Function and returns the Integer default, 0. Every user node receives the same full list,
    ''' and the query runs once per user.
    ''' </summary>
    Public Function LlenarPrograma(ByVal Nodo As TreeNode) As Integer
        Dim TotalHijos As Integer
        Dim dtPrograma As DataTable = SqlS.f_dtDataTable("SELECT * FROM SEG_PROGRAMA ORDER BY nom_programa", g_strConexion)
        Dim Prog As DataRow
        If dtPrograma.Rows.Count = 0 Then Exit Function
        For I As Integer = 0 To dtPrograma.Rows.Count - 1
            Prog = dtPrograma.Rows(I)
            Nodo.Nodes.Add(Prog.Item("ide_programa"), Prog.Item("nom_programa"), "opcion", "opcionchec")
            Prog = Nothing
        Next
        TotalHijos = Nodo.Nodes.Count
        Return TotalHijos
    End Function

    ''' <summary>
    ''' Shows the count of users whose usuario_activo is 'N'. For example, 3 such rows give
    ''' "Inhabilitados: 3", and none gives the prefix alone.
    ''' </summary>
    Private Sub UsuariosInhabilitados()
        Dim strUsuariosInhabilitados As String = "SELECT * FROM SEG_USUARIO WHERE usuario_activo='N' ORDER BY Nom_Usuario"
        lblOtorgandoPermiso.Text = ""
        Dim dtUsuariosInhabilitados As DataTable = SqlS.f_dtDataTable(strUsuariosInhabilitados, g_strConexion)
        If dtUsuariosInhabilitados.Rows.Count = 0 Then
            lblUsuariosInhabilitados.Text = "Inhabilitados: "
        Else
            lblUsuariosInhabilitados.Text = "Inhabilitados: " & CStr(dtUsuariosInhabilitados.Rows.Count)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch. It clears the nodes, the grid and the counters, then adds a
    ''' root node per active user, keyed by ide_usuario and shown in upper case, each with the
    ''' program list under it. When there are no active users it exits early, so the inactive count
    ''' and module count stay as bare prefixes.
    ''' </summary>
    Friend Sub LlenarUsuario()
        Dim dtUsuario As DataTable
        Dim NodoUsuario As TreeNode
        Dim strUsuario As String
        Dim Usuario As DataRow
        Dim TotalHijos As Integer = 0
        tvwUsuario.Nodes.Clear()
        dgvPermiso.RowCount = 0
        lblUsuarios.Text = "Usuarios: "
        lblUsuariosInhabilitados.Text = "Inhabilitados: "
        stbProgramas.Text = "Módulos: "
        On Error GoTo L0
        strUsuario = "SELECT * FROM SEG_USUARIO WHERE usuario_activo='S' ORDER BY Nom_Usuario"
        lblOtorgandoPermiso.Text = ""
        dtUsuario = SqlS.f_dtDataTable(strUsuario, g_strConexion)
        If dtUsuario.Rows.Count = 0 Then Exit Sub

        For I As Integer = 0 To dtUsuario.Rows.Count - 1
            Usuario = dtUsuario.Rows(I)

            NodoUsuario = tvwUsuario.Nodes.Add(Usuario.Item("ide_usuario"), Usuario.Item("nom_usuario").ToString.ToUpper)
            ' The user named SYS gets its own icons and a dark red colour; ActivarBarra also locks
            ' that user's commands by the same upper-case name.
            If Usuario.Item("nom_usuario").ToString.ToUpper = "SYS" Then
                NodoUsuario.ImageKey = "sys"
                NodoUsuario.SelectedImageKey = "syschec"
                NodoUsuario.ForeColor = Color.DarkRed
            Else
                NodoUsuario.ImageKey = "usuario"
                NodoUsuario.SelectedImageKey = "usuariochec"
            End If
            ' TotalHijos is overwritten for each user, so it ends as the last user's child count.
            ' Since every user gets the same list, that equals the number of programs.
            TotalHijos = LlenarPrograma(NodoUsuario)
            If DirectCast(chkExpandir, CheckBox).Checked Then
                tvwUsuario.ExpandAll()
            End If

            tvwUsuario.Focus()
            Usuario = Nothing
        Next
        lblUsuarios.Text = "Usuarios: " & tvwUsuario.Nodes.Count
        UsuariosInhabilitados()
        stbProgramas.Text = "Módulos: " & CStr(TotalHijos)
L0:
        If pg.f_blnError Then
        End If

    End Sub

    ''' <summary>
    ''' Copies a header checkbox's state into every row of one column and saves each row. An empty
    ''' grid just unchecks the box; that raises CheckedChanged again, which returns at once because
    ''' the box is already unchecked. The Indeterminate exit matters because
    ''' VerificarPermisosChequeados can move a box from Unchecked to Indeterminate. That makes
    ''' Checked True and raises CheckedChanged, and without the exit every row would be overwritten
    ''' with True.
    ''' </summary>
    Private Sub ChequearCeldaDgv(xDgv As DataGridView, ColumnaChequear As Integer, chk As CheckBox)
        If xDgv.RowCount = 0 Then
            If chk.Checked Then
                chk.Checked = False
            End If
            Exit Sub
        End If
        If chk.CheckState = CheckState.Indeterminate Then
            Exit Sub
        End If
        Dim I As Int32 = 0
        pgb.Value = 0
        ' The bar runs from 0 up to RowCount - 1 during the loop and goes back to 0 at the end.
        pgb.Maximum = xDgv.RowCount
        With xDgv
            For I = 0 To .RowCount - 1

                .Rows(I).Cells(ColumnaChequear).Value = chk.Checked
                ' GuardarPermisos applies VerificarPermiso first, so a bulk change can also change
                ' other columns of the row before it is written.
                GuardarPermisos(I, ColumnaChequear)
                pgb.Value = I
            Next
        End With
        ' Setting insert, update or delete to True forces per_select on in each row, so the select
        ' header is recounted afterwards.
        If ColumnaChequear >= m_IndexInsert And ColumnaChequear <= m_IndexDelete Then
            VerificarPermisosChequeados(m_IndexSelect)
        End If
        pgb.Value = 0
    End Sub

    ''' <summary>
    ''' Sets one header box from how many cells in its column are True. All of them give Checked,
    ''' none give Unchecked, and any other count gives Indeterminate; for example, 2 of 5 gives
    ''' Indeterminate. With an empty grid, 0 equals RowCount, so the box is set to Checked.
    ''' ChequearCeldaDgv, raised by that change, then unchecks it again. A column index outside 3 to
    ''' 6 matches no case and changes nothing. A change between Checked and Unchecked raises
    ''' CheckedChanged, which rewrites and saves the whole column with the values it already holds.
    ''' </summary>
    Private Sub VerificarPermisosChequeados(ColumnIndex As Integer)
        Dim I As Int32
        Dim CeldasMarcadas As Integer
        With dgvPermiso
            For I = 0 To .RowCount - 1
                If .Rows(I).Cells(ColumnIndex).Value = True Then
                    CeldasMarcadas += 1
                End If
            Next
        End With
        If CeldasMarcadas = dgvPermiso.RowCount Then
            Select Case ColumnIndex
                Case m_IndexSelect
                    chkSeleccionarSelect.CheckState = CheckState.Checked
                Case m_IndexInsert
                    chkSeleccionarInsert.CheckState = CheckState.Checked
                Case m_IndexUpdate
                    chkSeleccionarUpdate.CheckState = CheckState.Checked
                Case m_IndexDelete
                    chkSeleccionarDelete.CheckState = CheckState.Checked
            End Select
        ElseIf CeldasMarcadas = 0 Then
            Select Case ColumnIndex
                Case m_IndexSelect
                    chkSeleccionarSelect.CheckState = CheckState.Unchecked
                Case m_IndexInsert
                    chkSeleccionarInsert.CheckState = CheckState.Unchecked
                Case m_IndexUpdate
                    chkSeleccionarUpdate.CheckState = CheckState.Unchecked
                Case m_IndexDelete
                    chkSeleccionarDelete.CheckState = CheckState.Unchecked
            End Select
        Else
            Select Case ColumnIndex
                Case m_IndexSelect
                    chkSeleccionarSelect.CheckState = CheckState.Indeterminate
                Case m_IndexInsert
                    chkSeleccionarInsert.CheckState = CheckState.Indeterminate
                Case m_IndexUpdate
                    chkSeleccionarUpdate.CheckState = CheckState.Indeterminate
                Case m_IndexDelete
                    chkSeleccionarDelete.CheckState = CheckState.Indeterminate
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Nodo is a program node, so its Name is ide_programa. The method also reads the parent of
    ''' tvwUsuario.SelectedNode as the user, so it relies on Nodo being the selected node. Each
    ''' option gets a new last row, and PermisoUsuario fills that row's flags before the next row is
    ''' added. After all rows exist, the four header boxes are recounted.
    ''' </summary>
    Private Sub LlenarOpcion(ByVal Nodo As TreeNode)
        Dim dtOpcion As DataTable = SqlS.f_dtDataTable("SELECT * FROM seg_opcion " & _
                                                       "WHERE ide_programa =" & _
                                                        Nodo.Name & _
                                                        " ORDER BY nom_opcion ", g_strConexion)
        Dim Opcion As DataRow
        dgvPermiso.RowCount = 0
        For I As Integer = 0 To dtOpcion.Rows.Count - 1
            Opcion = dtOpcion.Rows(I)
            dgvPermiso.Rows.Add()
            dgvPermiso.Rows(dgvPermiso.RowCount - 1).Cells("ide_opcion").Value = Opcion.Item("ide_opcion")
            dgvPermiso.Rows(dgvPermiso.RowCount - 1).Cells("ide_usuario").Value = tvwUsuario.SelectedNode.Parent.Name
            dgvPermiso.Rows(dgvPermiso.RowCount - 1).Cells("nom_opcion").Value = Opcion.Item("nom_opcion")
            PermisoUsuario()
            Opcion = Nothing
        Next
        pg.dtCerrar(dtOpcion)
        VerificarPermisosChequeados(3)
        VerificarPermisosChequeados(4)
        VerificarPermisosChequeados(5)
        VerificarPermisosChequeados(6)
    End Sub

    ''' <summary>
    ''' Fills the flags of the grid's last row only, from the SEG_PERMISO row for that option and
    ''' the selected program's user. A stored 'S' becomes True and any other value becomes False.
    ''' When no permission row exists, all four flags are False, and the first save later inserts
    ''' that row.
    ''' </summary>
    Private Sub PermisoUsuario()
        With dgvPermiso
            Dim dtPermiso As DataTable = SqlS.f_dtDataTable("SELECT * FROM SEG_PERMISO " & _
                                                            "WHERE Ide_Opcion =" & .Rows(.RowCount - 1).Cells("Ide_Opcion").Value & _
                                                            " AND " & _
                                                            "Ide_Usuario = " & tvwUsuario.SelectedNode.Parent.Name, g_strConexion)
            If dtPermiso.Rows.Count > 0 Then
                .Rows(.RowCount - 1).Cells("per_select").Value = IIf(dtPermiso.Rows(0).Item("per_select") = "S", True, False)
                .Rows(.RowCount - 1).Cells("per_insert").Value = IIf(dtPermiso.Rows(0).Item("per_insert") = "S", True, False)
                .Rows(.RowCount - 1).Cells("per_update").Value = IIf(dtPermiso.Rows(0).Item("per_update") = "S", True, False)
                .Rows(.RowCount - 1).Cells("per_delete").Value = IIf(dtPermiso.Rows(0).Item("per_delete") = "S", True, False)
            Else
                .Rows(.RowCount - 1).Cells("per_select").Value = False
                .Rows(.RowCount - 1).Cells("per_insert").Value = False
                .Rows(.RowCount - 1).Cells("per_update").Value = False
                .Rows(.RowCount - 1).Cells("per_delete").Value = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' A user node (level 0) clears the grid and enables the user commands. A program node (level
    ''' 1) loads its options and shows the program name as the one being granted. The adm_usuario
    ''' flag is then read for the user behind the node.
    ''' </summary>
    Private Sub tvwUsuario_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvwUsuario.AfterSelect
        lblOtorgandoPermiso.Text = ""
        Select Case e.Node.Level
            Case 0
                dgvPermiso.RowCount = 0
                mdiMenu.tsbEliminar.Enabled = True
                mdiMenu.tsbModificar.Enabled = True
                mdiMenu.tsbDesactivarUsuario.Enabled = True
                DirectCast(chkAdministrador, CheckBox).Enabled = True
            Case 1
                LlenarOpcion(e.Node)
                lblOtorgandoPermiso.Text = tvwUsuario.SelectedNode.Text.ToUpper
                mdiMenu.tsbEliminar.Enabled = False
                mdiMenu.tsbModificar.Enabled = False
                mdiMenu.tsbDesactivarUsuario.Enabled = False
                DirectCast(chkAdministrador, CheckBox).Enabled = False
        End Select
        On Error GoTo L0
        If tvwUsuario.SelectedNode IsNot Nothing Then
            ' A program node (level 1) shows the flag of its user (the parent node).
            Dim dtAdmin As DataTable = SqlS.f_dtDataTable("SELECT adm_usuario FROM seg_usuario " & _
                                                          "WHERE ide_usuario =" & If(e.Node.Level = 1, e.Node.Parent, e.Node).Name, g_strConexion)
            If dtAdmin.Rows.Count > 0 Then
                ' Changing CheckState raises chkAdministrador_CheckStateChanged, which writes
                ' adm_usuario for the same user. When the value read equals the box, no event and
                ' no write happen.
                DirectCast(chkAdministrador, CheckBox).CheckState = IIf(dtAdmin.Rows(0).Item("adm_usuario") = "S", CheckState.Checked, CheckState.Unchecked)
            End If
        End If
        ' A non-zero RowCount counts as True. On an empty grid the header boxes are unchecked, and
        ' each handler raised by that returns early because there are no rows.
        If dgvPermiso.RowCount Then
            stbTotalRegistros.Text = "Opciones: " & FormatNumber(dgvPermiso.RowCount, 0)
        Else
            stbTotalRegistros.Text = ""
            stbRegistroXdeY.Text = ""
            DirectCast(chkSeleccionarSelect, CheckBox).Checked = False
            DirectCast(chkSeleccionarInsert, CheckBox).Checked = False
            DirectCast(chkSeleccionarUpdate, CheckBox).Checked = False
            DirectCast(chkSeleccionarDelete, CheckBox).Checked = False
        End If

        ' ActivarBarra enables modify, delete and deactivate for any selected node. The block
        ' after it must stay after it, or a program node would get those user commands back.
        ActivarBarra()
        If e.Node.Level = 1 Then
            tsmModificarContextual.Enabled = False
            tsmEliminarContextual.Enabled = False
            tsmDesactivarUsuarioContextual.Enabled = False
            mdiMenu.tsbDesactivarUsuario.Enabled = False

            With ts
                .Items("tsbModificar").Enabled = False
                .Items("tsbEliminar").Enabled = False
                .Items("tsbDesactivarUsuario").Enabled = False
            End With
            With tsmRegistro
                .DropDownItems("tsmModificar").Enabled = False
                .DropDownItems("tsmEliminar").Enabled = False
                .DropDownItems("tsmDesactivarUsuario").Enabled = False
            End With
            DirectCast(chkAdministrador, CheckBox).Enabled = False
        End If
L0:
        If pg.f_blnError Then
        End If
    End Sub

    ''' <summary>
    ''' Keeps each row's flags consistent. Clearing per_select clears the other three flags, and any
    ''' of insert, update or delete set to True turns per_select back on. The clearing runs first:
    ''' with per_select just unticked and insert True, insert is cleared and select stays off.
    ''' Ticking update on a row with select off first sets update, then select.
    ''' </summary>
    Private Sub VerificarPermiso(RowIndex As Int32, ColumnKey As String)
        With dgvPermiso.Rows(RowIndex)
            If ColumnKey = "per_select" And .Cells("per_select").Value = False Then
                .Cells("per_insert").Value = False
                .Cells("per_update").Value = False
                .Cells("per_delete").Value = False
            End If
            If .Cells("per_insert").Value = True Or .Cells("per_update").Value = True Or .Cells("per_delete").Value = True Then
                .Cells("per_select").Value = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Gives the five tlp2 columns absolute widths that copy the grid's option and flag columns, so
    ''' the header controls in tlp2 sit above the matching grid columns. The first column is 30
    ''' wider than nom_opcion.
    ''' </summary>
    Private Sub CuadraTamañoCeldaTablelayoPanel()
        On Error Resume Next
        Dim AnchoColumna1 As Int32 = dgvPermiso.Columns("nom_opcion").Width
        Dim AnchoColumna2 As Int32 = dgvPermiso.Columns("per_select").Width
        Dim AnchoColumna3 As Int32 = dgvPermiso.Columns("per_insert").Width
        Dim AnchoColumna4 As Int32 = dgvPermiso.Columns("per_update").Width
        Dim AnchoColumna5 As Int32 = dgvPermiso.Columns("per_delete").Width
        If tlp2.ColumnStyles(0).SizeType <> SizeType.Absolute Then tlp2.ColumnStyles(0).SizeType = SizeType.Absolute
        If tlp2.ColumnStyles(1).SizeType <> SizeType.Absolute Then tlp2.ColumnStyles(1).SizeType = SizeType.Absolute
        If tlp2.ColumnStyles(2).SizeType <> SizeType.Absolute Then tlp2.ColumnStyles(2).SizeType = SizeType.Absolute
        If tlp2.ColumnStyles(3).SizeType <> SizeType.Absolute Then tlp2.ColumnStyles(3).SizeType = SizeType.Absolute
        If tlp2.ColumnStyles(4).SizeType <> SizeType.Absolute Then tlp2.ColumnStyles(4).SizeType = SizeType.Absolute
        tlp2.ColumnStyles(0).Width = AnchoColumna1 + 30
        tlp2.ColumnStyles(1).Width = AnchoColumna2
        tlp2.ColumnStyles(2).Width = AnchoColumna3
        tlp2.ColumnStyles(3).Width = AnchoColumna4
        tlp2.ColumnStyles(4).Width = AnchoColumna5
        On Error GoTo 0
        Err.Clear() ' a missing column (while the designer builds the grid) is no error to report later
    End Sub
    Private Sub dgvPermiso_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvPermiso.ColumnWidthChanged
        ' Keeps tlp2 aligned whenever the user resizes a grid column.
        CuadraTamañoCeldaTablelayoPanel()
    End Sub
    Private Sub dgvPermiso_CurrentCellDirtyStateChanged(sender As Object, _
                                                        e As System.EventArgs) Handles dgvPermiso.CurrentCellDirtyStateChanged, dgvPermiso.CellContentClick
        ' Mono's grid never reports a dirty cell, so a click on a box (CellContentClick) saves too.
        With dgvPermiso
            ' Committing the edit makes the cell's Value hold the new checkbox state before
            ' GuardarPermisos reads it; without it the old value would be saved.
            If .IsCurrentCellDirty OrElse .IsCurrentCellInEditMode Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With
        ' Only the four flag columns are saved; a click on the option name just recounts, which
        ' changes no header.
        If dgvPermiso.CurrentCell.ColumnIndex >= m_IndexSelect And dgvPermiso.CurrentCell.ColumnIndex <= m_IndexDelete Then
            GuardarPermisos(dgvPermiso.CurrentCell.RowIndex, dgvPermiso.CurrentCell.ColumnIndex)
        End If
        VerificarPermisosChequeados(dgvPermiso.CurrentCell.ColumnIndex)
    End Sub
    Private Sub tsmNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsmNuevo.Click, tsmNuevoContextual.Click
        ' Opens the registration dialog; this handler does not reload the tree afterwards.
        frmUsuarioRegistro.ShowDialog()
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click, tsmModificarContextual.Click
        ' The selected root node's Name is ide_usuario. Both the current and the new text boxes
        ' start with the stored name and full name, so the dialog can compare them. If no row is
        ' found, the dialog opens with whatever its boxes already hold.
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM seg_usuario " & _
                                                 "WHERE ide_usuario =" & tvwUsuario.SelectedNode.Name, g_strConexion)
        With frmUsuarioModificar
            If dt.Rows.Count > 0 Then
                .m_strIde_Usuario = tvwUsuario.SelectedNode.Name
                .txtUsuario.Text = dt.Rows(0).Item("nom_usuario")
                .txtUsuarioNuevo.Text = dt.Rows(0).Item("nom_usuario")
                .txtNombreCompleto.Text = dt.Rows(0).Item("nom_completo")
                .txtNombreCompletoNuevo.Text = dt.Rows(0).Item("nom_completo")
            End If
            .ShowDialog()
        End With
        pg.dtCerrar(dt)
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiMenu.Close()
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click, tsmEliminarContextual.Click
        If tvwUsuario.SelectedNode.Text Is Nothing Then Exit Sub
        ' vbNo exits, so only an explicit Yes goes on to delete.
        If MsgBox("Desea elimina el usuario " & tvwUsuario.SelectedNode.Text.ToUpper & " seleccionado?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub
        On Error GoTo L0
        With tvwUsuario
            ' The permission rows are deleted before the user row, inside one transaction on cn.
            ' The tree node is removed only after Commit, so a failed delete leaves the node in
            ' place, and the error path hands g_Tran to SqlS.DeshacerTransaccion.
            g_Tran = cn.BeginTransaction
            SqlS.f_intSQL("DELETE FROM seg_permiso " & _
                          "WHERE ide_usuario =" & .SelectedNode.Name, cn, g_Tran)
            SqlS.f_intSQL("DELETE FROM seg_usuario " & _
                          "WHERE ide_usuario =" & .SelectedNode.Name, cn, g_Tran)
            g_Tran.Commit()
            .Nodes.Remove(.SelectedNode)
            lblUsuarios.Text = "Usuarios: " & tvwUsuario.Nodes.Count
            UsuariosInhabilitados()
        End With
L0:
        If pg.f_blnError Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click, tsmRefrescarContextual.Click
        ' Reloads the whole tree, which also resets the grid and the counters.
        LlenarUsuario()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enables toolbar, context menu and menu items from whether a node is selected. Items are found
    ''' by their exact names (Mono's item collections match keys with case).
    ''' </summary>
    Private Sub ActivarBarra()
        ' Each item is first given a default state, and the items that depend on the selection are
        ' then set again from blnNodoSeleccionado. The SYS user then has modify, delete,
        ' deactivate and the admin box turned off again.
        On Error GoTo L0
        Dim blnNodoSeleccionado As Boolean
        If tvwUsuario.SelectedNode Is Nothing Then
            blnNodoSeleccionado = False
        Else
            blnNodoSeleccionado = True
        End If
        With ts
            .Items("tsbNuevo").Enabled = True
            .Items("tsbDesactivarUsuario").Enabled = False
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = True

            .Items("tsbDesactivarUsuario").Enabled = blnNodoSeleccionado
            .Items("tsbModificar").Enabled = blnNodoSeleccionado
            .Items("tsbEliminar").Enabled = blnNodoSeleccionado
            .Items("tsbImprimir").Enabled = blnNodoSeleccionado
        End With
        tsmNuevoContextual.Enabled = True
        tsmDesactivarUsuarioContextual.Enabled = blnNodoSeleccionado
        tsmModificarContextual.Enabled = blnNodoSeleccionado
        tsmEliminarContextual.Enabled = blnNodoSeleccionado
        tsmRefrescarContextual.Enabled = True
        With tsmRegistro
            .DropDownItems("tsmNuevo").Enabled = True
            .DropDownItems("tsmDesactivarUsuario").Enabled = blnNodoSeleccionado
            .DropDownItems("tsmModificar").Enabled = blnNodoSeleccionado
            .DropDownItems("tsmEliminar").Enabled = blnNodoSeleccionado
            .DropDownItems("tsmRefrescar").Enabled = True
        End With
        ' The admin box is enabled whenever the tree has any node, even with nothing selected.
        DirectCast(chkAdministrador, CheckBox).Enabled = tvwUsuario.Nodes.Count > 0
        If Not blnNodoSeleccionado Then Exit Sub
        ' The check uses the selected node's text, so a program node is compared by its program
        ' name.
        If tvwUsuario.SelectedNode.Text.ToUpper = "sys".ToUpper Then
            With ts
                .Items("tsbModificar").Enabled = False
                .Items("tsbEliminar").Enabled = False
                .Items("tsbDesactivarUsuario").Enabled = False
            End With
            With tsmRegistro
                .DropDownItems("tsmModificar").Enabled = False
                .DropDownItems("tsmEliminar").Enabled = False
                .DropDownItems("tsmDesactivarUsuario").Enabled = False
            End With
            tsmModificarContextual.Enabled = False
            tsmEliminarContextual.Enabled = False
            tsmDesactivarUsuarioContextual.Enabled = False
            DirectCast(chkAdministrador, CheckBox).Enabled = False
        ElseIf Not blnNodoSeleccionado Then
            DirectCast(chkAdministrador, CheckBox).Enabled = False
        Else
            DirectCast(chkAdministrador, CheckBox).Enabled = True
        End If
L0:
        If pg.f_blnError Then
        End If
    End Sub
    Private Sub frmUsuario_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ts.Visible = True
        ' Showing the form always maximizes it inside the parent window.
        WindowState = FormWindowState.Maximized
        If m_blnMostrado Then
            ActivarBarra()
        End If
    End Sub

    ''' <summary>
    ''' Runs both on a user click and when AfterSelect loads the stored value, and in each case
    ''' writes adm_usuario for the user behind the selected node. For a program node that user is
    ''' the parent node. Any state other than Checked, including Indeterminate, stores 'N'.
    ''' </summary>
    Private Sub chkAdministrador_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkAdministrador.CheckStateChanged
        On Error GoTo L0
        If tvwUsuario.SelectedNode Is Nothing Then Exit Sub
        ' Each toggle of the admin flag is committed at once for the selected user.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("UPDATE seg_usuario SET adm_usuario ='" & _
                                               IIf(DirectCast(chkAdministrador, CheckBox).CheckState = CheckState.Checked, "S", "N") & "' " & _
                      "WHERE ide_usuario =" & If(tvwUsuario.SelectedNode.Level = 1, tvwUsuario.SelectedNode.Parent, tvwUsuario.SelectedNode).Name, cn, g_Tran)
        g_Tran.Commit()
L0:
        If pg.f_blnError Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Saves one grid row to seg_permiso. Rows without a user or option key are skipped.
    ''' VerificarPermiso runs before the SQL is built, so the stored flags already follow its rules.
    ''' When the UPDATE's returned count is 0, no row exists yet and one is inserted. For example, a
    ''' first tick of select for option 7 of user 2 updates nothing and then inserts
    ''' 'S','N','N','N','2','7'. Both statements run on cn without g_Tran.
    ''' </summary>
    Private Sub GuardarPermisos(Fila As Int32, Columna As Int32)
        On Error GoTo L0
        Dim intRegistros As Integer
        Dim strSQL As String = ""
        If String.IsNullOrEmpty(Convert.ToString(dgvPermiso.Columns(Columna).Name)) Then Exit Sub
        If String.IsNullOrEmpty(Convert.ToString(dgvPermiso.Rows(Fila).Cells("ide_usuario").Value)) Or _
           String.IsNullOrEmpty(Convert.ToString(dgvPermiso.Rows(Fila).Cells("Ide_Opcion").Value)) Then
            Exit Sub
        End If

        VerificarPermiso(Fila, dgvPermiso.Columns(Columna).Name)
        With dgvPermiso.Rows(Fila)
            strSQL = "UPDATE seg_permiso SET " & _
                     "per_select ='" & IIf(.Cells("per_select").Value, "S", "N") & "', " & _
                     "per_insert ='" & IIf(.Cells("per_insert").Value, "S", "N") & "', " & _
                     "per_update ='" & IIf(.Cells("per_update").Value, "S", "N") & "', " & _
                     "per_delete ='" & IIf(.Cells("per_delete").Value, "S", "N") & "' " & _
                    "WHERE ide_usuario =" & .Cells("ide_usuario").Value & " AND " & _
                          "ide_opcion =" & .Cells("ide_opcion").Value
            intRegistros = SqlS.f_intSQL(strSQL, cn)
            If intRegistros = 0 Then
                strSQL = "INSERT INTO seg_permiso(per_select, per_insert, per_update, per_delete, ide_usuario, Ide_Opcion) " & _
                         "VALUES('" & IIf(.Cells("per_select").Value, "S", "N") & "','" & _
                                   IIf(.Cells("per_insert").Value, "S", "N") & "','" & _
                                   IIf(.Cells("per_update").Value, "S", "N") & "','" & _
                                   IIf(.Cells("per_delete").Value, "S", "N") & "','" & _
                                   .Cells("ide_usuario").Value & "','" & _
                                   .Cells("Ide_Opcion").Value & "')"
                SqlS.f_intSQL(strSQL, cn)
            End If
        End With
L0:
        If pg.f_blnError Then
        End If
    End Sub

    Private Sub chkSeleccionarSelect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSeleccionarSelect.CheckedChanged
        ChequearCeldaDgv(dgvPermiso, m_IndexSelect, chkSeleccionarSelect)
        ' Turning select off for all rows also unchecks the other header boxes. Each of them
        ' raises its own handler and rewrites its column as False, matching what VerificarPermiso
        ' already set.
        If chkSeleccionarSelect.Checked = False And (chkSeleccionarInsert.Checked = True Or _
            chkSeleccionarUpdate.Checked = True Or chkSeleccionarDelete.Checked = True) Then
            chkSeleccionarInsert.Checked = False
            chkSeleccionarUpdate.Checked = False
            chkSeleccionarDelete.Checked = False
        End If
    End Sub

    Private Sub chkSeleccionarInsert_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSeleccionarInsert.CheckedChanged
        ChequearCeldaDgv(dgvPermiso, m_IndexInsert, chkSeleccionarInsert)
    End Sub

    Private Sub chkSeleccionarUpdate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSeleccionarUpdate.CheckedChanged
        ChequearCeldaDgv(dgvPermiso, m_IndexUpdate, chkSeleccionarUpdate)
    End Sub

    Private Sub chkSeleccionarDelete_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSeleccionarDelete.CheckedChanged
        ChequearCeldaDgv(dgvPermiso, m_IndexDelete, chkSeleccionarDelete)
    End Sub

    Private Sub dgvPermiso_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPermiso.CellEnter
        ' Shows a 1-based position; for example, row index 0 in a grid of 12 rows shows "Registro:
        ' 1 de 12".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvPermiso.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvPermiso.RowCount, 0)
    End Sub

    Private Sub dgvPermiso_Leave(sender As Object, e As System.EventArgs) Handles dgvPermiso.Leave
        stbRegistroXdeY.Text = ""
    End Sub
    Private Sub splitContainer1_SplitterMoved(sender As Object, e As System.Windows.Forms.SplitterEventArgs) Handles splitContainer1.SplitterMoved
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub splitContainer1_SplitterMoving(sender As Object, e As System.Windows.Forms.SplitterCancelEventArgs) Handles splitContainer1.SplitterMoving
        ' While the splitter is being dragged, the form caption shows the tree's current width and
        ' height.
        Cursor.Current = Cursors.NoMoveHoriz
        Me.Text = "W:" & tvwUsuario.Width & " H:" & tvwUsuario.Height
    End Sub
    Private Sub chkExpandir_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkExpandir.CheckedChanged
        With tvwUsuario
            ' With an empty tree the box only changes state; nothing is expanded or collapsed.
            If .Nodes.Count = 0 Then Exit Sub
            If DirectCast(chkExpandir, CheckBox).Checked Then
                .ExpandAll()
            Else
                .CollapseAll()
            End If
        End With
    End Sub

    Private Sub tsmDesactivarUsuario_Click(sender As System.Object, e As System.EventArgs) Handles tsmDesactivarUsuario.Click, tsmDesactivarUsuarioContextual.Click
        On Error GoTo L0
        With tvwUsuario
            ' The default button is No (Button2), so pressing Enter does not deactivate the user.
            If MessageBox.Show("Al desactivar el usuario «" & .SelectedNode.Text.ToUpper & "» ya no tendrá acceso a ninguno de los módulos." & vbNewLine & vbNewLine & "Desea continuar y desactivar el usuario de todas formas?",
                               g_strApp,
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Setting usuario_activo to 'N' takes the user out of LlenarUsuario's active list,
                ' so the node is removed from the tree and the inactive count is read again. This
                ' happens only after Commit succeeds.
                Dim strQ As String = "UPDATE seg_usuario SET usuario_activo='N' WHERE ide_usuario =" & .SelectedNode.Name
                g_Tran = cn.BeginTransaction
                SqlS.f_intSQL(strQ, cn, g_Tran)
                g_Tran.Commit()
                .Nodes.Remove(.SelectedNode)
                .Refresh()
                lblUsuarios.Text = "Usuarios: " & tvwUsuario.Nodes.Count
                UsuariosInhabilitados()
            End If
        End With
L0:
        If pg.f_blnError Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
End Class
