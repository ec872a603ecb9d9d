<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuario
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsuario))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblUsuariosInhabilitados = New System.Windows.Forms.Label()
        Me.lblUsuarios = New System.Windows.Forms.Label()
        Me.chkExpandir = New SySObjects.SySCheckBox()
        Me.tvwUsuario = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmNuevoContextual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDesactivarUsuarioContextual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificarContextual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminarContextual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRefrescarContextual = New System.Windows.Forms.ToolStripMenuItem()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOtorgandoPermiso = New System.Windows.Forms.Label()
        Me.chkSeleccionarSelect = New SySObjects.SySCheckBox()
        Me.dgvPermiso = New System.Windows.Forms.DataGridView()
        Me.ide_opcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ide_usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nom_opcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.per_select = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.per_insert = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.per_update = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.per_delete = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.chkSeleccionarInsert = New SySObjects.SySCheckBox()
        Me.chkSeleccionarUpdate = New SySObjects.SySCheckBox()
        Me.chkSeleccionarDelete = New SySObjects.SySCheckBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.tsmRegistro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDesactivarUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlp = New System.Windows.Forms.TableLayoutPanel()
        Me.chkAdministrador = New SySObjects.SySCheckBox()
        Me.sst = New System.Windows.Forms.StatusStrip()
        Me.pgb = New System.Windows.Forms.ToolStripProgressBar()
        Me.stbProgramas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbTotalRegistros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stbRegistroXdeY = New System.Windows.Forms.ToolStripStatusLabel()
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.tlp2.SuspendLayout()
        CType(Me.dgvPermiso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.tlp.SuspendLayout()
        Me.sst.SuspendLayout()
        Me.SuspendLayout()
        '
        'splitContainer1
        '
        Me.tlp.SetColumnSpan(Me.splitContainer1, 2)
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Location = New System.Drawing.Point(3, 25)
        Me.splitContainer1.Name = "splitContainer1"
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.splitContainer1.Panel1.Controls.Add(Me.lblUsuariosInhabilitados)
        Me.splitContainer1.Panel1.Controls.Add(Me.lblUsuarios)
        Me.splitContainer1.Panel1.Controls.Add(Me.chkExpandir)
        Me.splitContainer1.Panel1.Controls.Add(Me.tvwUsuario)
        Me.splitContainer1.Panel1MinSize = 140
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.Controls.Add(Me.tlp2)
        Me.splitContainer1.Size = New System.Drawing.Size(1018, 272)
        Me.splitContainer1.SplitterDistance = 260
        Me.splitContainer1.TabIndex = 4
        '
        'lblUsuariosInhabilitados
        '
        Me.lblUsuariosInhabilitados.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUsuariosInhabilitados.AutoSize = True
        Me.lblUsuariosInhabilitados.Location = New System.Drawing.Point(4, 252)
        Me.lblUsuariosInhabilitados.Name = "lblUsuariosInhabilitados"
        Me.lblUsuariosInhabilitados.Size = New System.Drawing.Size(69, 13)
        Me.lblUsuariosInhabilitados.TabIndex = 4
        Me.lblUsuariosInhabilitados.Text = "Inhabilitados:"
        '
        'lblUsuarios
        '
        Me.lblUsuarios.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUsuarios.AutoSize = True
        Me.lblUsuarios.Location = New System.Drawing.Point(4, 232)
        Me.lblUsuarios.Name = "lblUsuarios"
        Me.lblUsuarios.Size = New System.Drawing.Size(51, 13)
        Me.lblUsuarios.TabIndex = 4
        Me.lblUsuarios.Text = "Usuarios:"
        '
        'chkExpandir
        '
        Me.chkExpandir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkExpandir.AutoSize = True
        Me.chkExpandir.BackColor = System.Drawing.Color.Transparent
        Me.chkExpandir.Location = New System.Drawing.Point(165, 244)
        Me.chkExpandir.Name = "chkExpandir"
        Me.chkExpandir.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkExpandir.Size = New System.Drawing.Size(95, 17)
        Me.chkExpandir.TabIndex = 1
        Me.chkExpandir.Text = "Expan&dir Todo"
        Me.chkExpandir.UseVisualStyleBackColor = False
        '
        'tvwUsuario
        '
        Me.tvwUsuario.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwUsuario.ContextMenuStrip = Me.ContextMenuStrip1
        Me.tvwUsuario.FullRowSelect = True
        Me.tvwUsuario.HideSelection = False
        Me.tvwUsuario.HotTracking = True
        Me.tvwUsuario.ImageIndex = 0
        Me.tvwUsuario.ImageList = Me.img
        Me.tvwUsuario.ItemHeight = 18
        Me.tvwUsuario.Location = New System.Drawing.Point(4, 0)
        Me.tvwUsuario.Name = "tvwUsuario"
        Me.tvwUsuario.SelectedImageIndex = 1
        Me.tvwUsuario.Size = New System.Drawing.Size(256, 228)
        Me.tvwUsuario.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevoContextual, Me.tsmDesactivarUsuarioContextual, Me.ToolStripSeparator1, Me.tsmModificarContextual, Me.tsmEliminarContextual, Me.ToolStripSeparator2, Me.tsmRefrescarContextual})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 126)
        '
        'tsmNuevoContextual
        '
        Me.tsmNuevoContextual.Name = "tsmNuevoContextual"
        Me.tsmNuevoContextual.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevoContextual.Text = "&Nuevo"
        '
        'tsmDesactivarUsuarioContextual
        '
        Me.tsmDesactivarUsuarioContextual.Name = "tsmDesactivarUsuarioContextual"
        Me.tsmDesactivarUsuarioContextual.Size = New System.Drawing.Size(170, 22)
        Me.tsmDesactivarUsuarioContextual.Text = "&Inhabilitar Usuario"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificarContextual
        '
        Me.tsmModificarContextual.Name = "tsmModificarContextual"
        Me.tsmModificarContextual.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificarContextual.Text = "&Modificar"
        '
        'tsmEliminarContextual
        '
        Me.tsmEliminarContextual.Name = "tsmEliminarContextual"
        Me.tsmEliminarContextual.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminarContextual.Text = "&Eliminar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        '
        'tsmRefrescarContextual
        '
        Me.tsmRefrescarContextual.Name = "tsmRefrescarContextual"
        Me.tsmRefrescarContextual.Size = New System.Drawing.Size(170, 22)
        Me.tsmRefrescarContextual.Text = "&Refrescar"
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "sys")
        Me.img.Images.SetKeyName(1, "syschec")
        Me.img.Images.SetKeyName(2, "usuario")
        Me.img.Images.SetKeyName(3, "usuariochec")
        Me.img.Images.SetKeyName(4, "opcion")
        Me.img.Images.SetKeyName(5, "opcionchec")
        Me.img.Images.SetKeyName(6, "desactivar")
        '
        'tlp2
        '
        Me.tlp2.ColumnCount = 6
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 461.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.tlp2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp2.Controls.Add(Me.lblOtorgandoPermiso, 0, 0)
        Me.tlp2.Controls.Add(Me.chkSeleccionarSelect, 1, 0)
        Me.tlp2.Controls.Add(Me.dgvPermiso, 0, 1)
        Me.tlp2.Controls.Add(Me.chkSeleccionarInsert, 2, 0)
        Me.tlp2.Controls.Add(Me.chkSeleccionarUpdate, 3, 0)
        Me.tlp2.Controls.Add(Me.chkSeleccionarDelete, 4, 0)
        Me.tlp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp2.Location = New System.Drawing.Point(0, 0)
        Me.tlp2.Name = "tlp2"
        Me.tlp2.RowCount = 2
        Me.tlp2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.tlp2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp2.Size = New System.Drawing.Size(754, 272)
        Me.tlp2.TabIndex = 4
        '
        'lblOtorgandoPermiso
        '
        Me.lblOtorgandoPermiso.AutoSize = True
        Me.lblOtorgandoPermiso.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblOtorgandoPermiso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOtorgandoPermiso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOtorgandoPermiso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtorgandoPermiso.ForeColor = System.Drawing.Color.Navy
        Me.lblOtorgandoPermiso.Location = New System.Drawing.Point(3, 0)
        Me.lblOtorgandoPermiso.Name = "lblOtorgandoPermiso"
        Me.lblOtorgandoPermiso.Size = New System.Drawing.Size(455, 21)
        Me.lblOtorgandoPermiso.TabIndex = 0
        Me.lblOtorgandoPermiso.Text = "XxxxX"
        Me.lblOtorgandoPermiso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSeleccionarSelect
        '
        Me.chkSeleccionarSelect.AutoSize = True
        Me.chkSeleccionarSelect.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.chkSeleccionarSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeleccionarSelect.Location = New System.Drawing.Point(464, 3)
        Me.chkSeleccionarSelect.Name = "chkSeleccionarSelect"
        Me.chkSeleccionarSelect.Size = New System.Drawing.Size(54, 15)
        Me.chkSeleccionarSelect.TabIndex = 0
        Me.chkSeleccionarSelect.Text = "Todo"
        Me.chkSeleccionarSelect.UseVisualStyleBackColor = False
        '
        'dgvPermiso
        '
        Me.dgvPermiso.AllowUserToAddRows = False
        Me.dgvPermiso.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.dgvPermiso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPermiso.BackgroundColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.dgvPermiso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPermiso.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ide_opcion, Me.ide_usuario, Me.nom_opcion, Me.per_select, Me.per_insert, Me.per_update, Me.per_delete})
        Me.tlp2.SetColumnSpan(Me.dgvPermiso, 6)
        Me.dgvPermiso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPermiso.Location = New System.Drawing.Point(3, 24)
        Me.dgvPermiso.MultiSelect = False
        Me.dgvPermiso.Name = "dgvPermiso"
        Me.dgvPermiso.RowHeadersWidth = 24
        Me.dgvPermiso.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvPermiso.Size = New System.Drawing.Size(748, 245)
        Me.dgvPermiso.TabIndex = 3
        '
        'ide_opcion
        '
        Me.ide_opcion.HeaderText = "ide_opcion"
        Me.ide_opcion.Name = "ide_opcion"
        Me.ide_opcion.ReadOnly = True
        Me.ide_opcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_opcion.Visible = False
        '
        'ide_usuario
        '
        Me.ide_usuario.HeaderText = "ide_usuario"
        Me.ide_usuario.MinimumWidth = 2
        Me.ide_usuario.Name = "ide_usuario"
        Me.ide_usuario.ReadOnly = True
        Me.ide_usuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ide_usuario.Visible = False
        Me.ide_usuario.Width = 300
        '
        'nom_opcion
        '
        Me.nom_opcion.HeaderText = "Opción"
        Me.nom_opcion.Name = "nom_opcion"
        Me.nom_opcion.ReadOnly = True
        Me.nom_opcion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nom_opcion.Width = 380
        '
        'per_select
        '
        Me.per_select.HeaderText = "Seleccionar"
        Me.per_select.Name = "per_select"
        Me.per_select.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.per_select.Width = 80
        '
        'per_insert
        '
        Me.per_insert.HeaderText = "Insertar"
        Me.per_insert.Name = "per_insert"
        Me.per_insert.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.per_insert.Width = 80
        '
        'per_update
        '
        Me.per_update.HeaderText = "Actualizar"
        Me.per_update.Name = "per_update"
        Me.per_update.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.per_update.Width = 80
        '
        'per_delete
        '
        Me.per_delete.HeaderText = "Eliminar"
        Me.per_delete.Name = "per_delete"
        Me.per_delete.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.per_delete.Width = 80
        '
        'chkSeleccionarInsert
        '
        Me.chkSeleccionarInsert.AutoSize = True
        Me.chkSeleccionarInsert.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.chkSeleccionarInsert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeleccionarInsert.Location = New System.Drawing.Point(524, 3)
        Me.chkSeleccionarInsert.Name = "chkSeleccionarInsert"
        Me.chkSeleccionarInsert.Size = New System.Drawing.Size(74, 15)
        Me.chkSeleccionarInsert.TabIndex = 1
        Me.chkSeleccionarInsert.Text = "Todo"
        Me.chkSeleccionarInsert.UseVisualStyleBackColor = False
        '
        'chkSeleccionarUpdate
        '
        Me.chkSeleccionarUpdate.AutoSize = True
        Me.chkSeleccionarUpdate.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.chkSeleccionarUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeleccionarUpdate.Location = New System.Drawing.Point(604, 3)
        Me.chkSeleccionarUpdate.Name = "chkSeleccionarUpdate"
        Me.chkSeleccionarUpdate.Size = New System.Drawing.Size(74, 15)
        Me.chkSeleccionarUpdate.TabIndex = 2
        Me.chkSeleccionarUpdate.Text = "Todo"
        Me.chkSeleccionarUpdate.UseVisualStyleBackColor = False
        '
        'chkSeleccionarDelete
        '
        Me.chkSeleccionarDelete.AutoSize = True
        Me.chkSeleccionarDelete.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.chkSeleccionarDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeleccionarDelete.Location = New System.Drawing.Point(684, 3)
        Me.chkSeleccionarDelete.Name = "chkSeleccionarDelete"
        Me.chkSeleccionarDelete.Size = New System.Drawing.Size(74, 15)
        Me.chkSeleccionarDelete.TabIndex = 3
        Me.chkSeleccionarDelete.Text = "Todo"
        Me.chkSeleccionarDelete.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRegistro})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1024, 24)
        Me.MainMenu1.TabIndex = 17
        Me.MainMenu1.Visible = False
        '
        'tsmRegistro
        '
        Me.tsmRegistro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNuevo, Me.tsmDesactivarUsuario, Me.tsmSep2, Me.tsmModificar, Me.tsmEliminar, Me.tsmSep5, Me.tsmRefrescar, Me.tsmSep6, Me.tsmSalir})
        Me.tsmRegistro.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.tsmRegistro.Name = "tsmRegistro"
        Me.tsmRegistro.Size = New System.Drawing.Size(62, 20)
        Me.tsmRegistro.Text = "&Registro"
        '
        'tsmNuevo
        '
        Me.tsmNuevo.Name = "tsmNuevo"
        Me.tsmNuevo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmNuevo.Size = New System.Drawing.Size(170, 22)
        Me.tsmNuevo.Text = "&Nuevo"
        '
        'tsmDesactivarUsuario
        '
        Me.tsmDesactivarUsuario.Name = "tsmDesactivarUsuario"
        Me.tsmDesactivarUsuario.Size = New System.Drawing.Size(170, 22)
        Me.tsmDesactivarUsuario.Text = "&Inhabilitar Usuario"
        '
        'tsmSep2
        '
        Me.tsmSep2.Name = "tsmSep2"
        Me.tsmSep2.Size = New System.Drawing.Size(167, 6)
        '
        'tsmModificar
        '
        Me.tsmModificar.Name = "tsmModificar"
        Me.tsmModificar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.tsmModificar.Size = New System.Drawing.Size(170, 22)
        Me.tsmModificar.Text = "&Modificar"
        '
        'tsmEliminar
        '
        Me.tsmEliminar.Name = "tsmEliminar"
        Me.tsmEliminar.Size = New System.Drawing.Size(170, 22)
        Me.tsmEliminar.Text = "&Eliminar"
        '
        'tsmSep5
        '
        Me.tsmSep5.Name = "tsmSep5"
        Me.tsmSep5.Size = New System.Drawing.Size(167, 6)
        '
        'tsmRefrescar
        '
        Me.tsmRefrescar.Name = "tsmRefrescar"
        Me.tsmRefrescar.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmRefrescar.Size = New System.Drawing.Size(170, 22)
        Me.tsmRefrescar.Text = "&Refrescar"
        '
        'tsmSep6
        '
        Me.tsmSep6.Name = "tsmSep6"
        Me.tsmSep6.Size = New System.Drawing.Size(167, 6)
        '
        'tsmSalir
        '
        Me.tsmSalir.Name = "tsmSalir"
        Me.tsmSalir.Size = New System.Drawing.Size(170, 22)
        Me.tsmSalir.Text = "&Salir"
        '
        'tlp
        '
        Me.tlp.ColumnCount = 2
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp.Controls.Add(Me.chkAdministrador, 0, 0)
        Me.tlp.Controls.Add(Me.splitContainer1, 0, 1)
        Me.tlp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp.Location = New System.Drawing.Point(0, 0)
        Me.tlp.Name = "tlp"
        Me.tlp.RowCount = 2
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tlp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp.Size = New System.Drawing.Size(1024, 300)
        Me.tlp.TabIndex = 4
        '
        'chkAdministrador
        '
        Me.chkAdministrador.AutoSize = True
        Me.chkAdministrador.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tlp.SetColumnSpan(Me.chkAdministrador, 2)
        Me.chkAdministrador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAdministrador.Location = New System.Drawing.Point(3, 3)
        Me.chkAdministrador.Name = "chkAdministrador"
        Me.chkAdministrador.Size = New System.Drawing.Size(1018, 16)
        Me.chkAdministrador.TabIndex = 8
        Me.chkAdministrador.Text = "&Administrador"
        Me.chkAdministrador.UseVisualStyleBackColor = False
        '
        'sst
        '
        Me.sst.AutoSize = False
        Me.sst.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.sst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pgb, Me.stbProgramas, Me.stbTotalRegistros, Me.stbRegistroXdeY})
        Me.sst.Location = New System.Drawing.Point(0, 300)
        Me.sst.Name = "sst"
        Me.sst.Size = New System.Drawing.Size(1024, 20)
        Me.sst.TabIndex = 19
        Me.sst.Text = "StatusStrip1"
        '
        'pgb
        '
        Me.pgb.AutoSize = False
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(100, 14)
        '
        'stbProgramas
        '
        Me.stbProgramas.AutoSize = False
        Me.stbProgramas.Name = "stbProgramas"
        Me.stbProgramas.Size = New System.Drawing.Size(125, 15)
        Me.stbProgramas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbTotalRegistros
        '
        Me.stbTotalRegistros.AutoSize = False
        Me.stbTotalRegistros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbTotalRegistros.Name = "stbTotalRegistros"
        Me.stbTotalRegistros.Size = New System.Drawing.Size(178, 15)
        Me.stbTotalRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stbRegistroXdeY
        '
        Me.stbRegistroXdeY.AutoSize = False
        Me.stbRegistroXdeY.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbRegistroXdeY.Name = "stbRegistroXdeY"
        Me.stbRegistroXdeY.Size = New System.Drawing.Size(183, 15)
        Me.stbRegistroXdeY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUsuario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 320)
        Me.Controls.Add(Me.tlp)
        Me.Controls.Add(Me.sst)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUsuario"
        Me.Text = "Usuarios"
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel1.PerformLayout()
        Me.splitContainer1.Panel2.ResumeLayout(False)
        Me.splitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.tlp2.ResumeLayout(False)
        Me.tlp2.PerformLayout()
        CType(Me.dgvPermiso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.tlp.ResumeLayout(False)
        Me.tlp.PerformLayout()
        Me.sst.ResumeLayout(False)
        Me.sst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvwUsuario As System.Windows.Forms.TreeView
    Friend WithEvents dgvPermiso As System.Windows.Forms.DataGridView
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents tsmRegistro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNuevo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSep6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkAdministrador As SySObjects.SySCheckBox
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sst As System.Windows.Forms.StatusStrip
    Friend WithEvents pgb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stbTotalRegistros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stbRegistroXdeY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblOtorgandoPermiso As System.Windows.Forms.Label
    Friend WithEvents chkSeleccionarSelect As SySObjects.SySCheckBox
    Friend WithEvents chkSeleccionarInsert As SySObjects.SySCheckBox
    Friend WithEvents chkSeleccionarUpdate As SySObjects.SySCheckBox
    Friend WithEvents chkSeleccionarDelete As SySObjects.SySCheckBox
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents chkExpandir As SySObjects.SySCheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmNuevoContextual As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tsmModificarContextual As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tsmEliminarContextual As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRefrescarContextual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUsuarios As System.Windows.Forms.Label
    Friend WithEvents stbProgramas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmDesactivarUsuarioContextual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDesactivarUsuario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUsuariosInhabilitados As System.Windows.Forms.Label
    Friend WithEvents ide_opcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_opcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents per_select As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents per_insert As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents per_update As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents per_delete As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
