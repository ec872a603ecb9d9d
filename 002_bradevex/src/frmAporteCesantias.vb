Public Class frmAporteCesantias

    ''' <summary>
    ''' Stays False until frm_Shown finishes, so frm_Activated skips its permission check on the
    ''' first activation, which frm_Shown handles instead.
    ''' </summary>
    Private m_blnMostrado As Boolean            'determina si la primera ves q carga el formulario
    Private m_strSQL As String                  'almacena la cadena sql para llenar el datagridview
    Private m_strReporte As String              'almacena la cadena en donde se hace la seleccion de los registros a imprimir           
    ''' <summary>
    ''' One field is reused for every toolbar button; after VisibleMenu runs it refers only to the
    ''' last button added. Clicks reach their handlers through AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton       'define un boton para la barra de herramientas

    Private tsbSep As ToolStripSeparator        'define un separador para le barra de herramientas

    ''' <summary>
    ''' Must undo everything frm_Activated adds. Activated creates fresh buttons on every
    ''' activation, so if this did not dispose them the shared toolbar would collect duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        '****************************************************************************************
        'Descripcion: evento que sucede cuando el formulario es desactivado
        'Fecha de modificacion: Diciembre 22/2008
        '****************************************************************************************
        'desactiva la barra de herramientas
        ts.Visible = False
        'desactiva la opcion de menu para el formulario
        Call VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Runs on every activation, including after a dialog closes. Once the form has been shown, the
    ''' select permission is checked again and the form closes if it has been lost.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '****************************************************************************************
        'Descripcion: Activa la barra de herramientas cuando se activa el formulario
        'Fecha de modificacion: Diciembre 22/2008
        '****************************************************************************************
        'variables locales
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        'activa la barra de herramientas
        ts.Visible = True
        'Activa la opcio de menu para el formarlo
        Call VisibleMenu()
        'Verificar si se mostrar el formulario la primera ves
        If m_blnMostrado Then
            'carga los permisos para el formulario
            Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
            'asigna la barra de herramientas y verifica si tiene permiso para leer la tabla
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
                'permiso de leer la tabla
                Me.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reloads the grid for the current year g_intAño and the selected section, then checks the
    ''' select permission again.
    ''' </summary>
    Private Sub Llenar_Aporte_Cesantias()
        '****************************************************************************************
        'Descripcion: Llena el datagridview con los aportes de cesantias de la seccion seleccionada
        'Fecha de creacion: Febrero 27/2008
        '****************************************************************************************
        'variables locales
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        ' L0 is reached both on error and when the method ends normally, so pg.f_blnError runs
        ' every time.
        On Error GoTo L0

        ' Setting the index to 0 raises SelectedIndexChanged, which calls this method again. The
        ' nested call loads the grid, and then this call loads it a second time. With an empty
        ' list the assignment raises an error and control jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If

        With dgvAporteCesantias
            ' The old binding is cleared before the new DataSet is attached.
            .DataSource = Nothing
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_cesantias WHERE año_aporte_cesantias ='" & g_intAño & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", "nom_aporte_cesantias", cn, Nothing)
            ' This must match the table name passed to f_dsDataSet, or the grid binds to nothing.
            .DataMember = "nom_aporte_cesantias"
            .Refresh()
        End With

        'carga los permisos para el formulario
        Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para leer la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'permiso de leer la tabla
            Me.Close()
        End If
L0:
        Call pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' True adds the buttons for this form to the shared toolbar ts, and False disposes them by
    ''' name. Both branches must use the same item names.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        '****************************************************************************************
        'Descripcion: Crea unn boton en la barra de heramientas para insertar un nuevo registro
        'Fecha de creacion: Diciembre 22/2008
        '****************************************************************************************
        'es llamado cuando se muestra el formulario-activate
        On Error Resume Next
        With ts
            If Visible Then
                'Agrega el boton nuevo para insertar en la tabla
                tsb = New ToolStripButton
                ' The Else branch looks up each button by this name to dispose it.
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                'asigna la imagen correspondiente al menu
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                'Separador de la barra de herramientas
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)


                'Agrega el boton modificar para actualiza el registro seleccionado
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                'asigna la imagen correspondiente al menu
                tsmModificar.Image = My.Resources.Recursos.modificar24

                'Agrega el boton Eliminar para eliminar el registro seleccionado
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                'asigna la imagen correspondiente al menu
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                'separador de la barra de herramientas
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                'Agrega el boton de cerrar para salir del formulario
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                'elimina los botones de la barra de herramientas cuando el formulario es desactivado
                .Items("tsbNuevo").Dispose()
                ' Each name that finds no item on ts raises an error, and On Error Resume Next
                ' moves on to the next line.
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep5").Dispose()
            End If
            'salir menu modulos
            tsmSalir.Image = My.Resources.Recursos.salir24

        End With
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is False so that binding SELECT * shows only the designer columns. Extra
    ''' fields such as ide_seccion or cod_tercero get no column of their own. The ide column stays
    ''' in the grid, hidden, because Modificar and Eliminar read it from the current row.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '****************************************************************************************
        'Descripcion: Evento que sucede cuando carga el formulario
        'Fecha de creacion: Diciembre 22/2008
        'Fecha de modificacion: Marzo 05/2012
        '****************************************************************************************
        With Me.dgvAporteCesantias
            'Oculta el campo ide_aporte_cesantias
            .Columns("ide_aporte_cesantias").Visible = False
            'Oculta el campo año_aporte_cesantias
            .Columns("año_aporte_cesantias").Visible = False

            'no genera columnas automaticas
            .AutoGenerateColumns = False
        End With
    End Sub


    ''' <summary>
    ''' Checks the select permission on first display. m_blnMostrado is set last so that earlier
    ''' Activated events do not repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '****************************************************************************************
        'Descripcion: Mensaje que se muestra cuando llama el proceso
        'Fecha de creacion: Febrero 25/2008
        '****************************************************************************************
        'variables locales
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        'carga los permisos para el formulario
        Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para leer la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'permiso de leer la tabla
            Me.Close()
        End If

        'acomoda el formulario de forma automatica
        Me.WindowState = FormWindowState.Maximized

        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar before disposing, because this form no longer owns it.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '****************************************************************************************
        'Descripcion: Se dispara cuando el formulario es cerrado
        'Fecha de creacion: Enero 23/2008
        '****************************************************************************************
        'desactiva la barra de herramientas
        ts.Visible = False
        'cierra el formulario
        Dispose()

    End Sub

#Region " EVENTOS DEL MENU CONTEXTUAL "

    ''' <summary>
    ''' The global g_blnEditando is set to False before the dialog opens, so the dialog treats the
    ''' record as new. The grid is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        '****************************************************************************************
        'Descripcion: Evento que sucede cuando se da click en el campo adicinar
        'Fecha de creacion: Diciembre 23/2008
        '****************************************************************************************
        'variables locales
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        'carga los permisos para el formulario
        Permiso = f_Permiso("Insertar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para insertar en la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoInsert Then Exit Sub
        'envia la condicion para insertar un registro en la tabla
        g_blnEditando = False
        'It's a new record
        With frmAporteCesantiasRegistro
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Aporte_Cesantias()
            End If
        End With

        'carga los permisos para el formulario 
        Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para leer la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'permiso de leer la tabla
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the default instance of frmAporteCesantiasRegistro from the database row, not from the
    ''' grid, and then opens it in edit mode.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        '****************************************************************************************
        'Descripcion: Evento que sucede cuando se da click en el campo editar
        'Fecha de creacion: Diciembre 23/2008
        '****************************************************************************************
        'variables locales
        Dim dt As DataTable 'almacena los datos de la tabla
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        ' With no current row, CurrentRow is Nothing and the error jumps to L0 without opening the
        ' dialog.
        On Error GoTo L0

        With frmAporteCesantiasRegistro
            'carga los permisos para el formulario
            Permiso = f_Permiso("actualizar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
            'asigna la barra de herramientas y verifica si tiene permiso para Actualizar la tabla
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoUpdate Then Exit Sub

            'busca la información de la tabla
            dt = f_dtDataTable("SELECT * FROM nom_aporte_cesantias WHERE ide_aporte_cesantias ='" & dgvAporteCesantias.Item("ide_aporte_cesantias", dgvAporteCesantias.CurrentRow.Index).Value & "'", g_strConexion)

            ' With no row returned, the fields keep whatever the default instance already holds,
            ' and the dialog still opens with g_blnEditando True.
            If dt.Rows.Count > 0 Then
                'selecciona la seccion de nomina del registro
                pg.f_intEncontrarObjetoLista(.cboSeccion, f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion ='" & dt.Rows(0).Item("ide_seccion") & "'", g_strConexion))
                ' A DBNull in any of these columns cannot be converted to String. The error jumps
                ' to L0 and the dialog is not shown.
                .txtFondoCesantias.Text = dt.Rows(0).Item("nom_aporte_cesantias")
                ' These use the same formats as the grid: N0 for the value and N4 for the
                ' percentage. For example, 8.33 shows as 8.3300 in the current culture.
                .txtValorFondoCesantias.Text = Format(pg.f_Val(dt.Rows(0).Item("val_aporte_cesantias")), "N0")
                .txtPorcentajeFondoCesantias.Text = Format(pg.f_Val(dt.Rows(0).Item("por_aporte_cesantias")), "N4")
                .cboClaseFondoCesantias.Text = dt.Rows(0).Item("cla_aporte_cesantias")
                .txtCodigoPresupuesto.Text = dt.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dt.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dt.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dt.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dt.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dt.Rows(0).Item("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = dt.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = dt.Rows(0).Item("nom_cuenta_banco_pago")
                .txtCodigo.Text = dt.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = dt.Rows(0).Item("nit_tercero")
                .txtNombre.Text = dt.Rows(0).Item("nom_tercero")
                pg.f_intEncontrarObjetoLista(.cboDepende, CStr(dt.Rows(0).Item("cod_depende")), 0)
                ' The section is locked while editing, so the record cannot move to another
                ' section.
                .cboSeccion.Enabled = False
            End If

            'envia la condicion para editar un registro en la tabla
            g_blnEditando = True
            'Its an old record
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Aporte_Cesantias()
            End If
        End With

        'actualiza la tabla
        Call Llenar_Aporte_Cesantias()

        'carga los permisos para el formulario
        Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para seleccionar la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'permiso de Seleccion en la tabla
            Me.Close()
        End If
L0:
        Call pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Deletes the selected row inside the shared transaction g_Tran. If an error occurs, L0 rolls
    ''' the transaction back.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        '****************************************************************************************
        'Descripcion: Evento que sucede cuando se da click en el campo eliminar
        'Fecha de modificacion: Diciembre 23/2008
        '****************************************************************************************
        'variables locales
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        On Error GoTo L0

        'sale de la funcion si no hay registros
        If dgvAporteCesantias.RowCount = 0 Then
            ' Exits here with nothing to delete, before any permission check or transaction.
            Exit Sub
        End If

        'carga los permisos para el formulario
        Permiso = f_Permiso("delete", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para eliminar el registro de la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoDelete Then Exit Sub

        'verifica si desea eliminar el registro de la tabla
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        'inicio de la transaccion
        g_Tran = cn.BeginTransaction()

        'elimina el registro que se encuentra en el datagridview
        f_intSQL("DELETE FROM nom_aporte_cesantias WHERE ide_aporte_cesantias ='" & dgvAporteCesantias.Item("ide_aporte_cesantias", dgvAporteCesantias.CurrentRow.Index).Value & "'", cn, g_Tran)
        'fin de la transaccion
        g_Tran.Commit()
        'elimina el reglon del datagrid view
        dgvAporteCesantias.Rows.RemoveAt(dgvAporteCesantias.CurrentRow.Index)

        'carga los permisos para el formulario
        Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para leer la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'permiso de leer la tabla
            Me.Close()
            ' Exits without passing through L0, so the error and rollback handling does not run
            ' after the form has closed.
            Exit Sub
        End If
' pg.f_blnError returning True is the only path to DeshacerTransaccion. The grid row is removed
' only after Commit, so the row stays visible when the DELETE fails.
L0:
        'verifica si hay errores en la transacion
        If pg.f_blnError("") Then
            'deshase la transaccion
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Closes mdinomina, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        '****************************************************************************************
        'Descripcion: Evento que sucede cuando se da click en el campo salir
        'Fecha de creacion: Enero 23/2008
        '****************************************************************************************
        'sale de nomina
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. VisibleMenu wires it to the tsbCerrar button through AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '****************************************************************************************
        'Descripcion: Cierra el formulario
        'Fecha de creacion: Enero 23/2008
        '****************************************************************************************
        Me.Close()
    End Sub


    ''' <summary>
    ''' Loads APORTE_CESANTIAS.rpt from the Reportes folder under the application directory,
    ''' filtered by the formula in m_strReporte.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '****************************************************************************************
        'Descripcion: Imprime el archivo especificado en crystal
        'Fecha de creacion: Enero 30/2008
        '****************************************************************************************
        'variables locales
        Dim Permiso As clsPermiso 'almacena los permisos del formulario

        'carga los permisos para el formulario
        Permiso = f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias)
        'asigna la barra de herramientas y verifica si tiene permiso para leer la tabla
        If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'permiso de leer la tabla
            Me.Close()
            Exit Sub
        End If

        ' The error handler starts after the permission check, so an error during the check does
        ' not reach L0.
        On Error GoTo L0
        With frmReporteNet
            'carga el archivo de crystal reports a mostrar
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_CESANTIAS.rpt")
            'asigna la fomula para la seleccion de la impresion
            .g_Reporte.RecordSelectionFormula = m_strReporte
            'Da formato a la informacion
            Dim xD As CrystalDecisions.CrystalReports.Engine.DataDefinition
            xD = .g_Reporte.DataDefinition

            xD = Nothing
            'asiga un titulo al formulario cde crystal
            .Text = "Aporte Cesantías"
            'Muestra el formulario con el documento del reporte
            .ShowDialog()
        End With
L0:
        Call pg.f_blnError("")
    End Sub

#End Region


    ''' <summary>
    ''' Fills cboSeccion before the Load event runs. The list starts with no selection, which
    ''' Llenar_Aporte_Cesantias turns into index 0.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        'llena el control de secciones
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    ''' <summary>
    ''' Every change of section reloads the grid, including the change made inside
    ''' Llenar_Aporte_Cesantias itself.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        '****************************************************************************************
        'Descripcion: Cuando se selecciona la seccion de nomina se actualiza el datagridview
        'Fecha de creacion: Febrero 26/2008
        '****************************************************************************************
        Call Llenar_Aporte_Cesantias()

    End Sub


End Class
