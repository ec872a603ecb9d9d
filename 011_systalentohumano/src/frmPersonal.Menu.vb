' Runs the personnel résumé browser form: it lays out the split container around a search group
' box, rebuilds the shared toolbar `ts` each time the form is activated and empties it when the
' form is deactivated, and routes the new, modify, delete and print commands. Each command first
' gets a permission object from SqlS.f_Permiso and checks the matching flag returned by
' SqlS.f_ActBarraGeneral. After a modal dialog returns or a delete finishes, select permission is
' checked again and the form closes if it is missing. Moving to a row in dgvPersonal reloads the
' photo and every detail grid for that row's cod_ter. Deletions run in one transaction held in
' g_Tran, which the caller's error handler rolls back.
Partial Public Class frmPersonal '2202
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centres grp at the top and hides it, then sizes spl from the Buscar button's checked state;
    ''' tsb must point at that button, which VisibleMenu and tsmBuscar_Click both ensure. Errors are
    ''' ignored so a resize that happens before the toolbar exists does not stop the form.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            ' Centres horizontally: with a client width of 1000 and a grp width of 400, Left = 500
            ' - 200 = 300.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        ' When search is off, spl takes the whole client area above the status strip; when it is
        ' on, spl starts just below grp.
        If Not tsb.Checked Then
            With spl
                ' Height leaves room for the status strip plus a 4-pixel margin: a client height
                ' of 600 and sst at 22 give 574.
                .SetBounds(1, 2, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - sst.Height - 4)
            End With
        Else
            grp.Visible = True
            With spl
                ' Same sizing shifted down by grp: with grp at 100, Top is 102 and the height is
                ' 600 - 100 - 22 - 4 = 474.
                .SetBounds(1, grp.Height + 2, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - grp.Height - sst.Height - 4)
            End With
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so each change passes both text boxes to pg.ActDes
    ''' together with whether their own button is checked; the two boxes therefore always follow the
    ''' chosen search mode.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtPersonal.CheckedChanged, rbtIdentificacion.CheckedChanged
        pg.ActDes(txtNombre, rbtPersonal.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' Builds this form's buttons on the shared toolbar ts when Visible is True, and clears every
    ''' item when it is False. Activation adds and deactivation clears, so buttons do not pile up
    ''' across activations. tsb is reused as a scratch variable and ends up pointing at Buscar.
    ''' Toolbar buttons call the same handlers as the matching menu items.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)

                ' The menu item gets the same image as its toolbar twin; this happens on every
                ' activation.
                tsmNuevo.Image = My.Resources.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)

                tsmModificar.Image = My.Resources.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)

                tsmEliminar.Image = My.Resources.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.buscar24
                ' Starts checked if the search box was already open, so the layout in frm_Resize
                ' stays the same after the form is reactivated.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)

                tsmBuscar.Image = My.Resources.buscar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                ''ToolStripSplitButton
                tsbImprimir = New ToolStripSplitButton
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = My.Resources.imprimir24
                ' Clicking the main part of the split button prints the résumé without a photo
                ' through tsmImprimir_Click; the arrow opens the drop-down instead.
                AddHandler tsbImprimir.ButtonClick, AddressOf tsmImprimir_Click
                .Items.Add(tsbImprimir)

                tsmImprimir.Image = My.Resources.imprimir24

                ' The drop-down items carry no AddHandler because their Click events are bound by
                ' Handles clauses; assigning a new item to such a field attaches those handlers to
                ' it.
                tsmTerceroNomina = New ToolStripMenuItem
                tsmTerceroNomina.Name = "tsmTerceroNomina"
                tsmTerceroNomina.Text = "Hoja de vida"
                tsbImprimir.DropDownItems.Add(tsmTerceroNomina)

                tsmTerceroNominaImagen = New ToolStripMenuItem
                tsmTerceroNominaImagen.Name = "tsmTerceroNominaImagen"
                tsmTerceroNominaImagen.Text = "Hoja de vida con foto"
                tsbImprimir.DropDownItems.Add(tsmTerceroNominaImagen)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                tsbImprimir.DropDownItems.Add(tsbSep)

                tsmListaTerceroNomina = New ToolStripMenuItem
                tsmListaTerceroNomina.Name = "tsmListaTerceroNomina "
                tsmListaTerceroNomina.Text = "Listado hoja de vida"
                tsbImprimir.DropDownItems.Add(tsmListaTerceroNomina)

                tsmListaTerceroNominaFechaNacimiento = New ToolStripMenuItem
                tsmListaTerceroNominaFechaNacimiento.Name = "tsmListaTerceroNominaFechaNacimiento "
                tsmListaTerceroNominaFechaNacimiento.Text = "Listado hoja de vida fecha de nacimiento"
                tsbImprimir.DropDownItems.Add(tsmListaTerceroNominaFechaNacimiento)

                tsmListaTerceroNominaTiempoLaboral = New ToolStripMenuItem
                tsmListaTerceroNominaTiempoLaboral.Name = "tsmListaTerceroNominaTiempoLaboral "
                tsmListaTerceroNominaTiempoLaboral.Text = "Listado hoja de vida tiempo laboral"
                tsbImprimir.DropDownItems.Add(tsmListaTerceroNominaTiempoLaboral)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                tsbImprimir.DropDownItems.Add(tsbSep)

                tsmListaTerceroNominaNacionalidad = New ToolStripMenuItem
                tsmListaTerceroNominaNacionalidad.Name = "tsmListaTerceroNominaNacionalidad "
                tsmListaTerceroNominaNacionalidad.Text = "Listado hoja de vida nacionalidad"
                tsbImprimir.DropDownItems.Add(tsmListaTerceroNominaNacionalidad)

                tsmListaTerceroNominaPaisNacimiento = New ToolStripMenuItem
                tsmListaTerceroNominaPaisNacimiento.Name = "tsmListaTerceroNominaPaisNacimiento "
                tsmListaTerceroNominaPaisNacimiento.Text = "Listado hoja de vida país nacimiento"
                tsbImprimir.DropDownItems.Add(tsmListaTerceroNominaPaisNacimiento)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                tsbImprimir.DropDownItems.Add(tsbSep)

                tsmListaTerceroNominaGrupoSanguineo = New ToolStripMenuItem
                tsmListaTerceroNominaGrupoSanguineo.Name = "tsmListaTerceroNominaGrupoSanguineo "
                tsmListaTerceroNominaGrupoSanguineo.Text = "Listado hoja de vida grupo sanguíneo"
                tsbImprimir.DropDownItems.Add(tsmListaTerceroNominaGrupoSanguineo)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb on the Buscar button, because frm_Resize reads tsb.Checked as the
                ' search-visible flag.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)

            Else : .Items.Clear()
            End If
            ' Runs in both branches, so the exit menu item always has its image.
            tsmSalir.Image = My.Resources.salir24
        End With
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Removes this form's buttons from the shared toolbar and clears frmActivo, so another form
    ''' can put its own buttons there.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    ''' <summary>
    ''' Marks this form as the active one and puts its buttons back on the toolbar.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        Call VisibleMenu(True)
    End Sub

    ''' <summary>
    ''' The detail grids only show the columns defined at design time, because automatic column
    ''' generation is turned off before any DataSource is set.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscar16
        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        With dgvPersonal
            .AutoGenerateColumns = False
        End With
        With dgvEducacionSuperior
            .AutoGenerateColumns = False
        End With
        With dgvConocimientoAdicional
            .AutoGenerateColumns = False
        End With
        With dgvIdioma
            .AutoGenerateColumns = False
        End With
        With dgvExperienciaLaboral
            .AutoGenerateColumns = False
        End With
        With dgvReferencias
            .AutoGenerateColumns = False
        End With
        With dgvProfesion
            .AutoGenerateColumns = False
        End With
        With dgvEspecialidad
            .AutoGenerateColumns = False
        End With
        ' Centres the photo box inside the left panel of splitG.
        Imagen.Centrar_Picturebox(picPersona, splitG.Panel1)
    End Sub

    ''' <summary>
    ''' Forces one layout pass so the split container is sized before the user does anything, then
    ''' checks select permission.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ts.Visible = True
        frm_Resize(Me, New EventArgs)
        txtIdentificacion.Focus()
        ' PERMISOS is the permission code for this form. Without select permission the form closes as
        ' soon as it is shown.
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", PERMISOS, g_strConexion, Me.dgvPersonal)
        If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoSelect Then
            Me.Close()
        End If
        ' Maximises the form again after the permission check, as the form is still open at this
        ' point.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Opens the registration form in insert mode. After the modal dialog closes, select permission
    ''' is checked again and the form closes if it has been lost.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Insertar", PERMISOS, g_strConexion, Me.dgvPersonal)
        If SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoInsert Then
            ' g_blnEditando is a shared global flag that tells frmPersonalRegistro whether it is
            ' inserting (False) or editing (True).
            g_blnEditando = False
            My.Forms.frmPersonalRegistro.ShowDialog()

            Permiso = SqlS.f_Permiso("Seleccionar", PERMISOS, g_strConexion, Me.dgvPersonal)
            If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected row's cod_ter into the registration form in edit mode and shows it
    ''' modally. Any error jumps to Salir. That label is also reached on normal completion, so
    ''' pg.f_blnError runs on every call.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Salir
        Dim Permiso As clsPermiso = SqlS.f_Permiso("actualizar", PERMISOS, g_strConexion, Me.dgvPersonal)
        If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoUpdate Then
            Exit Sub
        End If
        With My.Forms.frmPersonalRegistro
            g_blnEditando = True
            ' Adds "(modificando)" to the registration form's title for this edit session.
            .Text = .Text + " (" + "modificando" + ")"
            ' With no current row, CurrentRow is Nothing and the error jumps to Salir before the
            ' dialog opens.
            .CargarTerceroNomina(CStr(dgvPersonal.Rows(dgvPersonal.CurrentRow.Index).Cells("cod_ter").Value), True)
            ' Lets pending UI messages run after loading and before the modal dialog appears.
            Application.DoEvents()
            .ShowDialog()
            Permiso = SqlS.f_Permiso("Seleccionar", PERMISOS, g_strConexion, Me.dgvPersonal)
            If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoSelect Then
                Me.Close()
            End If
        End With
Salir:
        Dim StrMsg As String = ""
        pg.f_blnError(StrMsg)
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached only through the AddHandler on the Cerrar toolbar
    ''' button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected person's résumé detail rows and, when IncluyeTercero is True, also the
    ''' tercero row. This method has no error handler, so a failing statement goes to
    ''' tsmEliminar_Click's handler, which rolls back g_Tran.
    ''' </summary>
    Private Sub EliminarTerceroHojaVida(ByVal IncluyeTercero As Boolean)
        Dim strSQL As String ' the delete statements; m_strSQL keeps the last search for the list reports
        With dgvPersonal
            If IncluyeTercero Then
                ' A tercero referenced by a header in either movement table is kept: the user is
                ' told why and nothing is deleted. Replace doubles single quotes so the code stays
                ' inside one SQL string literal.
                If SqlS.f_blnEncontrado("pre_encabezado_movimiento", "cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'", "cod_ter", g_strConexion) Or _
                SqlS.f_blnEncontrado("con_encabezado_movimiento", "cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'", "cod_ter", g_strConexion) Then
                    MessageBox.Show("El tercero no puede ser eliminado porque posee movimientos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' Every DELETE shares the transaction started on cn, so either all the child tables
            ' and the tercero are removed, or nothing is once the rollback runs.
            g_Tran = cn.BeginTransaction
            strSQL = "DELETE FROM thu_experiencia_laboral_tercero WHERE cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            strSQL = "DELETE FROM thu_idioma_tercero WHERE cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            strSQL = "DELETE FROM thu_educacion_superior_tercero WHERE cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            strSQL = "DELETE FROM thu_hoja_vida_tercero WHERE cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            strSQL = "DELETE FROM thu_referencias_tercero WHERE cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
            If IncluyeTercero Then
                ' The tercero row is deleted last, after every detail table that refers to it by
                ' cod_ter.
                strSQL = "DELETE FROM tercero WHERE cod_ter ='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
                SqlS.f_intSQL(strSQL, cn, g_Tran)
            End If
        End With
        ' Commits only after every statement has run without raising an error.
        g_Tran.Commit()
        If IncluyeTercero Then
            ' Only a full deletion removes the grid row; an "HV" deletion keeps the person listed
            ' but clears the detail views below.
            dgvPersonal.Rows.RemoveAt(dgvPersonal.CurrentRow.Index)
        End If
        ' Clears the detail grids and experience totals so they no longer show the deleted data;
        ' the photo and the other grids are left as they are.
        dgvEducacionSuperior.DataSource = Nothing
        dgvIdioma.DataSource = Nothing
        dgvExperienciaLaboral.DataSource = Nothing
        txtTotalExperienciaAños.Text = ""
        txtTotalExperienciaMeses.Text = ""
        txtTotalPublico.Text = ""
        txtTotalPrivado.Text = ""
        txtTotalIndependiente.Text = ""
        txtTotalPublicoPrivado.Text = ""
        dgvReferencias.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Checks delete permission, asks for confirmation, then lets
    ''' Procedimientos.SeleccionarTerceroEliminar choose the scope through SelTer. "THV" removes the
    ''' résumé and the tercero, "HV" removes only the résumé, and any other value cancels.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim SelTer As String
        On Error GoTo Salir
        Dim Permiso As clsPermiso = SqlS.f_Permiso("delete", PERMISOS, g_strConexion, Me.dgvPersonal)
        If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoDelete Then
            Exit Sub
        End If
        SelTer = ""
        With dgvPersonal
            ' OrElse skips the confirmation when the grid is empty; DefaultButton2 makes No the
            ' default answer.
            If (.RowCount = 0 OrElse _
                MsgBox("Desea eliminar el registro seleccionado.", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = vbNo) Then
                Exit Sub
            End If
        End With
        ' SelTer starts empty and comes back filled by the chooser; it is upper-cased before
        ' matching, so "hv" counts as "HV".
        Procedimientos.SeleccionarTerceroEliminar(SelTer)
        Select Case SelTer.ToUpper
            Case "THV" : EliminarTerceroHojaVida(IncluyeTercero:=True)
            Case "HV" : EliminarTerceroHojaVida(IncluyeTercero:=False)
            Case Else : Exit Sub
        End Select
        Permiso = SqlS.f_Permiso("Seleccionar", PERMISOS, g_strConexion, Me.dgvPersonal)
        If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
' Also reached on success. The rollback through SqlS.DeshacerTransaccion is attempted only when
' pg.f_blnError returns True.
Salir:
        Dim StrMsg As String = ""
        If pg.f_blnError(StrMsg) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Prints the selected person's résumé with the Crystal report loaded from the Reportes folder
    ''' next to the executable. The photo version uses a different .rpt file. The main report and
    ''' the three named subreports each get a DataTable filtered by the same cod_ter, so the
    ''' subreport names must match those in the .rpt files.
    ''' </summary>
    Private Sub ImprimirTerceroNomina(Optional ByVal blnIcluyeImagen As Boolean = False)
        Dim strSQL_Tercero As String ' the résumé's own statement; m_strSQL keeps the last search for the list reports
        Dim strSQL_EduacionSuperior As String
        Dim strSQL_Idioma As String
        Dim strSQL_ExperienciaLaboral As String
        On Error GoTo Salir
        Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", PERMISOS, g_strConexion, Me.dgvPersonal)
        If Not SqlS.f_ActBarraGeneral(Permiso, ts, Me.tsmRegistro, Me.dgvPersonal).PermisoSelect Then
            Exit Sub
        End If
        With My.Forms.frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Tercero Nomina"
            With .g_Reporte
                If blnIcluyeImagen Then
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\terceronominaimagen.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\terceronomina.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                End If
                ' Each value is wrapped in single quotes so Crystal reads the formula as a string
                ' literal; the text is upper-cased first.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("Hoja de Vida") & "'"
                With dgvPersonal
                    strSQL_Tercero = "SELECT * FROM view_tercero_nomina WHERE cod_ter='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
                    strSQL_EduacionSuperior = "SELECT * FROM thu_educacion_superior_tercero WHERE cod_ter='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
                    strSQL_Idioma = "SELECT * FROM view_tercero_idioma WHERE cod_ter='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
                    strSQL_ExperienciaLaboral = "SELECT * FROM view_tercero_experiencia_laboral WHERE cod_ter='" & Replace(.Rows(.CurrentRow.Index).Cells("cod_ter").Value & "", "'", "''") & "'"
                End With
                .SetDataSource(SqlS.f_dtDataTable(strSQL_Tercero, Variables.g_strConexion))
                .Subreports("EducacionSuperior").SetDataSource(SqlS.f_dtDataTable(strSQL_EduacionSuperior, Variables.g_strConexion))
                .Subreports("Idioma").SetDataSource(SqlS.f_dtDataTable(strSQL_Idioma, Variables.g_strConexion))
                .Subreports("ExperienciaLaboral").SetDataSource(SqlS.f_dtDataTable(strSQL_ExperienciaLaboral, Variables.g_strConexion))
            End With
            ' The cursor goes back to the arrow before the modal viewer opens; on an error the
            ' jump to Salir skips this line.
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
Salir:
        Dim StrMsg As String = ""
        pg.f_blnError(StrMsg)
    End Sub

    ''' <summary>
    ''' Shows or hides the search box, keeps the Buscar button's checked state in step with it, and
    ''' then relays out the form.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' Looks up the button by name so tsb is surely the Buscar button that frm_Resize reads.
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)
        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Closes the mdiMenu form rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        My.Forms.mdiMenu.Close()
    End Sub

    Private Sub dgvPersonal_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPersonal.CellEnter
        ' Shows a 1-based position; for example, index 4 of 1250 rows shows "Registro: 5 de 1,250"
        ' where the current culture groups digits with commas.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvPersonal.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvPersonal.RowCount, 0)
    End Sub

    ''' <summary>
    ''' Clears the position text when focus leaves the grid.
    ''' </summary>
    Private Sub dgvPersonal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPersonal.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    ''' <summary>
    ''' Loads the photo and every detail section for the entered row's cod_ter. Rows whose cod_ter
    ''' cell holds Nothing are skipped, so the previous details stay on screen.
    ''' </summary>
    Private Sub dgvPersonal_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPersonal.RowEnter
        If Not dgvPersonal.Rows(e.RowIndex).Cells("cod_ter").Value Is Nothing Then
            Dim strCodTercero As String = CStr(dgvPersonal.Rows(e.RowIndex).Cells("cod_ter").Value)
            Imagen.CargarImagen("thu_hoja_vida_tercero", "imagen_tercero", "cod_ter='" & Replace(strCodTercero, "'", "''") & "'", picPersona)
            Buscar_Experiencia_Laboral(strCodTercero)
            Buscar_Profesion(strCodTercero)
            Buscar_Especialidad(strCodTercero)
            Buscar_Educacion_Superior(strCodTercero)
            Buscar_Conocimiento_Adicional(strCodTercero)
            Buscar_Idioma(strCodTercero)
            Buscar_Referencia_Laboral(strCodTercero)
            ' Runs after the detail searches, so the totals use the newly loaded data.
            TotalAdicional()
            stbRegistroXdeY2.Text = ""
        End If
    End Sub

    Private Function TipoEstado() As String
        Dim strEstado As String = ""
        Select Case cboEstado.SelectedIndex
            Case 0 : strEstado = "Activos"
            Case 1 : strEstado = "Pensionados"
            Case 2 : strEstado = "Retirados"
            Case 3 : strEstado = "Otros"
            Case 4 : strEstado = "Todos"
        End Select
        Return strEstado
    End Function

    ''' <summary>
    ''' Handles both the menu item and the "Hoja de vida" drop-down entry; the split button's main
    ''' click is also wired here by AddHandler.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click, tsmTerceroNomina.Click
        ImprimirTerceroNomina(False)
    End Sub
    Private Sub tsmTerceroNominaImagen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTerceroNominaImagen.Click
        ImprimirTerceroNomina(True)
    End Sub


    ''' <summary>
    ''' All the list reports print from m_strSQL, the last search statement, so they list the same
    ''' people as the latest search rather than only the selected row.
    ''' </summary>
    Private Sub tsmListaTerceroNomina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListaTerceroNomina.Click
        Procedimientos.ImprimirReporteComando(m_strSQL, "terceronominalista.rpt", PERMISOS, "Listado de Hojas de Vida")
    End Sub

    Private Sub tsmListaTerceroNominaFechaNacimiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListaTerceroNominaFechaNacimiento.Click
        Procedimientos.ImprimirReporteComando(m_strSQL, "terceronominalistafechanacimiento.rpt", PERMISOS, "Listado Hojas de Vida por Fecha Nacimiento")
    End Sub

    Private Sub tsmListaTerceroNominaTiempoLaboral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListaTerceroNominaTiempoLaboral.Click
        Procedimientos.ImprimirReporteComando(m_strSQL, "terceronominalistatiempolaboral.rpt", PERMISOS, "Listado Hojas de vida Tiempo Laboral")
    End Sub

    Private Sub tsmListaTerceroNominaNacionalidad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListaTerceroNominaNacionalidad.Click
        Procedimientos.ImprimirReporteComando(m_strSQL, "terceronominalistanacionalidad.rpt", PERMISOS, "Listado hojas de vida Nacionalidad")
    End Sub

    Private Sub tsmListaTerceroNominaPaisNacimiento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListaTerceroNominaPaisNacimiento.Click
        Procedimientos.ImprimirReporteComando(m_strSQL, "terceronominalistapaisnacimiento.rpt", PERMISOS, "Listado hojas de vida País Nacimiento")
    End Sub

    Private Sub tsmListaTerceroNominaGrupoSanguineo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmListaTerceroNominaGrupoSanguineo.Click
        Procedimientos.ImprimirReporteComando(m_strSQL, "terceronominalistagruposanguineo.rpt", PERMISOS, "Listado hojas de vida grupo Sanguíneo")
    End Sub

End Class
