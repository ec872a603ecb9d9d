''' <summary>
''' Shows the salary records from view_nom_tercero_salario for the section chosen in cboSeccion,
''' filtered by name or identification according to the radio buttons, and lets the user add, edit,
''' delete and print them through the shared toolbar ts and the tsm menu items. Each time the form
''' is activated, VisibleMenu(True) adds this form's buttons to ts, and on deactivation they are
''' disposed again. The field tsb is left pointing at the Buscar button so that Buscar,
''' tsmBuscar_Click and frm_Resize can keep its checked state in step with the search group grp.
''' Every action first asks f_ActBarraGeneral for the needed permission and returns or closes the
''' form when it is refused. m_strSQL keeps the last listing query so the printed report is built
''' from the same query as the grid.
''' </summary>
Public Class frmSalarioTercero
    ''' <summary>
    ''' Set to True only at the end of frm_Shown, so the permission check in frm_Activated runs only
    ''' on activations after the form has been shown.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last query built by Buscar_Salario_Personal; tsmImprimir_Click runs it again as
    ''' the report's data source.
    ''' </summary>
    Dim m_strSQL As String
    Dim m_strReporte As String
    ''' <summary>
    ''' Reassigned for every button created in VisibleMenu, then reset to the Buscar button at the
    ''' end of that method, so code that reads tsb.Checked sees the Buscar toggle.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Reused for each separator, so only the most recently created one stays referenced here; the
    ''' others are later found on ts by name.
    ''' </summary>
    Private tsbSep As ToolStripSeparator

    Public Sub New()
        InitializeComponent()
        ' Fills cboSeccion before the form is shown, so Buscar_Salario_Personal has a section to
        ' take its value from.
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Builds the query from the selected section's value and appends one of two criteria sets;
    ''' single quotes typed by the user are doubled, so a name like O'Neil becomes LIKE '%O''Neil%'.
    ''' If neither radio is checked, only the section filter applies and there is no ORDER BY.
    ''' </summary>
    Sub Buscar_Salario_Personal()
        '************************************************************
        'Objetivo: Buscar el listado de personal de la empresa
        'Retorna : Nada
        'Modificó:
        '************************************************************
        m_strSQL = "SELECT *  FROM view_nom_tercero_salario WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "' "
        ' A name search accepts est_tercero 1 or 2, while an identification search accepts only 1;
        ' both exclude cod_ter 00000, keep only the current charge and limit rows to the year
        ' g_intAño.
        If rbtPersonal.Checked Then
            m_strSQL &= "AND nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%'  AND cod_ter <>'00000' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2')  AND año_salario ='" & g_intAño & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL &= "AND nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%'  AND cod_ter <>'00000' AND car_actual ='S' AND est_tercero ='1' AND año_salario ='" & g_intAño & "' ORDER BY nom_ter"
        End If


        ' The DataSet's table is named "c", and DataMember must match that name for the grid to
        ' show its rows.
        With dgvSalarioPersonal
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        f_blnError("")
    End Sub

    ''' <summary>
    ''' The ErrTrap label is also reached on the normal path, so f_blnError("") runs after every
    ''' search, not only after an error.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        '************************************************************
        'Objetivo: Ejecutar la busqueda segun sea el caso
        'Retorna : Nada
        'Modificó:
        '************************************************************
        On Error GoTo ErrTrap

        ' When no section has been picked, the first item is used, so the query always has a
        ' section value.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If
        Buscar_Salario_Personal()
        ' Permission is checked again after each search, and the form closes when select
        ' permission is refused.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
            Me.Close()
        End If
ErrTrap:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Hides the shared toolbar, since this form's buttons are on it, and then disposes the form.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '************************************************************
        'Objetivo: Eliminar los elementos del formulario para liberar
        'el espacio de memoria usado
        '************************************************************
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Lays out the form with grp centered across the top and the grid filling the rest of the
    ''' space; the search group is hidden first and shown again only when the Buscar toolbar button
    ''' is checked.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        '************************************************************
        'Objetivo: Cambiar las propiedades "Left" y "Top" de todos los controles para 
        'que siempre esten centrados
        '************************************************************

        On Error Resume Next

        'Grupo de criterios de búsqueda
        With grp
            .Top = 0
            ' The division gives a Double that is rounded into Left; for a client width of 1000
            ' and a group width of 301, 500 - 150.5 = 349.5, which rounds to 350.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With

        ' With the group hidden, the grid takes the whole client area. Otherwise it starts 4
        ' pixels below the group: with client height 600 and group height 80, the grid's top is 84
        ' and its height is 516.
        If Not tsb.Checked Then
            With dgvSalarioPersonal
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvSalarioPersonal
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Both radio buttons share this handler, and each text box is passed the checked state of its
    ''' own radio, so only the box for the active criterion is enabled.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtIdentificacion.CheckedChanged, rbtPersonal.CheckedChanged
        '************************************************************
        'Objetivo: Activar los controles de busqueda según sea el caso
        'Modificó:
        '************************************************************
        ActDes(txtNombre, rbtPersonal.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' Adds this form's buttons to ts in the order Nuevo, separator, Modificar, Eliminar,
    ''' separator, Buscar, separator, Imprimir, separator, Cerrar; each button uses the same handler
    ''' as its menu item, which also gets the matching image. With False, the items are disposed by
    ''' the names given here, and errors are ignored.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        '************************************************************
        'Objetivo: Cambiar las propiedades de los botones de acceso
        'rápido en el MenuStrip, entre visible y no visible según sea el
        ' caso.
        'Retorna : Nada
        'Modificó:
        '************************************************************

        On Error Resume Next

        With ts
            If Visible Then
                '*** Nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                'tsmModificar, tsmEliminar
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                '*** Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                '*** Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                'tsmBuscar, tsmImprimir
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                '*** Buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The new Buscar button takes its checked state from grp, so the toggle matches
                ' after the form is reactivated.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)


                '*** Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                '*** Cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb on the Buscar button instead of Cerrar, which frm_Resize and Buscar
                ' depend on.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)

            Else
                'tsbNuevo
                .Items("tsbNuevo").Dispose()
                'tsbSep1
                .Items("tsbSep1").Dispose()
                'tsbModificar
                .Items("tsbModificar").Dispose()
                'tsbEliminar
                .Items("tsbEliminar").Dispose()
                'tsbSep2
                .Items("tsbSep2").Dispose()
                'tsbBuscar
                .Items("tsbBuscar").Dispose()
                'tsbSep3
                .Items("tsbSep3").Dispose()
                'tsbImprimir
                .Items("tsbImprimir").Dispose()
                'tsbSep4
                .Items("tsbSep4").Dispose()
                'tsbCerrar
                .Items("tsbCerrar").Dispose()
                'tsbSep5
                .Items("tsbSep5").Dispose()
            End If
        End With

        ' Runs in both branches, so the Salir menu item always gets its image.
        tsmSalir.Image = My.Resources.Recursos.salir24


    End Sub
    ''' <summary>
    ''' Paired with frm_Activated: this form's toolbar buttons are removed and the frmActivo
    ''' reference is cleared whenever it loses focus.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        frmActivo = Nothing
    End Sub
    ''' <summary>
    ''' Makes this form the one held in frmActivo and rebuilds its buttons; permission is checked
    ''' again only when m_blnMostrado shows that frm_Shown has already run.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        VisibleMenu(True)
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the image assignment ignores errors; On Error GoTo 0 restores normal error handling for
    ''' the grid setup.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '************************************************************
        'Objetivo: Poner imagenes
        'Retorna: Nada
        '************************************************************
        On Error Resume Next

        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0

        With Me
            .WindowState = FormWindowState.Maximized

            With .dgvSalarioPersonal
                ' The column is hidden, but its value is still read from the current row by
                ' tsmModificar_Click and tsmEliminar_Click to identify the record.
                .Columns("ide_salario").Visible = False
                .AutoGenerateColumns = False
            End With
        End With

    End Sub
    ''' <summary>
    ''' Runs frm_Resize once so the grid and group layout match the toolbar state, moves focus to
    ''' the identification box, checks select permission, and only then marks the form as shown.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '************************************************************
        'Objetivo: Iniciar el dimensionamiento del formulario
        'Retorna: Nada
        '************************************************************
        ts.Visible = True
        frm_Resize(Me, New System.EventArgs)
        Me.txtIdentificacion.Focus()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Public Sub Cerrar()
        '************************************************************
        'Objetivo: Cerrar el formualario
        'Retorna: Nada
        '************************************************************
        Me.Close()
    End Sub
    ''' <summary>
    ''' Toggles the search group and sets the Buscar button's state from it through tsb, then redoes
    ''' the layout; unlike tsmBuscar_Click, it does not look up the button on ts or move focus.
    ''' </summary>
    Public Sub Buscar()
        '************************************************************
        'Objetivo: Cambiar la visibilidad del criterio de busqueda
        'de la consulta
        'Retorna : Nada
        'Modificó:
        '************************************************************

        grp.Visible = Not grp.Visible
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)

    End Sub
    ''' <summary>
    ''' Closes mdinomina rather than this form.
    ''' </summary>
    Public Sub Salir()
        '************************************************************
        'Objetivo: Cerrar la aplicación
        'Retorna: Nada
        'Modificó:
        '************************************************************

        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' The toolbar's Nuevo button also calls this handler. Insert permission is required, and the
    ''' listing is refreshed only when the dialog returns OK.
    ''' </summary>
    Public Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        '************************************************************
        'Objetivo: Crear un nuevo registro
        'Retorna : Nada
        'Modificó:
        '************************************************************

        'tsmNuevo
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoInsert Then
            Exit Sub
        End If

        ' Set to False before the dialog opens, which marks the registration form's work as a new
        ' record rather than an edit.
        g_blnEditando = False


        ' Uses the default instance of frmSalarioTerceroRegistro, the same one tsmModificar_Click
        ' fills and shows.
        With frmSalarioTerceroRegistro
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Buscar_Salario_Personal()
            End If
        End With

        'tsmSeccion
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected record by its ide_salario, copies it into the registration form, locks
    ''' the fields that identify the person and section, and opens the dialog in edit mode. If no
    ''' row matches, the dialog still opens without prefilled data. An error anywhere, such as an
    ''' empty grid with no current row, jumps to ErrTrap and skips the dialog.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        '************************************************************
        'Objetivo: Modificar del registro seleccionado
        'Retorna : Nada
        'Modificó:
        '************************************************************
        Dim DtSalario As DataTable
        Dim DtGrado As Data.DataTable
        Dim dtTercero As Data.DataTable

        On Error GoTo ErrTrap

        With frmSalarioTerceroRegistro

            '*** Verificar Permiso de acceso a este modulo
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoUpdate Then
                Exit Sub
            End If

            DtSalario = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_salario ='" & dgvSalarioPersonal.Item("ide_salario", dgvSalarioPersonal.CurrentRow.Index).Value & "'", g_strConexion)

            If DtSalario.Rows.Count > 0 Then
                '*** Datos principales.
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False

                ' The section is set from the record and then disabled, so the section cannot be
                ' changed while editing.
                f_intEncontrarObjetoLista(.cboSeccion, DtSalario.Rows(0).Item("ide_seccion"), 0)
                .cboSeccion.Enabled = False

                .txtIdentificacion.Text = DtSalario.Rows(0).Item("nit_ter")
                .txtCodigo.Text = DtSalario.Rows(0).Item("cod_ter")
                .txtNombre.Text = DtSalario.Rows(0).Item("nom_ter")

                ' The basic salary shown comes from the person's current charge in
                ' view_thu_tercero_cargo, not from the salary record. Rows(0) assumes that a
                ' current charge exists; otherwise the error goes to ErrTrap.
                DtGrado = f_dtDataTable("SELECT sal_basico FROM view_thu_tercero_cargo WHERE cod_ter ='" & .txtCodigo.Text & "' AND car_actual ='S'", g_strConexion)

                '*** Salario
                .m_dblValorDiaSalario = DtSalario.Rows(0).Item("val_dia_salario")
                ' "N0" formats without decimals and with the current culture's group separator, so
                ' 1500000 is shown as 1,500,000 under a culture that uses commas.
                .txtValorSalario.Text = Format(f_Val(DtGrado.Rows(0).Item("sal_basico")), "N0")
                .txtValorMaximoDescuento.Text = Format(f_Val(DtSalario.Rows(0).Item("val_maximo_descuento")), "N0")
                .txtValorHoraSalario.Text = Format(f_Val(DtSalario.Rows(0).Item("val_hora_salario")), "N0")

                .txtDiasTrabajados.Text = DtSalario.Rows(0).Item("dia_trabajados")

                '*** Presupuesto
                .txtCodigoPresupuesto.Text = DtSalario.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = DtSalario.Rows(0).Item("nom_cuenta_presupuesto")
                '*** Débito causación
                .txtCodigoDebitoCausacion.Text = DtSalario.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = DtSalario.Rows(0).Item("nom_cuenta_debito_causacion")
                '*** Crédito causación
                .txtCodigoCreditoCausacion.Text = DtSalario.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = DtSalario.Rows(0).Item("nom_cuenta_credito_causacion")
                '*** Banco pago
                .txtCodigoBanco.Text = DtSalario.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBanco.Text = DtSalario.Rows(0).Item("nom_cuenta_banco_pago")

                '*** Seguridad social
                f_intEncontrarObjetoLista(.cboAporteSalud, DtSalario.Rows(0).Item("ide_entidad_salud"), 0)
                f_intEncontrarObjetoLista(.cboAportePension, DtSalario.Rows(0).Item("ide_entidad_pension"), 0)
                f_intEncontrarObjetoLista(.cboAporteCesantias, DtSalario.Rows(0).Item("ide_aporte_cesantias"), 0)

                'tercero
                dtTercero = f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & .txtCodigo.Text & "'", g_strConexion)
                ' The maternity box is checked when tip_personal is "SI" and disabled when
                ' sex_tercero is "M"; nothing in this method enables it again.
                If dtTercero.Rows.Count <> 0 Then

                    If dtTercero.Rows(0).Item("tip_personal") = "SI" Then
                        .chkmaternidad.CheckState = CheckState.Checked
                    Else
                        .chkmaternidad.Checked = False
                    End If

                    If dtTercero.Rows(0).Item("sex_tercero") = "M" Then
                        .chkmaternidad.Enabled = False
                    End If
                End If

            End If


            ' Set to True just before ShowDialog so the registration form treats its save as an
            ' update.
            g_blnEditando = True
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Buscar_Salario_Personal()
            End If
        End With

        'tsmSeccion
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
            Me.Close()
        End If

ErrTrap:
        f_blnError("")
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '************************************************************
        'Objetivo: Cerrar el formulario
        'Retorna : Nada
        'Modificó:
        '************************************************************

        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes the selected record inside a transaction on cn after checking delete permission and
    ''' asking for confirmation. When f_blnError reports an error at errTrap, the transaction in
    ''' g_Tran is rolled back through DeshacerTransaccion.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        '************************************************************
        'Objetivo: Eliminar el registro seleccionado
        'Retorna : Nada
        'Modificó:
        '************************************************************

        On Error GoTo errTrap   'Manejo de errores

        ' An empty grid has no current row to read ide_salario from.
        If dgvSalarioPersonal.RowCount = 0 Then Exit Sub
        'tsmEliminar
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoDelete Then
            Exit Sub
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete the
        ' record.
        If MsgBox("Desea eliminar el registro seleccionado.", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_salario_tercero WHERE ide_salario ='" & dgvSalarioPersonal.Item("ide_salario", dgvSalarioPersonal.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' After the commit, the row is removed from the grid directly instead of running the
        ' search again.
        dgvSalarioPersonal.Rows.RemoveAt(dgvSalarioPersonal.CurrentRow.Index)

        'tsmSeccion
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If


errTrap:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Loads SALARIO_PERSONAL.rpt from the Reportes folder under the application directory and sets
    ''' the informacion formula to the upper-cased dat_entidad value wrapped in single quotes, so
    ''' that "abc" becomes 'ABC', a string literal in the formula. It then uses the rows of
    ''' m_strSQL, the same query as the grid, as the report's data.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        '************************************************************
        'Objetivo: Presentar el reporte de salarios del personal en Crystal Report XI
        'Retorna : Nada
        'Modificó:
        '************************************************************
        On Error GoTo ErrTrap

        'tsmSeccion
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\SALARIO_PERSONAL.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Talento humano"
            .ShowDialog()
        End With

ErrTrap:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Looks up the Buscar button on ts by name instead of relying on tsb, keeps its checked state
    ''' in step with grp, redoes the layout and moves focus to the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible

        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible

        frm_Resize(Me, New System.EventArgs)
        txtNombre.Focus()

    End Sub
    ''' <summary>
    ''' Like Salir, this closes mdinomina instead of only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub
End Class
