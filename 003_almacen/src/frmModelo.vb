Public Class frmModelo

    Private m_blnMostrado As Boolean  ' Indica que el formulario ya fue mostrado por primera vez
    Private m_strSQL As String        ' Consulta SQL utilizada para llenar la grilla
    Private WithEvents tsb As ToolStripButton          ' Botón de barra de herramientas utilizado para operaciones rápidas
    Private tsbSep As ToolStripSeparator    ' Separador para la barra de herramientas

    ''' <summary>
    ''' Manejador para cuando el formulario se desactiva (cambio de foco a otra ventana)
    ''' Oculta los menús para mantener la interfaz limpia
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub frmModelo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Removing the buttons here keeps this form's buttons off the shared toolbar while another
        ' window is active. VisibleMenu(True) builds a fresh set on every activation, so without
        ' this step duplicates would pile up.
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Manejador para cuando el formulario se activa (cambio de foco a este formulario)
    ''' Muestra los menús y verifica permisos nuevamente
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub frmModelo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Mostrar la barra general y los botones del formulario
        ts.Visible = True
        VisibleMenu(True)

        ' On first display Activated fires before Shown, and Shown runs its own permission check.
        ' This flag skips the check until Shown has finished.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, Me.dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Llena la grilla con los datos de la tabla de modelos
    ''' </summary>
    Public Sub LlenarModelo()
        ' The print handler reuses this query, so the report lists the same rows in the same order
        ' as the grid.
        m_strSQL = "SELECT * FROM alm_modelo ORDER BY nom_modelo"

        ' Success and failure both reach L0, so the error check runs on every call.
        On Error GoTo L0

        With dgvModelo
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "alm_modelo", cn, Nothing)
            .DataMember = "alm_modelo"
            .Refresh()
        End With

L0:     Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Manejador que se ejecuta cuando el formulario se carga en memoria
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub frmModelo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Configuración para cargar datos
        With dgvModelo
            ' This must be set before LlenarModelo binds the grid. With it, only the two designer
            ' columns appear, matched by DataPropertyName, and the other columns from SELECT *
            ' stay hidden.
            .AutoGenerateColumns = False
        End With

        LlenarModelo()
    End Sub

    ''' <summary>
    ''' Configura la visibilidad de elementos del menú en la barra de herramientas
    ''' </summary>
    ''' <param name="Visible">True para mostrar, False para ocultar</param>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' If a button name is missing from ts.Items, the error is ignored and the remaining
        ' removals still run.
        On Error Resume Next

        With ts
            If Visible Then
                ' The Else branch finds these buttons only by Name. Any name changed here must be
                ' changed there too.
                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                ' Each toolbar button runs the same handler as its menu item.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = frmImg.img.Images.Item("refrescar")
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = frmImg.img.Images.Item("refrescar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' These names must match the ones set in the Visible branch, one Dispose per
                ' created item.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()

                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()

                .Items.Item("tsbRefrescar").Dispose()
                .Items.Item("tsbSep3").Dispose()

                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()

                .Items.Item("tsbCerrar").Dispose()

            End If

            ' The Salir image is set on both activation and deactivation.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With
    End Sub

    ''' <summary>
    ''' Constructor del formulario
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Procedimiento que se ejecuta cuando el formulario se muestra por primera vez
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Public Sub frmModelo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Configurar barra de herramientas y verificar permisos de selección
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, Me.dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        ' Only after this point do later activations re-check the select permission.
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Procedimiento para mostrar el formulario de registro para agregar un nuevo modelo
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Solo continuar si tiene permiso de inserción
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoInsert Then Exit Sub

        g_blnEditando = False
        frmModeloRegistro.ShowDialog()

        ' Verificar permisos al regresar del formulario de registro
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then Me.Dispose()
    End Sub

    ''' <summary>
    ''' Procedimiento para modificar el registro de modelo seleccionado
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' The flag is set before the permission check, so it stays True even when the method exits
        ' early.
        g_blnEditando = True
        Dim dtTable As DataTable

        ' When the grid is empty, CurrentRow is Nothing. The resulting error jumps to L0 instead
        ' of opening the dialog.
        On Error GoTo L0

        ' Verificar permisos y continuar solo si tiene acceso
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.MODELO, g_strConexion, Me.dgvModelo), ts, tsmRegistro, dgvModelo).PermisoUpdate Then Exit Sub

        ' No hacer nada si no hay registros
        If dgvModelo("cod_modelo", Me.dgvModelo.CurrentRow.Index).Value = 0 Then
            Exit Sub
        Else
            ' Single quotes in the code are doubled for the SQL literal, so O'K becomes 'O''K'.
            dtTable = SqlS.f_dtDataTable("SELECT * FROM alm_modelo WHERE cod_modelo ='" & Replace(CStr(dgvModelo("cod_modelo", Me.dgvModelo.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)

            With frmModeloRegistro
                If dtTable.Rows.Count > 0 Then
                    pg.Des(.txtCodigo, False)
                    .txtCodigo.Text = dtTable.Rows(0).Item("cod_modelo")
                    .txtModelo.Text = dtTable.Rows(0).Item("nom_modelo")
                End If

                ' The values are already copied into the text boxes, so the table can be closed
                ' before the dialog opens.
                pg.dtCerrar(dtTable)

                .ShowDialog()
            End With

            ' Verificar si ya no tiene permisos después de regresar del formulario de registro
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then
                Me.Dispose()
            End If
        End If

L0:     Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Procedimiento para eliminar el registro de modelo seleccionado
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        ' A failure anywhere below, including on an empty grid, jumps to L0.
        On Error GoTo L0

        ' Verificar permiso de eliminación
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoDelete Then Exit Sub

        ' No hacer nada si no hay registros
        If dgvModelo("cod_modelo", Me.dgvModelo.CurrentRow.Index).Value = 0 Then Exit Sub

        ' Confirmar eliminación con el usuario
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub

        ' The delete runs inside a transaction. If the error check at L0 reports a failure, the
        ' transaction is rolled back there.
        g_Transaccion = cn.BeginTransaction()
        SqlS.f_intSQL("DELETE FROM alm_modelo WHERE cod_modelo = '" & Replace(CStr(dgvModelo("cod_modelo", Me.dgvModelo.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()

        ' The row leaves the grid only after the commit succeeds, so a failed delete keeps it
        ' visible without a reload.
        dgvModelo.Rows.RemoveAt(Me.dgvModelo.CurrentRow.Index)

        ' Verificar permisos después de eliminar
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then
            Me.Close()
            ' Exit Sub skips the error check at L0 once the form is closing.
            Exit Sub
        End If

L0:     Dim strError As String = ""
        ' The rollback happens only when an error is reported. A successful run also reaches this
        ' line after its commit.
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    ''' <summary>
    ''' Procedimiento para imprimir el reporte de modelos
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        ' Verificar permisos de selección para imprimir
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, Me.dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        ' Error trapping starts after the permission check, so a failure in that check is not
        ' handled here.
        On Error GoTo L0

        ' The main window stays disabled while the report is open. L0 re-enables it on both
        ' success and error, so that line must stay at the label.
        mdisysalmacen.Enabled = False

        ' Cargar y mostrar reporte
        With frmReporteNet
            ' The report file is looked up relative to the executable's folder.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\modelo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each value is wrapped in single quotes so the formula field holds a string literal.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' The data is queried again with the grid's query, not read from the grid.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Modelo"
            .ShowDialog()
        End With

        ' Manejo de errores
L0:     mdisysalmacen.Enabled = True
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Procedimiento para cerrar el formulario actual
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Se ejecuta cuando el formulario ha sido cerrado
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub frmModelo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The shared toolbar is hidden once no model screen is open.
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Procedimiento para salir de la aplicación
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' This closes the main window, not just this form.
        mdisysalmacen.Close()
    End Sub

    ''' <summary>
    ''' Procedimiento para refrescar la grilla de modelos
    ''' </summary>
    ''' <param name="sender">Objeto que envió el evento</param>
    ''' <param name="e">Argumentos del evento</param>
    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        ' Verificar permiso para refrescar
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then Exit Sub

        ' Recargar datos
        LlenarModelo()

        ' Verificar permisos después de recargar
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.MODELO, g_strConexion, dgvModelo), ts, tsmRegistro, dgvModelo).PermisoSelect Then Me.Dispose()
    End Sub

End Class
