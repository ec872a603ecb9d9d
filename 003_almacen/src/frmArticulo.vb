''' <summary>
''' Article catalogue screen: it searches view_alm_articulo by name or code, optionally within a
''' subgroup, shows the results in a grid and colours each row by how many days remain until its
''' expiry date. It also opens frmArticuloRegistro to create or edit an article, deletes the
''' selected article inside a transaction, and prints a Crystal report. While the form is active it
''' adds its own buttons to the shared toolbar mdlVariable.ts and removes them again when it
''' deactivates. Each toolbar button and its menu item share one handler. Permissions are rechecked
''' through SqlS.f_Permiso and f_ActBarraGeneral after most actions, and the form closes when the
''' select permission comes back False. The query from the last search is kept in m_strSQL and
''' reused for printing, so the report matches the grid.
''' </summary>
Public Class frmArticulo
    ''' <summary>
    ''' Row index passed to Rows.RemoveAt after a successful delete.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Set only at the end of Shown, so Activated skips its permission recheck on the first
    ''' activation, which happens before Shown, and runs it on every later one.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Last SELECT built by BuscarArticulo; tsmImprimir_Click runs it again as the report's data
    ''' source.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Report-style selection text built next to m_strSQL; it uses * as the wildcard where the SQL
    ''' uses %, and is emptied when the search box is blank.
    ''' </summary>
    Private m_strReporte As String
    ''' <summary>
    ''' Holds the button VisibleMenu created most recently, then is re-pointed at tsbBuscar. Resize
    ''' and tsmBuscar_Click read and set its Checked state as the search-panel toggle.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator


    ''' <summary>
    ''' Fills the group combo from alm_grupo, showing each item as "code -&gt; name" with cod_grupo
    ''' as the item's value.
    ''' </summary>
    Sub New()
        ' InitializeComponent() constituye una llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Add cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", Me.cbogrupo, mdlVariable.g_strConexion, -1)
        ' A blank first subgroup entry lets cboSubgrupo.Text be empty, and BuscarArticulo reads an
        ' empty Text as "no subgroup filter".
        Me.cboSubgrupo.Items.Insert(0, New ItemData("", ""))
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, for example
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string, so
    ''' grid cells can be passed directly.
    ''' </summary>
    Private Function EscaparSQL(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Takes this form's buttons off the shared toolbar so the next active child form can install
    ''' its own; Activated puts them back.
    ''' </summary>
    Private Sub frmArticulo_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' The shared toolbar is made visible and rebuilt on each activation, because Deactivate
    ''' disposes the buttons every time focus leaves.
    ''' </summary>
    Private Sub frmArticulo_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        mdlVariable.ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            ' f_Permiso's result goes to f_ActBarraGeneral together with the toolbar, menu and
            ' grid; a False PermisoSelect on what it returns closes the form.
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmArticulo_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' A missing image key must not stop the load, so errors are ignored for this lookup only,
        ' and normal handling is restored before the grid is set up.
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images.Item("Buscar")
        On Error GoTo 0
        With Me.dgvArticulo
            ' Only the designer's columns are shown once BuscarArticulo binds a DataSource; later
            ' code reads cells by those column names, such as cod_articulo and fec_vencimiento.
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' With True it adds, in order, Nuevo, a separator, Modificar, Eliminar, a separator, Buscar, a
    ''' separator, Imprimir, a separator and Cerrar. Each item gets a fixed name so the False branch
    ''' can find it again and dispose it. Errors are ignored, so a missing image or an item that is
    ''' already gone does not stop the remaining steps.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        On Error Resume Next
        With mdlVariable.ts
            If Visible Then
                tsb = New ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                ' The toolbar button is routed to the same handler as the menu item, so both paths
                ' share permission checks and behaviour.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")
                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")

                tsb = New ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images.Item("buscar")
                ' The Buscar toggle starts in step with the current visibility of the search panel
                ' grp.
                tsb.Checked = Me.grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images.Item("buscar")

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
                ' The last button created is Cerrar, so tsb is pointed back at tsbBuscar; without
                ' this, Resize would read Cerrar's Checked state.
                tsb = CType(.Items.Item("tsbBuscar"), ToolStripButton)

            Else
                ' Items are looked up by the names given above, and disposing each one takes it
                ' off the shared strip, so the next activation does not add duplicates.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()

                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()

                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep3").Dispose()

                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()

                .Items.Item("tsbCerrar").Dispose()
            End If
            ' The Salir menu image is set on both branches.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With
    End Sub

    ''' <summary>
    ''' Centres the search panel at the top, for example client width 1000 and panel width 400 give
    ''' Left = 500 - 200 = 300. The panel is hidden first and shown again only when the Buscar
    ''' toggle is checked. Errors are ignored, for example while tsb is not yet set.
    ''' </summary>
    Public Sub frmArticulo_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With Me.grp
            .Top = 4
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        ' Unchecked: the grid fills the client area with 4-pixel margins. Checked: the grid sits 4
        ' pixels below the panel, for example client height 600 and panel height 120 give Top 128
        ' and Height 472.
        If Not tsb.Checked Then
            With Me.dgvArticulo
                .Top = 4
                .Height = Me.ClientRectangle.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        Else
            Me.grp.Visible = True
            With Me.dgvArticulo
                .Top = Me.grp.Top + Me.grp.Height + 4
                .Height = Me.ClientRectangle.Height - Me.grp.Height - 8
                .Width = Me.ClientRectangle.Width - 8
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds one of four queries. With no subgroup, a name search matches anywhere in the name
    ''' ('%text%') and a code search matches from the start ('text%'). With a subgroup, both match
    ''' from the start and add cod_subgrupo equal to the selected item's value. If neither radio
    ''' button is checked, no WHERE clause is added and every row is returned.
    ''' </summary>
    Public Sub BuscarArticulo()
        m_strSQL = "SELECT * FROM view_alm_articulo "
        If Me.cboSubgrupo.Text = "" Then

            If Me.rbtArticulo.Checked = True Then
                ' For example "tor" gives WHERE nom_articulo LIKE '%tor%' ordered by name; an
                ' empty box gives '%%', which matches every row.
                m_strSQL &= "WHERE nom_articulo LIKE '%" & EscaparSQL(Me.txtArticulo.Text) & "%'" & "ORDER BY nom_articulo "

                If Me.txtArticulo.Text = "" Then
                    m_strReporte = ""
                Else
                    ' The raw text is used here, not EscaparSQL, and * replaces the SQL %
                    ' wildcard.
                    m_strReporte = "{view_alm_articulo.nom_articulo} LIKE '" & Me.txtArticulo.Text & "*'"
                End If

            ElseIf Me.rbtCodigo.Checked = True Then
                m_strSQL &= "WHERE cod_articulo LIKE '" & EscaparSQL(Me.txtCodigo.Text) & "%'" & "ORDER BY nom_articulo"

                If Me.txtCodigo.Text = "" Then
                    m_strReporte = ""
                Else
                    m_strReporte = "{view_alm_articulo.cod_articulo} LIKE '" & Me.txtCodigo.Text & "*'"
                End If
            End If
        Else
            If Me.rbtArticulo.Checked = True Then
                ' The subgroup value is read late-bound through itemdata on the selected combo
                ' item, the same way cbogrupo_SelectedIndexChanged reads the group code.
                m_strSQL &= "WHERE nom_articulo LIKE '" & EscaparSQL(Me.txtArticulo.Text) & "%' and cod_subgrupo='" & EscaparSQL(Me.cboSubgrupo.Items.Item(Me.cboSubgrupo.SelectedIndex).itemdata) & "' " & "ORDER BY nom_articulo "

                If Me.txtArticulo.Text = "" Then
                    m_strReporte = ""
                Else
                    m_strReporte = "{view_alm_articulo.nom_articulo} LIKE '" & Me.txtArticulo.Text & "*'"
                End If

            ElseIf Me.rbtCodigo.Checked = True Then
                m_strSQL &= "WHERE cod_articulo LIKE '" & EscaparSQL(Me.txtCodigo.Text) & "%' and cod_subgrupo='" & EscaparSQL(Me.cboSubgrupo.Items.Item(Me.cboSubgrupo.SelectedIndex).itemdata) & "' " & "ORDER BY nom_articulo"

                If Me.txtCodigo.Text = "" Then
                    m_strReporte = ""
                Else
                    m_strReporte = "{view_alm_articulo.cod_articulo} LIKE '" & Me.txtCodigo.Text & "*'"
                End If
            End If
        End If

        With Me.dgvArticulo
            ' DataMember must match the table name passed to f_dsDataSet, or the grid binds to
            ' nothing.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "view_alm_articulo", mdlVariable.cn, Nothing)
            .DataMember = "view_alm_articulo"
            .Refresh()

        End With
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Public Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        ' Rows with a null or non-date fec_vencimiento are skipped, so CDate only sees dates and
        ' the permission check below still runs.
        On Error GoTo L0
        ' Rows are coloured by the days from Now to fec_vencimiento. At 20 days or fewer,
        ' including dates already past, rows keep the default colour. From 21 to 40 days they turn
        ' yellow, and above 40 they turn green-yellow. For example, an expiry 30 days ahead gives
        ' yellow.
        Me.BuscarArticulo()
        For q As Integer = 0 To Me.dgvArticulo.Rows.Count - 1
            If Not IsDate(Me.dgvArticulo.Rows(q).Cells.Item("fec_vencimiento").Value) Then Continue For
            Dim Mes As Integer = Month(CDate(Me.dgvArticulo.Rows(q).Cells.Item("fec_vencimiento").Value))
            Dim año As Integer = Year(CDate(Me.dgvArticulo.Rows(q).Cells.Item("fec_vencimiento").Value))
            ' DateDiff with DateInterval.Day counts calendar-day boundaries crossed, so the time
            ' of day of Now does not change the band.
            Dim dias As Integer = DateDiff(DateInterval.Day, Now, CDate(Me.dgvArticulo.Rows(q).Cells.Item("fec_vencimiento").Value))
            If dias <= 20 Then
            ElseIf dias > 20 And dias <= 40 Then
                Me.dgvArticulo.Rows(q).DefaultCellStyle.BackColor = Color.Yellow
            Else
                Me.dgvArticulo.Rows(q).DefaultCellStyle.BackColor = Color.GreenYellow
            End If

            Mes = 0 : año = 0 : dias = 0
        Next

        ' Any runtime error above jumps to L0 and skips this recheck.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub ActivarObjetos()
        ' Each text box is passed to pg.ActDes together with the Checked state of its own radio
        ' button.
        pg.ActDes(Me.txtCodigo, Me.rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(Me.txtArticulo, Me.rbtArticulo.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtCodigo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ActivarObjetos()
    End Sub

    Private Sub rbtArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtArticulo.CheckedChanged
        ActivarObjetos()
    End Sub

    Public Sub frmArticulo_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The Buscar toggle is forced on, so the form always opens with the search panel visible.
        tsb = CType(mdlVariable.ts.Items.Item("tsbBuscar"), ToolStripButton)
        tsb.Checked = True

        ' Changing Checked does not raise Resize, so the layout is applied by calling the handler
        ' directly.
        frmArticulo_Resize(Me, New EventArgs())
        Me.txtArticulo.Focus()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized

        ' Set after the first permission check, so only later activations repeat it in Activated.
        m_blnMostrado = True
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Creating an article needs the insert permission; without it nothing opens.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoInsert = False Then
            Return
        End If

        ' This shared flag tells frmArticuloRegistro that the dialog is for a new record;
        ' tsmModificar_Click sets it to True.
        mdlVariable.g_blnEditando = False

        ' The default instance of frmArticuloRegistro is shown modally, so the select permission
        ' below is checked only after the dialog closes.
        With frmArticuloRegistro
            .ActiveControl = .txtCodigoArticuloServicio
            .ShowDialog()
        End With

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' The edit flag is set before any check, so it is already True even when the handler
        ' returns early.
        mdlVariable.g_blnEditando = True

        On Error GoTo L0
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Return
        End If

        ' The article is reloaded by the code of the grid's current row; when the grid has no
        ' current row, the resulting error jumps to L0.
        Dim dt_articulo As DataTable = f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & EscaparSQL(Me.dgvArticulo.Item("cod_articulo", Me.dgvArticulo.CurrentRow.Index).Value) & "'", g_strConexion)

        With frmArticuloRegistro
            If dt_articulo.Rows.Count > 0 Then
                pg.ActDes(.txtCodigoArticuloServicio, False, Nothing, "Vacio", "Vacio")
                .txtCodigoArticuloServicio.Text = dt_articulo.Rows(0).Item("cod_articulo")
                .txtArticuloServicio.Text = dt_articulo.Rows(0).Item("nom_articulo")
                ' Combos are matched by display text; group and subgroup are composed in the same
                ' "code -> name" form their combos show.
                f_intEncontrarCombo(.cboUnidadMedida, dt_articulo.Rows(0).Item("nom_unidad_medida"))
                f_intEncontrarCombo(.cboPresentacion, dt_articulo.Rows(0).Item("nom_presentacion"))
                f_intEncontrarCombo(.cboGrupo, dt_articulo.Rows(0).Item("cod_grupo") & " -> " & dt_articulo.Rows(0).Item("nom_grupo"))
                f_intEncontrarCombo(.cboSubgrupo, dt_articulo.Rows(0).Item("cod_subgrupo") & " -> " & dt_articulo.Rows(0).Item("nom_subgrupo"))
                f_intEncontrarCombo(.cboMarca, dt_articulo.Rows(0).Item("nom_marca"))
                f_intEncontrarCombo(.cboModelo, dt_articulo.Rows(0).Item("nom_modelo"))
                f_intEncontrarCombo(.cboReferencia, dt_articulo.Rows(0).Item("nom_referencia"))
                f_intEncontrarCombo(.cboLinea, dt_articulo.Rows(0).Item("nom_linea"))
                .txtTopeMinino.Text = dt_articulo.Rows(0).Item("top_minimo")
                .txtTopeMaximo.Text = dt_articulo.Rows(0).Item("top_maximo")
                .txtIVA.Text = (dt_articulo.Rows(0).Item("iva_articulo"))
                .txtICA.Text = (dt_articulo.Rows(0).Item("ica_articulo"))
                ' Net effect of the checks on con_devolutivo: C selects consumption, D selects
                ' returnable, S selects service, and any other value falls back to returnable from
                ' the first If/Else.
                If dt_articulo.Rows(0).Item("con_devolutivo") = "C" Then
                    .rbtTipoArticuloConsumo.Checked = True
                Else
                    .rbtTipoArticuloDevolutivo.Checked = True
                End If

                If dt_articulo.Rows(0).Item("con_devolutivo") = "S" Then
                    .rbtTipoServicio.Checked = True
                End If

                If dt_articulo.Rows(0).Item("con_devolutivo") = "C" Then
                    .rbtTipoArticuloConsumo.Checked = True
                End If

                If dt_articulo.Rows(0).Item("con_devolutivo") = "D" Then
                    .rbtTipoArticuloDevolutivo.Checked = True
                End If


                If dt_articulo.Rows(0).Item("maneja_serie") = "S" Then
                    .rbtManejaSerieSi.Checked = True
                Else
                    .rbtManejaSerieNo.Checked = True
                End If
                .txtcan_articuloDigitoSerie.Text = dt_articulo.Rows(0).Item("cantidad_digito_serie")
                .txtPrecio.Text = dt_articulo.Rows(0).Item("pre_articulo")
                .txtpreciocompra.Text = dt_articulo.Rows(0).Item("pre_articuloi")
                .txtprecio1.Text = dt_articulo.Rows(0).Item("pre_articulod")
                .txtAccesorio.Text = dt_articulo.Rows(0).Item("acc_articulo")
                .txtCaracteristica.Text = dt_articulo.Rows(0).Item("car_articulo")

                ' Only the flag value "S" ticks the box; any other value clears it.
                If f_strNulo(dt_articulo.Rows(0).Item("vendido")) = "S" Then
                    .chkvendido.Checked = True
                Else
                    .chkvendido.Checked = False
                End If

                If f_strNulo(dt_articulo.Rows(0).Item("comprado")) = "S" Then
                    .chkcomprado.Checked = True
                Else
                    .chkcomprado.Checked = False
                End If

                If f_strNulo(dt_articulo.Rows(0).Item("activo")) = "S" Then
                    .chkactivo.Checked = True
                Else
                    .chkactivo.Checked = False
                End If

                ' The stored number is 1-based: "2" gives Val 2 - 1 = index 1, the second item. An
                ' empty value gives Val 0, so the index is -1, which leaves no item selected.
                .cboestado.SelectedIndex = Val(f_strNulo(dt_articulo.Rows(0).Item("estado"))) - 1
                .cboabas.SelectedIndex = Val(f_strNulo(dt_articulo.Rows(0).Item("abastecimiento"))) - 1
                .cbodeabas.SelectedIndex = Val(f_strNulo(dt_articulo.Rows(0).Item("deabastecimiento"))) - 1

                .txtplazo.Text = (dt_articulo.Rows(0).Item("plazo_fabricacion"))
                .txtplazocliente.Text = (dt_articulo.Rows(0).Item("plazo_entrega"))
                .txtgarantia.Text = (dt_articulo.Rows(0).Item("garantia"))

                If f_strNulo(dt_articulo.Rows(0).Item("fabricar")) = "S" Then
                    .chkfabricar.Checked = True
                Else
                    .chkfabricar.Checked = False
                End If

                If f_strNulo(dt_articulo.Rows(0).Item("bajo_pedido")) = "S" Then
                    .chkpedido.Checked = True
                Else
                    .chkpedido.Checked = False
                End If

                .txtvolumen.Text = (dt_articulo.Rows(0).Item("volumen"))
                .txtpesobruto.Text = (dt_articulo.Rows(0).Item("peso_bruto"))
                .txtpesoneto.Text = (dt_articulo.Rows(0).Item("peso_neto"))

                .txtbloque.Text = (dt_articulo.Rows(0).Item("bloque"))
                .txtcuerpo.Text = (dt_articulo.Rows(0).Item("cuerpo"))
                .txtestante.Text = (dt_articulo.Rows(0).Item("estante"))
                .txtentrepaño.Text = (dt_articulo.Rows(0).Item("entrepano"))
                .txtcaja.Text = (dt_articulo.Rows(0).Item("caja"))
                .txtubicacion.Text = (dt_articulo.Rows(0).Item("ubicacion"))
                .txtinvima.Text = (dt_articulo.Rows(0).Item("invima"))
                .txtlote.Text = (dt_articulo.Rows(0).Item("lote"))

                Dim dta_proveedor As DataTable = f_dtDataTable("SELECT * FROM alm_articulo_provedor WHERE cod_articulo ='" & EscaparSQL(Me.dgvArticulo.Item("cod_articulo", Me.dgvArticulo.CurrentRow.Index).Value) & "'", g_strConexion)
                ' Rows are addressed by p right after Rows.Add, so each supplier lands on its own
                ' row only when dgvprovedor has no rows beforehand.
                For p As Integer = 0 To dta_proveedor.Rows.Count - 1
                    .dgvprovedor.Rows.Add()
                    .dgvprovedor.Rows(p).Cells.Item("nit").Value = dta_proveedor.Rows(p).Item("nit_ter")
                    .dgvprovedor.Rows(p).Cells.Item("nom_ter").Value = dta_proveedor.Rows(p).Item("nom_ter")
                    .dgvprovedor.Rows(p).Cells.Item("cantidad").Value = dta_proveedor.Rows(p).Item("cantidad")
                    .dgvprovedor.Rows(p).Cells.Item("precio").Value = dta_proveedor.Rows(p).Item("precio")
                    .dgvprovedor.Rows(p).Cells.Item("plazo").Value = dta_proveedor.Rows(p).Item("plazo")
                Next

                Dim dta_orden_ingreso As DataTable = f_dtDataTable("SELECT * FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo ='" & EscaparSQL(Me.dgvArticulo.Item("cod_articulo", Me.dgvArticulo.CurrentRow.Index).Value) & "'", g_strConexion)
                ' For each ingreso type stored for the article, every matching row already listed
                ' in dgvIngreso is ticked. Types are never added here, only marked.
                For p As Integer = 0 To dta_orden_ingreso.Rows.Count - 1
                    For i As Integer = 0 To .dgvIngreso.RowCount - 1
                        If .dgvIngreso.Rows(i).Cells.Item("cod_tipo_ingreso").Value = dta_orden_ingreso.Rows(p).Item("cod_tipo_ingreso") Then
                            .dgvIngreso.Rows(i).Cells.Item("aplica_ingreso").Value = True
                        End If
                    Next
                Next

                Dim dta_orden_egreso As DataTable = f_dtDataTable("SELECT * FROM alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & EscaparSQL(Me.dgvArticulo.Item("cod_articulo", Me.dgvArticulo.CurrentRow.Index).Value) & "'", g_strConexion)
                ' Same marking pass for egreso types against the rows listed in dgvEgreso.
                For p As Integer = 0 To dta_orden_egreso.Rows.Count - 1
                    For i As Integer = 0 To .dgvEgreso.RowCount - 1
                        If .dgvEgreso.Rows(i).Cells.Item("cod_tipo_egreso").Value = dta_orden_egreso.Rows(p).Item("cod_tipo_egreso") Then
                            .dgvEgreso.Rows(i).Cells.Item("aplica_egreso").Value = True
                        End If
                    Next
                Next
            End If

            pg.dtCerrar(dt_articulo)

            ' The dialog opens even when no article row was found, with its fields left as they
            ' were.
            .ShowDialog()
        End With

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Me.Dispose()
        End If
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid returns before any permission query or confirmation prompt.
        If (Me.dgvArticulo.RowCount = 0) Then Return

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Return
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
            Return
        End If

        ' The delete runs inside a transaction on the shared connection mdlVariable.cn, which the
        ' handler at L0 can roll back.
        mdlVariable.g_Transaccion = mdlVariable.cn.BeginTransaction()

        f_intSQL("DELETE FROM alm_articulo WHERE cod_articulo ='" & EscaparSQL(Me.dgvArticulo.Item("cod_articulo", Me.dgvArticulo.CurrentRow.Index).Value) & "'", mdlVariable.cn, mdlVariable.g_Transaccion)

        mdlVariable.g_Transaccion.Commit()
        ' The grid row is removed only after Commit, so a failed delete leaves the grid unchanged.
        Me.dgvArticulo.Rows.RemoveAt(m_intRow)

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Me.Close()
            Return
        End If
L0:
        ' The success path also falls through to this label; the transaction goes to
        ' DeshacerTransaccion only when f_blnError returns True.
        Dim strError As String = ""

        If f_blnError(strError) Then
            SqlS.DeshacerTransaccion(mdlVariable.g_Transaccion)
        End If
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Toggles the search panel and keeps the Buscar button's Checked state matching it, then
        ' lays out the form again.
        Me.grp.Visible = Not Me.grp.Visible
        tsb.Checked = Me.grp.Visible
        frmArticulo_Resize(Me, New EventArgs())
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion, Me.dgvArticulo), mdlVariable.ts, Me.tsmRegistro, Me.dgvArticulo).PermisoSelect = False Then
            Me.Close()
            Return
        End If

        On Error GoTo L0
        ' The MDI parent is disabled while the report dialog is open; the success path falls
        ' through to L0 and the error path jumps there, so both re-enable it.
        mdisysalmacen.Enabled = False
        With frmReporteNet
            ' The report file is loaded from a Reportes folder next to the executable.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\articulo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each header value is wrapped in single quotes so the formula field reads it as a
            ' string literal.
            .g_Reporte.DataDefinition.FormulaFields().Item("entidad").Text = "'" & mdlVariable.g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields().Item("informacion").Text = "'" & mdlVariable.g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields().Item("departamento").Text = "'" & mdlVariable.g_strNombreDepartamento & "'"
            ' The report reruns the last search query, so it lists the same articles as the grid;
            ' without a prior search m_strSQL is empty.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, mdlVariable.g_strConexion))
            .Text = "Artículos"
            .ShowDialog()
        End With
L0:
        mdisysalmacen.Enabled = True
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmArticulo_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared toolbar, which Activated shows again for the next form.
        mdlVariable.ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Salir closes the whole MDI parent, not just this form.
        mdisysalmacen.Close()
    End Sub

    Private Sub cbogrupo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbogrupo.SelectedIndexChanged
        ' The subgroup combo is refilled with subgroups joined to the selected group's cod_grupo;
        ' when the group text is empty, the current list is left as it is.
        If Me.cbogrupo.Text <> "" Then
            SqlS.LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo", "cod_subgrupo + ' -> ' +  nom_subgrupo", "cod_subgrupo", "alm_grupo.cod_grupo ='" & EscaparSQL(Me.cbogrupo.Items.Item(Me.cbogrupo.SelectedIndex).itemdata) & "'", "nom_subgrupo", Me.cboSubgrupo, mdlVariable.g_strConexion, -1)
        End If
    End Sub
End Class
