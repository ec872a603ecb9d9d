' Event handlers for a personal-record entry form that keep dependent controls in step as the user
' edits. Choosing a country reloads that section's department list through LlenarObjeto, and the
' issuing-place department in turn reloads its city list. Code textboxes look up a name when they
' lose focus, and also open a selector when clicked with the mouse. Reference, profession and
' specialty rows are built from entry fields and added to grids, and the editable grids commit
' changes at once, treat Enter as Tab and tidy their rows when focus leaves. Two fields link
' events: m_strColNombre passes from CellBeginEdit to CellEndEdit, and
' cellTextBoxEducacionSuperior passes from EditingControlShowing to CellEndEdit.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports FirebirdSql.Data.FirebirdClient
Imports System.DirectoryServices

Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

#Region "COMBOS"

    ''' <summary>
    ''' Clears both child combos before the early exit, so an emptied country selection leaves no
    ''' stale department or city behind. Otherwise the departments are reloaded by filtering the
    ''' "departamento" table on the chosen country's ItemData.
    ''' </summary>
    Private Sub cboPaisExpedida_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaisExpedida.SelectedIndexChanged
        cboDepartamentoExpedida.Items.Clear()
        cboCiudadExpedida.Items.Clear()

        cboDepartamentoExpedida.Text = ""
        cboCiudadExpedida.Text = ""

        If cboPaisExpedida.SelectedIndex = -1 Then Exit Sub

        ' Single quotes in the key are doubled before being placed inside the quoted SQL literal;
        ' otherwise a quote in the value would end the literal early and break the filter.
        LlenarObjeto("departamento", "nom_dep", "cod_dep", "ide_pais ='" & Replace(cboPaisExpedida.ItemData, "'", "''") & "'", "nom_dep", cboDepartamentoExpedida, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Second level of the issuing-place cascade: a department change empties the city combo, then
    ''' refills it from "municipio" rows whose cod_dep matches the department's ItemData.
    ''' </summary>
    Private Sub cboDepartamentoExpedida_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartamentoExpedida.SelectedIndexChanged
        cboCiudadExpedida.Items.Clear()

        cboCiudadExpedida.Text = ""

        If cboDepartamentoExpedida.SelectedIndex = -1 Then Exit Sub

        LlenarObjeto("municipio", "nom_mun", "ide_mun", "cod_dep ='" & Replace(cboDepartamentoExpedida.ItemData, "'", "''") & "'", "nom_mun", cboCiudadExpedida, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Same country-to-department reload as the issuing-place handler, for the birth-place combos;
    ''' the city combo is emptied here as well.
    ''' </summary>
    Private Sub cboPaisNacimiento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaisNacimiento.SelectedIndexChanged
        cboDepartamentoNacimiento.Items.Clear()
        cboCiudadNacimiento.Items.Clear()

        cboDepartamentoNacimiento.Text = ""
        cboCiudadNacimiento.Text = ""

        If cboPaisNacimiento.SelectedIndex = -1 Then Exit Sub

        LlenarObjeto("departamento", "nom_dep", "cod_dep", "ide_pais ='" & Replace(cboPaisNacimiento.ItemData, "'", "''") & "'", "nom_dep", cboDepartamentoNacimiento, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Same country-to-department reload, for the correspondence/residence address combos.
    ''' </summary>
    Private Sub cboPaisCorrespondenciaResidencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaisCorrespondenciaResidencia.SelectedIndexChanged
        cboDepartamentoCorrespondenciaResidencia.Items.Clear()
        cboCiudadCorrespondenciaResidencia.Items.Clear()

        cboDepartamentoCorrespondenciaResidencia.Text = ""
        cboCiudadCorrespondenciaResidencia.Text = ""

        If cboPaisCorrespondenciaResidencia.SelectedIndex = -1 Then Exit Sub

        LlenarObjeto("departamento", "nom_dep", "cod_dep", "ide_pais ='" & Replace(cboPaisCorrespondenciaResidencia.ItemData, "'", "''") & "'", "nom_dep", cboDepartamentoCorrespondenciaResidencia, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Same country-to-department reload, for the combos of the work-experience entry fields.
    ''' </summary>
    Private Sub cboPaisExperienciaLaboral_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaisExperienciaLaboral.SelectedIndexChanged
        cboDepartamentoExperienciaLaboral.Items.Clear()
        cboCiudadExperienciaLaboral.Items.Clear()

        cboDepartamentoExperienciaLaboral.Text = ""
        cboCiudadExperienciaLaboral.Text = ""

        If cboPaisExperienciaLaboral.SelectedIndex = -1 Then Exit Sub

        LlenarObjeto("departamento", "nom_dep", "cod_dep", "ide_pais ='" & Replace(cboPaisExperienciaLaboral.ItemData, "'", "''") & "'", "nom_dep", cboDepartamentoExperienciaLaboral, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Same country-to-department reload, for the reference entry combos.
    ''' btnModificarFilaReferencia_Click depends on this handler when it sets the country and then
    ''' the department.
    ''' </summary>
    Private Sub cboPaisReferencia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaisReferencia.SelectedIndexChanged
        cboDepartamentoReferencia.Items.Clear()
        cboCiudadReferencia.Items.Clear()

        cboDepartamentoReferencia.Text = ""
        cboCiudadReferencia.Text = ""

        If cboPaisReferencia.SelectedIndex = -1 Then Exit Sub

        LlenarObjeto("departamento", "nom_dep", "cod_dep", "ide_pais ='" & Replace(cboPaisReferencia.ItemData, "'", "''") & "'", "nom_dep", cboDepartamentoReferencia, g_strConexion, -1)
    End Sub
#End Region

#Region "TEXTBOX"
    ''' <summary>
    ''' Bound to both ButtonClick and Leave. The event type name is compared in upper case, so the
    ''' selector opens only when the event arrives as MouseEventArgs. The name lookup always runs,
    ''' so leaving the box after typing a code also fills txtNombreCargoContrato.
    ''' </summary>
    Private Sub txtCodigoCargoContrato_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCargoContrato.ButtonClick, txtCodigoCargoContrato.Leave

        If e.GetType.Name.ToUpper = "mouseeventargs".ToUpper Then
            SeleccionarCargo(txtCodigoCargoContrato.Text)
        End If

        BuscarCargo(txtCodigoCargoContrato.Text, txtNombreCargoContrato)

    End Sub

    ''' <summary>
    ''' Same click-or-leave pattern as the position code: opens the selector only for a
    ''' MouseEventArgs event, then always looks up the cost-center name from the typed code.
    ''' </summary>
    Private Sub txtCodigoCentroCostoExperienciaLaboral_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCentroCostoExperienciaLaboral.ButtonClick, txtCodigoCentroCostoExperienciaLaboral.Leave

        If e.GetType.Name.ToUpper = "mouseeventargs".ToUpper Then
            SeleccionarCentroCosto(txtCodigoCentroCostoExperienciaLaboral.Text)
        End If

        BuscarCentroCosto(txtCodigoCentroCostoExperienciaLaboral.Text, txtNombreCentroCostoExperienciaLaboral)

    End Sub

    ''' <summary>
    ''' Leaving either the entry date or the exit date box recalculates the time worked, so the
    ''' result follows whichever date was edited last.
    ''' </summary>
    Private Sub mskFechaIngresoEntidad_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskFechaIngresoEntidad.Leave, mskFechaRetiroEntidad.Leave
        TiempoLaborando()
    End Sub

    Private Sub txt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrimerNombre.Leave, txtSegundoApellido.Leave, txtPrimerApellido.Leave, txtOtroNombre.Leave

    End Sub

    ''' <summary>
    ''' Replaces whatever is in the web-page box with the prefix, so the user types only the rest of
    ''' the address.
    ''' </summary>
    Private Sub btnInsertaHttp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertaHttp.Click
        txtPaginaWebEmpresa.Text = "http://www."
    End Sub

#End Region

#Region "DATAGRIDVIEW"

    ''' <summary>
    ''' Builds a reference row from the entry fields. The combo index maps to a stored code: 0 →
    ''' LAB, 1 → FAM, 2 → COM. Any other index leaves the type as an empty string.
    ''' </summary>
    Private Sub btnAsignarFilaReferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarFilaReferencia.Click

        Dim strTipoReferencia As String = ""

        ' Nothing is added unless the validation function returns True.
        If f_blnDatosCorrectosAsignarReferencia() = False Then Exit Sub

        With cboTipoReferencia
            Select Case .SelectedIndex
                Case 0 : strTipoReferencia = "LAB"
                Case 1 : strTipoReferencia = "FAM"
                Case 2 : strTipoReferencia = "COM"
            End Select
        End With

        With dgvReferencias
            ' The new row is assumed to be the last one, so RowCount - 1 addresses it; for
            ' example, with two existing rows the new row has index 2.
            .Rows.Add()

            With .Rows(.RowCount - 1)
                .Cells("nombre_referencia").Value = txtNombresApellidosReferencia.Text
                .Cells("tipo_referencia").Value = strTipoReferencia

                .Cells("ide_pais_referencia").Value = cboPaisReferencia.ItemData
                .Cells("nom_pais_referencia").Value = cboPaisReferencia.Text

                .Cells("cod_dep_referencia").Value = cboDepartamentoReferencia.ItemData
                .Cells("nom_dep_referencia").Value = cboDepartamentoReferencia.Text

                .Cells("ide_mun_referencia").Value = cboCiudadReferencia.ItemData
                .Cells("nom_mun_referencia").Value = cboCiudadReferencia.Text

                .Cells("email_referencia").Value = txtCorreoElectronicoReferencia.Text
                .Cells("tel_referencia").Value = txtTelefonoReferencia.Text
                .Cells("car_referencia").Value = txtCargoReferencia.Text
            End With
        End With

        ' The entry fields are cleared only after the row is stored, so the grid keeps the typed
        ' values.
        LimpiaReferencia()

    End Sub

    ''' <summary>
    ''' Editing works by moving the current row back into the entry fields and deleting it from the
    ''' grid; the user then re-adds it with btnAsignarFilaReferencia. The fields are cleared first
    ''' so nothing from an earlier entry mixes with the loaded row.
    ''' </summary>
    Private Sub btnModificarFilaReferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarFilaReferencia.Click
        LimpiaReferencia()

        With dgvReferencias

            With .Rows(.CurrentRow.Index)
                ' The stored type code is matched in upper case and mapped back to the combo index
                ' that btnAsignarFilaReferencia_Click turned into that code.
                Select Case .Cells("tipo_referencia").Value.ToString.ToUpper

                    Case "LAB"
                        cboTipoReferencia.SelectedIndex = 0
                    Case "FAM"
                        cboTipoReferencia.SelectedIndex = 1
                    Case "COM"
                        cboTipoReferencia.SelectedIndex = 2

                End Select

                txtNombresApellidosReferencia.Text = .Cells("nombre_referencia").Value()

                ' The country is selected first because its SelectedIndexChanged handler clears
                ' and reloads the department list; selecting the department before that would be
                ' wiped out.
                f_intEncontrarObjetoLista(cboPaisReferencia, .Cells("ide_pais_referencia").Value, 0)
                f_intEncontrarObjetoLista(cboDepartamentoReferencia, .Cells("cod_dep_referencia").Value, 0)
                f_intEncontrarObjetoLista(cboCiudadReferencia, .Cells("ide_mun_referencia").Value, 0)

                txtCorreoElectronicoReferencia.Text = .Cells("email_referencia").Value()
                txtTelefonoReferencia.Text = .Cells("tel_referencia").Value()
                txtCargoReferencia.Text = .Cells("car_referencia").Value()

            End With

            ' The row is removed after its values are copied. The button is then disabled so a
            ' second click cannot act on another row until the grid is entered again.
            .Rows.RemoveAt(.CurrentRow.Index)
            btnModificarFilaReferencia.Enabled = False

        End With
    End Sub

    ''' <summary>
    ''' The modify button is enabled on entry only when the grid has rows; with 0 rows it stays
    ''' disabled, so the modify handler is not reached without a current row.
    ''' </summary>
    Private Sub dgvExperienciaLaboral_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvExperienciaLaboral.Enter
        With dgvExperienciaLaboral
            btnModificarFilaExperiencia.Enabled = .RowCount > 0
        End With
    End Sub

    ''' <summary>
    ''' Same rule for the references grid: the modify button is usable only if there is at least one
    ''' row.
    ''' </summary>
    Private Sub dgvReferencias_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvReferencias.Enter
        With dgvReferencias
            btnModificarFilaReferencia.Enabled = .RowCount > 0
        End With
    End Sub

#End Region

#Region "CONOCIMIENTOS ADICIONALES"

    Private Sub dgvConocimientosAdicionales_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvConocimientosAdicionales.CellClick
        If dgvConocimientosAdicionales.RowCount <> 0 Then
            Dim intFilaSeleccionada As Integer

            intFilaSeleccionada = dgvConocimientosAdicionales.CurrentRow.Index
        End If
    End Sub

    ''' <summary>
    ''' For every row except the first, drops the editing-textbox reference that
    ''' dgvEducacionSuperior_EditingControlShowing stores.
    ''' </summary>
    Private Sub dgvConocimientosAdicionales_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvConocimientosAdicionales.CellEndEdit
        If e.RowIndex <> 0 Then
            Dim intFila As Integer = e.RowIndex

            cellTextBoxEducacionSuperior = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Commits a dirty cell as soon as its value changes, instead of waiting for the cell to lose
    ''' focus, so the grid value matches the editor straight away.
    ''' </summary>
    Private Sub dgvConocimientosAdicionales_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvConocimientosAdicionales.CurrentCellDirtyStateChanged
        With dgvConocimientosAdicionales
            If .IsCurrentCellDirty Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Styles only text editors, in 10-point bold dark violet on the Info background; the style
    ''' applies while the cell is being edited.
    ''' </summary>
    Private Sub dgvConocimientosAdicionales_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvConocimientosAdicionales.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            With e.CellStyle
                .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
                .ForeColor = System.Drawing.Color.DarkViolet
                .BackColor = SystemColors.Info
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter is suppressed, which stops the grid's own Enter handling, and a Tab is queued in its
    ''' place, so the focus moves to the next cell instead of the next row.
    ''' </summary>
    Private Sub dgvConocimientosAdicionales_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvConocimientosAdicionales.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Runs each time focus leaves the grid, so duplicate and empty knowledge rows are cleaned up
    ''' before the user works elsewhere.
    ''' </summary>
    Private Sub dgvConocimientosAdicionales_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvConocimientosAdicionales.Leave
        ''Eliminar filas repetidas, sin tener en cuenta las vacias
        QuitarFilaRepetida(dgvConocimientosAdicionales, "conocimiento_adicional")

        ''Eliminar El último registro si está vacío
        EliminarFilas(dgvConocimientosAdicionales, "conocimiento_adicional")
    End Sub

#End Region

#Region "EDUCACION SUPERIOR"
    ''' <summary>
    ''' Records the name of the column being edited so CellEndEdit knows which column just finished.
    ''' Header positions give negative indexes and are ignored, and errors while reading the column
    ''' are suppressed until On Error GoTo 0.
    ''' </summary>
    Private Sub dgvEducacionSuperior_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvEducacionSuperior.CellBeginEdit
        On Error Resume Next

        'Si no está en una fila o columna obvio que sale
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        'Guarda el nombre
        With dgvEducacionSuperior
            m_strColNombre = .Columns(e.ColumnIndex).Name
        End With
        On Error GoTo 0

    End Sub

    Private Sub dgvEducacionSuperior_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEducacionSuperior.CellClick

        If dgvEducacionSuperior.RowCount <> 0 Then
            Dim intFilaSeleccionada As Integer

            intFilaSeleccionada = dgvEducacionSuperior.CurrentRow.Index

        End If

    End Sub

    ''' <summary>
    ''' If the column recorded in CellBeginEdit is one of the three numeric columns (semester, end
    ''' year, hours), the stored editing textbox is released. The names are compared in lower case,
    ''' so letter case does not matter. The row clean-up then runs after every edit, whatever the
    ''' column.
    ''' </summary>
    Private Sub dgvEducacionSuperior_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEducacionSuperior.CellEndEdit
        With dgvEducacionSuperior
            If m_strColNombre.ToLower = .Columns("semestre_aprobo").Name.ToLower Or m_strColNombre.ToLower = .Columns("anno_termina").Name.ToLower Or m_strColNombre.ToLower = .Columns("intensidad_horas").Name.ToLower Then
                cellTextBoxEducacionSuperior = Nothing
            End If
        End With

        ''Eliminar El último registro si está vacío
        EliminaFilaVacia(dgvEducacionSuperior, "modalidad_academica", -1)
    End Sub

    ''' <summary>
    ''' Checks the year column (index 6) before the value is accepted. Validation is skipped for the
    ''' new-row placeholder, for read-only cells and for empty values, so a year can be left blank.
    ''' </summary>
    Private Sub dgvEducacionSuperior_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvEducacionSuperior.CellValidating
        With dgvEducacionSuperior

            If Not .Rows(e.RowIndex).IsNewRow() Then

                If .Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = True Then Exit Sub

                If Not String.IsNullOrEmpty(Convert.ToString(e.FormattedValue)) Then
                    If e.ColumnIndex = 6 Then
                        ' The reference year comes from the server's date, fetched again on every
                        ' validation, not from the local clock.
                        g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)
                        ' Select Case True stops at the first failing rule and cancels the edit,
                        ' so the cursor stays in the cell. For example, "199" fails the 4-digit
                        ' rule, and "1899" passes the length and upper-bound checks but fails the
                        ' 1900 minimum.
                        Select Case True

                            Case e.FormattedValue.ToString.Length = 0
                                MessageBox.Show("Ingrese el año.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                e.Cancel = True

                            Case e.FormattedValue.ToString.Length < 4
                                MessageBox.Show("El año no puede tener menos de 4 dígitos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                e.Cancel = True

                            Case CInt(e.FormattedValue) > g_dtmFechaServidor.Year
                                MessageBox.Show("El año no puede ser mayor que el actual (" & g_dtmFechaServidor.Year & ").", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                e.Cancel = True

                            Case CInt(e.FormattedValue) < 1900
                                MessageBox.Show("El año no puede ser menor a 1900.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                e.Cancel = True

                        End Select


                    End If
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Immediate commit, as in the other grids, so changes reach the grid at once instead of when
    ''' the cell is left.
    ''' </summary>
    Private Sub dgvEducacionSuperior_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEducacionSuperior.CurrentCellDirtyStateChanged
        With dgvEducacionSuperior
            If .IsCurrentCellDirty Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Keeps the active text editor in cellTextBoxEducacionSuperior until CellEndEdit releases it
    ''' for the numeric columns; the editor styling matches the additional-knowledge grid.
    ''' </summary>
    Private Sub dgvEducacionSuperior_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvEducacionSuperior.EditingControlShowing
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            cellTextBoxEducacionSuperior = e.Control

            With e.CellStyle
                .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
                .ForeColor = System.Drawing.Color.DarkViolet
                .BackColor = SystemColors.Info
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter acts as Tab here as well, moving across the row instead of down to the next row.
    ''' </summary>
    Private Sub dgvEducacionSuperior_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvEducacionSuperior.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' On leaving the grid only the empty-row clean-up runs; this grid gets no duplicate removal.
    ''' </summary>
    Private Sub dgvEducacionSuperior_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvEducacionSuperior.Leave
        ''Eliminar El último registro si está vacío
        EliminarFilas(dgvEducacionSuperior, "modalidad_academica")

    End Sub

#End Region


#Region "TABPAGE LANGUAJE"

    ''' <summary>
    ''' Each click with rows present runs the empty-row clean-up on the clicked row, so the language
    ''' grid is tidied during editing and not only when focus leaves.
    ''' </summary>
    Private Sub dgvIdioma_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIdioma.CellClick
        If dgvIdioma.RowCount <> 0 Then
            Dim intFilaSeleccionada As Integer

            intFilaSeleccionada = dgvIdioma.CurrentRow.Index

            ''Eliminar El último registro si está vacío
            EliminaFilaVacia(dgvIdioma, "nom_idioma", intFilaSeleccionada)

        End If

    End Sub

    Private Sub dgvIdioma_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIdioma.CellEndEdit
        If e.RowIndex <> 0 Then
            Dim intFila As Integer = e.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Immediate commit of dirty language cells, so the edited value reaches the grid at once.
    ''' </summary>
    Private Sub dgvIdioma_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvIdioma.CurrentCellDirtyStateChanged
        With dgvIdioma
            If .IsCurrentCellDirty Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter becomes Tab, moving to the next cell of the language grid.
    ''' </summary>
    Private Sub dgvIdioma_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvIdioma.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Duplicate language names are removed first, then empty rows, each time focus leaves the
    ''' grid.
    ''' </summary>
    Private Sub dgvIdioma_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvIdioma.Leave
        ''Eliminar filas repetidas, sin tener en cuenta las vacias
        QuitarFilaRepetida(dgvIdioma, "nom_idioma")

        ''Eliminar El último registro si está vacío
        EliminarFilas(dgvIdioma, "nom_idioma")

    End Sub

#End Region

#Region "TABPAGE PROFESION"

    ''' <summary>
    ''' Click-or-leave pattern again: a mouse click opens the profession selector, and the code is
    ''' always looked up to fill txtNombreProfesion.
    ''' </summary>
    Private Sub txtCodigoProfesion_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoProfesion.ButtonClick, txtCodigoProfesion.Leave
        If e.GetType.Name.ToUpper = "mouseeventargs".ToUpper Then
            SeleccionarProfesion(txtCodigoProfesion.Text)
        End If

        BuscarProfesion(txtCodigoProfesion.Text, txtNombreProfesion)
    End Sub

    ''' <summary>
    ''' A profession can be added only when the lookup has filled its name. A code already present
    ''' in the cod_profesion column is rejected, and the focus goes back to the code box in both
    ''' cases.
    ''' </summary>
    Private Sub btnAsignarProfesion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarProfesion.Click
        If txtNombreProfesion.TextLength = 0 Then
            MessageBox.Show("Ingrese una profesión.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCodigoProfesion.Focus()
            Exit Sub
        End If

        If BuscarDatoAsignadoGrilla2(dgvProfesion, "cod_profesion", txtCodigoProfesion.Text, "El código") = True Then
            txtCodigoProfesion.Focus()
            Exit Sub
        End If

        With dgvProfesion
            .Rows.Add()

            With .Rows(.RowCount - 1)
                ' The identifier is taken from the name box's Tag, which the lookup is expected to
                ' set; the code and name come from the visible boxes.
                .Cells("ide_profesion").Value = txtNombreProfesion.Tag
                .Cells("cod_profesion").Value = txtCodigoProfesion.Text
                .Cells("nom_profesion").Value = txtNombreProfesion.Text
            End With

        End With

        ' The Tag is cleared together with the text, so a later add cannot reuse this profession's
        ' identifier when no new lookup has been done.
        txtNombreProfesion.Tag = ""

        txtCodigoProfesion.Text = "" ''Limpia
        txtNombreProfesion.Text = "" ''Limpia

    End Sub

    ''' <summary>
    ''' Same pattern as the profession code: a mouse click opens the specialty selector, then the
    ''' name is always looked up from the code.
    ''' </summary>
    Private Sub txtCodigoEspecialidad_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoEspecialidad.ButtonClick, txtCodigoEspecialidad.Leave
        If e.GetType.Name.ToUpper = "mouseeventargs".ToUpper Then
            SeleccionarEspecialidad(txtCodigoEspecialidad.Text)
        End If

        BuscarEspecialidad(txtCodigoEspecialidad.Text, txtNombreEspecialidad)
    End Sub

    ''' <summary>
    ''' Same add rules as professions: the name must be filled and the code must not already be in
    ''' cod_especialidad. After the add, the identifier Tag and both boxes are cleared.
    ''' </summary>
    Private Sub btnAsignarEspecialidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignarEspecialidad.Click
        If txtNombreEspecialidad.TextLength = 0 Then
            MessageBox.Show("Ingrese una especialidad.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCodigoEspecialidad.Focus()
            Exit Sub
        End If

        If BuscarDatoAsignadoGrilla2(dgvEspecialidad, "cod_especialidad", txtCodigoEspecialidad.Text, "El código") = True Then
            txtCodigoEspecialidad.Focus()
            Exit Sub
        End If

        With dgvEspecialidad
            .Rows.Add()

            With .Rows(.RowCount - 1)
                .Cells("ide_especialidad").Value = txtNombreEspecialidad.Tag
                .Cells("cod_especialidad").Value = txtCodigoEspecialidad.Text
                .Cells("nom_especialidad").Value = txtNombreEspecialidad.Text
            End With

        End With

        txtNombreEspecialidad.Tag = ""

        txtCodigoEspecialidad.Text = "" ''Limpia
        txtNombreEspecialidad.Text = "" ''Limpia

    End Sub

    ''' <summary>
    ''' The label is recalculated on every add and every removal. FormatNumber with 0 decimals shows
    ''' whole numbers with digit grouping, and an empty grid shows the caption with no number.
    ''' </summary>
    Private Sub dgvProfesion_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvProfesion.RowsAdded
        If dgvProfesion.RowCount <> 0 Then
            lblProfesionAsignadas.Text = "Total asignadas: " + FormatNumber(dgvProfesion.RowCount, 0)
        Else
            lblProfesionAsignadas.Text = "Total asignadas: "
        End If
    End Sub

    Private Sub dgvProfesion_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvProfesion.RowsRemoved
        If dgvProfesion.RowCount <> 0 Then
            lblProfesionAsignadas.Text = "Total asignadas: " + FormatNumber(dgvProfesion.RowCount, 0)
        Else
            lblProfesionAsignadas.Text = "Total asignadas: "
        End If
    End Sub

    ''' <summary>
    ''' Same count label for the specialty grid, refreshed on every add or removal.
    ''' </summary>
    Private Sub dgvEspecialidad_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvEspecialidad.RowsAdded
        If dgvEspecialidad.RowCount <> 0 Then
            lblEspecialidadAsignadas.Text = "Total asignadas: " + FormatNumber(dgvEspecialidad.RowCount, 0)
        Else
            lblEspecialidadAsignadas.Text = "Total asignadas: "
        End If
    End Sub

    Private Sub dgvEspecialidad_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvEspecialidad.RowsRemoved
        If dgvEspecialidad.RowCount <> 0 Then
            lblEspecialidadAsignadas.Text = "Total asignadas: " + FormatNumber(dgvEspecialidad.RowCount, 0)
        Else
            lblEspecialidadAsignadas.Text = "Total asignadas: "
        End If
    End Sub

#End Region

    ''' <summary>
    ''' One row is left out of the count, so a grid holding a single row shows no number, and four
    ''' rows show "Total asignados: 3".
    ''' </summary>
    Private Sub dgvEducacionSuperior_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvEducacionSuperior.RowsAdded

        If dgvEducacionSuperior.RowCount > 1 Then
            lblEducacionAsignadas.Text = "Total asignados: " + FormatNumber(dgvEducacionSuperior.RowCount - 1, 0)
        Else
            lblEducacionAsignadas.Text = "Total asignados: "
        End If
    End Sub

    ''' <summary>
    ''' Removal uses the same minus-one count as additions, so the label stays consistent after rows
    ''' are deleted.
    ''' </summary>
    Private Sub dgvEducacionSuperior_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvEducacionSuperior.RowsRemoved
        If dgvEducacionSuperior.RowCount > 1 Then
            lblEducacionAsignadas.Text = "Total asignados: " + FormatNumber(dgvEducacionSuperior.RowCount - 1, 0)
        Else
            lblEducacionAsignadas.Text = "Total asignados: "
        End If
    End Sub
End Class
