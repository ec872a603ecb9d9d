' Keeps the work-experience grid of the personnel form in step with its editing fields and totals.
' The add button turns combo positions into short codes, appends a grid row and recomputes the
' totals. The modify button takes the current row back out: it decodes the codes into combo
' positions, reloads the fields and removes the row, so the data returns to the grid only by
' adding it again. TotalEmpleoExperiencia rebuilds the counts and the year/month totals from the
' grid after each change, and EncontrarEsActual decides whether the current-job checkbox may be
' used. The same file also handles the military booklet toggle, the photo picker, the age label
' and a check on leaving the identification field against the tercero and thu_hoja_vida_tercero
' tables.
Imports sys_talento_humano.Nomina
Imports sys_talento_humano.ModuloNomina
Imports SySObjects

Partial Public Class frmPersonalRegistro
    Inherits Form

    '---------------------------------------------------------------------------------------
    ' Procedimiento : btnAsignarFilaExperiencia_Click
    ' DateTime      : 24/09/2010 07:42
    ' Purpose       : Asigna una nueva fila con una experiencia Laboral
    '---------------------------------------------------------------------------------------
    '

    Private Sub btnAsignarFilaExperiencia_Click(sender As Object, e As EventArgs) Handles btnAsignarFilaExperiencia.Click
        Dim strTipoEmpresa As String = ""
        Dim strhorario As String = ""
        Dim strCausaRetiro As String = ""
        Dim strTipoContrato As String = ""
        Dim strModalidadContrato As String = ""

        ' Nothing happens unless validation passes; the row, the field clearing and the retotal
        ' all sit inside this branch.
        If f_blnDatosCorrectosAsignarExperienciaLaboral() Then

            With dgvExperienciaLaboral
                ' Each index-to-code mapping must follow the item order of its combo and mirror
                ' the reverse mapping in btnModificarFilaExperiencia_Click. An index with no case, such as
                ' -1, stores an empty code.
                Select Case cboTipoEmpresa.SelectedIndex
                    Case 0
                        strTipoEmpresa = "PRI"
                    Case 1
                        strTipoEmpresa = "PUB"
                    Case 2
                        strTipoEmpresa = "IND"
                End Select

                ' Schedule codes are TC, MT and TP for indices 0 to 2.
                Select Case cbostrHorario.SelectedIndex
                    Case 0
                        strhorario = "TC"
                    Case 1
                        strhorario = "MT"
                    Case 2
                        strhorario = "TP"
                End Select

                ' Only two retirement causes are mapped, so any index other than 0 or 1 stores an
                ' empty code.
                Select Case cboCausaRetiro.SelectedIndex
                    Case 0
                        strCausaRetiro = "01"
                    Case 1
                        strCausaRetiro = "02"
                End Select

                ' Contract types take five codes in a fixed index order;
                ' btnModificarFilaExperiencia_Click decodes them with the same order.
                Select Case cboTipoContrato.SelectedIndex
                    Case 0 : strTipoContrato = "TEF"
                    Case 1 : strTipoContrato = "TEI"
                    Case 2 : strTipoContrato = "POL"
                    Case 3 : strTipoContrato = "OCA"
                    Case 4 : strTipoContrato = "PPS"
                End Select

                Select Case cboModalidadContrato.SelectedIndex
                    Case 0 : strModalidadContrato = "DIR"
                    Case 1 : strModalidadContrato = "PAG"
                End Select

                ' The new row is then addressed as the last row, RowCount - 1, so every cell below
                ' is written into the row just added.
                .Rows.Add()

                With .Rows(.RowCount - 1)
                    .Cells("nom_empresa").Value = txtEmpresaEntidad.Text
                    .Cells("tipo_empresa").Value = strTipoEmpresa
                    .Cells("horario").Value = strhorario
                    .Cells("causa_retiro").Value = strCausaRetiro
                    .Cells("fec_ingreso").Value = mskFechaIngresoEntidad.Text
                    ' A current job keeps an empty retire-date cell, which
                    ' btnModificarFilaExperiencia_Click later hands to f_strFechaDevolverMSK.
                    .Cells("fec_retiro").Value = If(chkEmpleoActual.Checked,
                                                    "",
                                                    mskFechaRetiroEntidad.Text)

                    ' The flag is stored as a Boolean; EncontrarEsActual and the modify handler
                    ' read it back with Convert.ToBoolean.
                    .Cells("esactual").Value = chkEmpleoActual.Checked

                    ' Years and months come from two separate calls with the same dd/MM/yyyy texts
                    ' that differ only in the requested unit. TotalEmpleoExperiencia later reads
                    ' both cells through Val, so a non-numeric result counts as 0.
                    .Cells("años").Value =
                        f_dtmDiferenciaFechas(mskFechaIngresoEntidad.Text,
                                                  mskFechaRetiroEntidad.Text,
                                                  Procedimientos_Rey.ResultadoDiferenciaFecha.Años, False, "dd/MM/yyyy", True)
                    .Cells("meses").Value =
                        f_dtmDiferenciaFechas(mskFechaIngresoEntidad.Text,
                                                 mskFechaRetiroEntidad.Text,
                                                 Procedimientos_Rey.ResultadoDiferenciaFecha.Meses, False, "dd/MM/yyyy", True)
                    ' Each place is stored as an id plus its display text. The modify handler
                    ' reselects the combos by the ids, while the grid shows the names.
                    .Cells("ide_pais").Value = pg.ItemData(cboPaisExperienciaLaboral)
                    .Cells("nom_pais").Value = cboPaisExperienciaLaboral.Text
                    .Cells("cod_dep").Value = pg.ItemData(cboDepartamentoExperienciaLaboral)
                    .Cells("nom_dep").Value = cboDepartamentoExperienciaLaboral.Text
                    .Cells("ide_mun").Value = pg.ItemData(cboCiudadExperienciaLaboral)
                    .Cells("nom_mun").Value = cboCiudadExperienciaLaboral.Text
                    .Cells("email_empresa").Value = txtCorreoElectronicoEmpresa.Text
                    .Cells("pag_web").Value = txtPaginaWebEmpresa.Text
                    .Cells("tel_empresa").Value = txtTelefonoEmpresa.Text
                    .Cells("dir_empresa").Value = txtDireccionEmpresa.Text
                    .Cells("cod_cargo").Value = txtCodigoCargoContrato.Text
                    .Cells("nom_cargo").Value = txtNombreCargoContrato.Text
                    .Cells("tipo_contrato").Value = strTipoContrato
                    .Cells("modalidad_contrato").Value = strModalidadContrato
                    .Cells("cod_centro_costo").Value = txtCodigoCentroCostoExperienciaLaboral.Text
                    .Cells("nom_centro_costo").Value = txtNombreCentroCostoExperienciaLaboral.Text
                    .Cells("descripcion_labor").Value = txtDescripcionLaboresDesempeñadas.Text

                End With

                ' The checkbox is cleared after its value was stored, then disabled while any row
                ' is flagged current, so this button cannot add a second current job while one is
                ' already in the grid.
                If chkEmpleoActual.Checked Then chkEmpleoActual.Checked = False
                chkEmpleoActual.Enabled = Not EncontrarEsActual()

            End With

            ' Clearing must come after the row is written, because every cell above reads from
            ' these fields.
            Call LimpiaExperienciaLaboral()

            ' Totals are rebuilt from the whole grid, including the row just added.
            Call TotalEmpleoExperiencia()

        End If

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : btnModificarFilaExperiencia_Click
    ' DateTime      : 24/09/2010 10:54
    ' Purpose       : Modifica los detalles de la fila seleccionada
    '---------------------------------------------------------------------------------------
    '
    Private Sub btnModificarFilaExperiencia_Click(sender As Object, e As EventArgs) Handles btnModificarFilaExperiencia.Click

        ' Fields are cleared first, so a combo whose stored code matches no case keeps whatever
        ' state LimpiaExperienciaLaboral leaves.
        Call LimpiaExperienciaLaboral()

        With dgvExperienciaLaboral
            ' A current row must exist; if CurrentRow is Nothing, reading its Index throws before
            ' any field is filled.
            With .Rows(.CurrentRow.Index)
                txtEmpresaEntidad.Text = .Cells("nom_empresa").Value

                ' Codes are compared after ToUpper, so a code stored in lowercase still selects
                ' the right item.
                Select Case .Cells("tipo_empresa").Value.ToString.ToUpper
                    Case "PRI" : cboTipoEmpresa.SelectedIndex = 0
                    Case "PUB" : cboTipoEmpresa.SelectedIndex = 1
                    Case "IND" : cboTipoEmpresa.SelectedIndex = 2
                End Select

                Select Case .Cells("horario").Value.ToString.ToUpper
                    Case "TC" : cbostrHorario.SelectedIndex = 0
                    Case "MT" : cbostrHorario.SelectedIndex = 1
                    Case "TP" : cbostrHorario.SelectedIndex = 2
                End Select

                Select Case .Cells("causa_retiro").Value.ToString.ToUpper
                    Case "01" : cboCausaRetiro.SelectedIndex = 0
                    Case "02" : cboCausaRetiro.SelectedIndex = 1
                End Select

                Select Case .Cells("tipo_contrato").Value.ToString.ToUpper
                    Case "TEF" : cboTipoContrato.SelectedIndex = 0
                    Case "TEI" : cboTipoContrato.SelectedIndex = 1
                    Case "POL" : cboTipoContrato.SelectedIndex = 2
                    Case "OCA" : cboTipoContrato.SelectedIndex = 3
                    Case "PPS" : cboTipoContrato.SelectedIndex = 4
                End Select

                Select Case .Cells("modalidad_contrato").Value.ToString.ToUpper
                    Case "DIR" : cboModalidadContrato.SelectedIndex = 0
                    Case "PAG" : cboModalidadContrato.SelectedIndex = 1
                End Select

                ' Both dates are converted back into mask text using the dd/MM/yyyy pattern that
                ' the add handler stores.
                mskFechaIngresoEntidad.Text = f_strFechaDevolverMSK(.Cells("fec_ingreso").Value, "dd/MM/yyyy")
                mskFechaRetiroEntidad.Text = f_strFechaDevolverMSK(.Cells("fec_retiro").Value, "dd/MM/yyyy")

                ' Only a current-job row re-checks and re-enables the checkbox. That row is
                ' removed below, so the form now holds the current job; other rows leave the
                ' checkbox as the clearing left it.
                If Convert.ToBoolean(.Cells("esactual").Value) Then
                    chkEmpleoActual.Checked = True
                    chkEmpleoActual.Enabled = True
                End If

                ' The place combos are matched by the stored ids rather than by the stored names.
                pg.f_intEncontrarObjetoLista(cboPaisExperienciaLaboral, .Cells("ide_pais").Value, 0)
                pg.f_intEncontrarObjetoLista(cboDepartamentoExperienciaLaboral, .Cells("cod_dep").Value, 0)
                pg.f_intEncontrarObjetoLista(cboCiudadExperienciaLaboral, .Cells("ide_mun").Value, 0)

                txtCorreoElectronicoEmpresa.Text = .Cells("email_empresa").Value
                txtPaginaWebEmpresa.Text = .Cells("pag_web").Value
                txtTelefonoEmpresa.Text = .Cells("tel_empresa").Value
                txtDireccionEmpresa.Text = .Cells("dir_empresa").Value
                txtCodigoCargoContrato.Text = .Cells("cod_cargo").Value
                ' Cargo and cost-center names are not copied from the row. BuscarCargo and
                ' BuscarCentroCosto look them up again from the codes and fill the name boxes.
                Call BuscarCargo(txtCodigoCargoContrato.Text, txtNombreCargoContrato)
                txtCodigoCentroCostoExperienciaLaboral.Text = .Cells("cod_centro_costo").Value
                Call BuscarCentroCosto(txtCodigoCentroCostoExperienciaLaboral.Text, txtNombreCentroCostoExperienciaLaboral)
                txtDescripcionLaboresDesempeñadas.Text = .Cells("descripcion_labor").Value

            End With

            ' Removing the row makes the edit a take-out-and-re-add: the data goes back into the
            ' grid only through btnAsignarFilaExperiencia_Click.
            .Rows.RemoveAt(.CurrentRow.Index)

            ' Both recalculations run after the removal, so they see the grid without the row
            ' being edited.
            Call TiempoLaborando()
            Call TotalEmpleoExperiencia()

            ' The modify button is turned off after use; nothing in this file turns it back on.
            btnModificarFilaExperiencia.Enabled = False
        End With

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : chkLibretaMilitar_CheckedChanged
    ' DateTime      : 03/11/2010 09:10
    ' Purpose       : Habilita/Desabilita los elementos para editar la informacion del
    '                 servicio militar
    '---------------------------------------------------------------------------------------
    '
    Private Sub chkLibretaMilitar_CheckedChanged(sender As Object, e As EventArgs) Handles chkLibretaMilitar.CheckedChanged
        'Habhilita , DesHabilita la informacion del Servicio Militar
        grpLibretaMilitar.Enabled = chkLibretaMilitar.Checked
        ' Checking selects the first class and moves focus to the booklet number. Unchecking
        ' selects the "none" class and jumps to the birth date.
        If grpLibretaMilitar.Enabled Then
            rbtClasePrimera.Checked = True
            txtNumeroLibretaMilitar.Focus()
        Else
            rbtClaseNinguna.Checked = True
            mskFechaNacimiento.Focus()
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : btnBuscarImagen_Click
    ' DateTime      : 23/01/2011 11:03:47
    ' Purpose       : Muestra la ventana para buscar una imagen en el equipo local y mostrar
    '                 el resultado en el componente de imagen
    '---------------------------------------------------------------------------------------
    '
    Private Sub btnBuscarImagen_Click(sender As Object, e As EventArgs) Handles btnBuscarImagen.Click
        ' The current path is passed in and replaced by the value f_strAbrirImagen returns; that
        ' call also receives picPersona.
        txtRutaImagen.Text = Imagen.f_strAbrirImagen(picPersona, txtRutaImagen.Text, "")
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : EncontrarEsActual
    ' DateTime      : 21/08/2015 16:22
    ' Purpose       : Busca si existe alguna experiencia laboral actual
    '---------------------------------------------------------------------------------------
    '
    Private Function EncontrarEsActual() As Boolean
        ' The scan stops at the first row flagged current; an empty grid returns False.
        Dim blnExiste As Boolean = False

        With dgvExperienciaLaboral
            For intFila = 0 To .RowCount - 1
                ' A cell holding Nothing converts to False, so rows without the flag do not count
                ' as current.
                If Convert.ToBoolean(.Rows(intFila).Cells("esactual").Value) Then
                    blnExiste = True
                    Exit For
                End If
            Next
        End With

        Return blnExiste

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedimiento : TotalEmpleoExperiencia
    ' DateTime      : 20/01/2010 11:24
    ' Purpose       : Totaliza en la Oracion Experiencia Laboral
    '---------------------------------------------------------------------------------------
    '
    Private Sub TotalEmpleoExperiencia()
        ' Counts rows per employer code and sums their years and months. It folds each group's
        ' months into whole years, then adds the three groups into overall totals. Every row is
        ' read again on each call, so no running state is kept between calls.
        Dim intEmpleoPublico As Integer = 0
        Dim intEmpleoPrivado As Integer = 0
        Dim intEmpleoIndependiente As Integer = 0
        Dim intFila As Integer
        Dim intAñosPublico As Integer = 0
        Dim intMesesPublico As Integer = 0
        Dim intAñosPrivado As Integer = 0
        Dim intMesesPrivado As Integer = 0
        Dim intAñosIndependiente As Integer = 0
        Dim intMesesIndependiente As Integer = 0

        ' The public, private and overall boxes are blanked before being filled again below.
        txtTotalPublicoAños.Text = ""
        txtTotalPublicoMeses.Text = ""
        txtTotalPrivadoAños.Text = ""
        txtTotalPrivadoMeses.Text = ""

        txtTotalExperienciaAños.Text = ""
        txtTotalExperienciaMeses.Text = ""

        txtTotalPrivado.Text = ""
        txtTotalPublico.Text = ""
        txtTotalPublicoPrivado.Text = ""

        ' Unlike the public and private boxes, the independent totals are not blanked; an empty
        ' one becomes 0, and all of them are overwritten after the loop.
        If txtTotalIndependienteAños.Text = "" Then txtTotalIndependienteAños.Text = 0
        If txtTotalIndependienteMeses.Text = "" Then txtTotalIndependienteMeses.Text = 0

        With dgvExperienciaLaboral
            For intFila = 0 To .RowCount - 1

                ' Rows whose code is not PRI, PUB or IND are left out of every count and sum,
                ' including the combined count.
                Select Case .Rows(intFila).Cells("tipo_empresa").Value.ToString.ToUpper
                    Case "PRI"
                        intEmpleoPrivado += 1
                        intAñosPrivado += Val(Convert.ToString(.Rows(intFila).Cells("años").Value))
                        intMesesPrivado += Val(Convert.ToString(.Rows(intFila).Cells("meses").Value))
                    Case "PUB"
                        intEmpleoPublico += 1
                        intAñosPublico += Val(Convert.ToString(.Rows(intFila).Cells("años").Value))
                        intMesesPublico += Val(Convert.ToString(.Rows(intFila).Cells("meses").Value))
                    Case "IND"
                        intEmpleoIndependiente += 1
                        intAñosIndependiente += Val(Convert.ToString(.Rows(intFila).Cells("años").Value))
                        intMesesIndependiente += Val(Convert.ToString(.Rows(intFila).Cells("meses").Value))
                End Select

            Next
        End With

        ' Months of 12 or more carry into years. For example, 2 years and 27 months gives 27 \ 12
        ' = 2, so 4 years and 27 - 24 = 3 months.
        If intMesesPublico >= 12 Then
            Dim intResidual As Integer = intMesesPublico \ 12

            txtTotalPublicoAños.Text = intAñosPublico + intResidual
            txtTotalPublicoMeses.Text = intMesesPublico - intResidual * 12
        Else
            txtTotalPublicoAños.Text = intAñosPublico
            txtTotalPublicoMeses.Text = intMesesPublico
        End If

        ' Same carry for the private group, written months first.
        If intMesesPrivado >= 12 Then
            Dim intResidual As Integer = intMesesPrivado \ 12

            txtTotalPrivadoMeses.Text = intMesesPrivado - intResidual * 12
            txtTotalPrivadoAños.Text = intAñosPrivado + intResidual
        Else
            txtTotalPrivadoMeses.Text = intMesesPrivado
            txtTotalPrivadoAños.Text = intAñosPrivado
        End If

        ' Same carry for the independent group.
        If intMesesIndependiente >= 12 Then
            Dim intResidual As Integer = intMesesIndependiente \ 12

            txtTotalIndependienteMeses.Text = intMesesIndependiente - intResidual * 12
            txtTotalIndependienteAños.Text = intAñosIndependiente + intResidual
        Else
            txtTotalIndependienteMeses.Text = intMesesIndependiente
            txtTotalIndependienteAños.Text = intAñosIndependiente
        End If

        'Calculo total experiencia
        Dim intTotalMeses As Integer = pg.f_Val(txtTotalPublicoMeses.Text) + pg.f_Val(txtTotalPrivadoMeses.Text) +
          pg.f_Val(txtTotalIndependienteMeses.Text)

        ' Each group's months are below 12 after the carries above, so this sum is at most 33. For
        ' example, 5 + 9 + 11 = 25 carries 2 years and leaves 1 month.
        If intTotalMeses >= 12 Then
            Dim intResidual As Integer = intTotalMeses \ 12

            ' The years are read back from the group boxes just written, so the overall total
            ' reflects the carried years of each group.
            txtTotalExperienciaAños.Text = pg.f_Val(txtTotalPrivadoAños.Text) + pg.f_Val(txtTotalPublicoAños.Text) +
                pg.f_Val(txtTotalIndependienteAños.Text) + intResidual
            txtTotalExperienciaMeses.Text = intTotalMeses - intResidual * 12
        Else
            txtTotalExperienciaAños.Text = pg.f_Val(txtTotalPublicoAños.Text) + pg.f_Val(txtTotalPrivadoAños.Text) +
                pg.f_Val(txtTotalIndependienteAños.Text)
            txtTotalExperienciaMeses.Text = pg.f_Val(txtTotalPublicoMeses.Text) + pg.f_Val(txtTotalPrivadoMeses.Text) +
                pg.f_Val(txtTotalIndependienteMeses.Text)
        End If


        ' The combined count also includes independent rows, despite the box name.
        txtTotalPrivado.Text = intEmpleoPrivado
        txtTotalPublico.Text = intEmpleoPublico
        txtTotalIndependiente.Text = intEmpleoIndependiente
        txtTotalPublicoPrivado.Text = intEmpleoPrivado + intEmpleoPublico + intEmpleoIndependiente

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : dgvExperienciaLaboral_CellBeginEdit
    ' DateTime      : 17/03/2013 11:17
    ' Purpose       : Guarda el nombre de la columna de la celda en edición
    '---------------------------------------------------------------------------------------
    '
    Private Sub dgvExperienciaLaboral_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvExperienciaLaboral.CellBeginEdit
        ' Errors are suppressed while the column name is captured; the negative-index guards skip
        ' header cells.
        On Error Resume Next

        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        With dgvExperienciaLaboral
            ' The column name is kept in m_strColNombre for dgvExperienciaLaboral_CellEndEdit,
            ' which has no other record of the column being edited.
            m_strColNombre = .Columns(e.ColumnIndex).Name
        End With
        On Error GoTo 0
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : dgvExperienciaLaboral_CellEndEdit
    ' DateTime      : 17/03/2013 11:17
    ' Purpose       : Destruye la referencia al control de edición
    '---------------------------------------------------------------------------------------
    '
    Private Sub dgvExperienciaLaboral_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvExperienciaLaboral.CellEndEdit

        With dgvExperienciaLaboral
            ' This relies on CellBeginEdit having set m_strColNombre, and names are compared in
            ' lowercase. The editor reference is released only after editing meses or años, but
            ' every edit leads to a retotal.
            If m_strColNombre.ToLower = .Columns("meses").Name.ToLower Or m_strColNombre.ToLower = .Columns("años").Name.ToLower Then

                cellTextBoxExperienciaLaboral = Nothing

            End If

            'Total de la experiencia
            Call TotalEmpleoExperiencia()
        End With

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : dgvExperienciaLaboral_EditingControlShowing
    ' DateTime      : 17/03/2013 11:17
    ' Purpose       : Carga la referencia al control de edición
    '---------------------------------------------------------------------------------------
    '
    Private Sub dgvExperienciaLaboral_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgvExperienciaLaboral.EditingControlShowing
        ' Only text-box editors are captured and restyled. The style applies to the editing cell
        ' as 10 pt bold dark violet on the Info background color.
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            cellTextBoxExperienciaLaboral = CType(e.Control, DataGridViewTextBoxEditingControl)
            Dim escogerMyStyle As DataGridViewCellStyle
            escogerMyStyle = e.CellStyle
            With escogerMyStyle
                .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
                .ForeColor = Color.DarkViolet
                .BackColor = SystemColors.Info
            End With
        End If
    End Sub

    Private Sub cboTipoEmpresa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoEmpresa.SelectedIndexChanged
        ' Index 2 is the IND code in the add mapping. Choosing it fills the company name and sets
        ' the cargo and cost-center codes to "0", with their names looked up by the same search
        ' routines the modify handler uses.
        If cboTipoEmpresa.SelectedIndex = 2 Then
            txtEmpresaEntidad.Text = "Independiente"
            txtCodigoCentroCostoExperienciaLaboral.Text = "0"
            Call BuscarCentroCosto(txtCodigoCentroCostoExperienciaLaboral.Text, txtNombreCentroCostoExperienciaLaboral)
            txtCodigoCargoContrato.Text = "0"
            Call BuscarCargo(txtCodigoCargoContrato.Text, txtNombreCargoContrato)
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedimiento : mskFechaNacimiento_Leave
    ' DateTime      : 21/07/2011 07:49
    '---------------------------------------------------------------------------------------
    '
    Private Sub mskFechaNacimiento_Leave(sender As Object, e As EventArgs) Handles mskFechaNacimiento.Leave
        'Calcula la edad con la fecha de nacimiento dada
        If IsDate(mskFechaNacimiento.Text) Then
            ' The age is shown only when the mask text parses as a date; otherwise the label is
            ' cleared.
            lblEdad.Text = f_strEdad(CDate(mskFechaNacimiento.Text), Procedimientos_Rey.FormatoEdad.Todo, True, "AMD")
        Else
            lblEdad.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Skips the check while editing or when the identifier is empty. esNit chooses whether nit_ter
    ''' or num_identificacion is matched. Only terceros whose est_tercero is 1 or 2 count as
    ''' existing.
    ''' </summary>
    Private Sub VerificarTercero(ByVal strNit As String, ByVal esNit As Boolean)
        'Verifica que el nit digitado no exista en la base de datos
        Dim aryDatos As DataTable
        Dim strCodigoTercero As String = ""

        'No hay necesidad de evaluar si se está editando.
        If g_blnEditando Then Exit Sub
        'Si no hay criterios, no sigue


        If strNit.Length = 0 Then Exit Sub

        Dim strCampoIdentificacion As String
        If esNit Then
            strCampoIdentificacion = "nit_ter"
        Else
            strCampoIdentificacion = "num_identificacion"
        End If


        ' Apostrophes in the identifier are doubled before it is placed in the quoted literal.
        aryDatos = SqlS.f_dtDataTable("SELECT cod_ter FROM tercero WHERE " & strCampoIdentificacion & _
                                      "='" & strNit.Replace("'", "''") & "' AND (est_tercero='1' OR est_tercero='2')", g_strConexion)

        ' Only the first matching tercero is used when several share the identifier.
        If aryDatos.Rows.Count <> 0 Then
            strCodigoTercero = aryDatos.Rows(0).Item("cod_ter")

            ' Without a CV record, the user may load the tercero's data into this form, which
            ' overwrites the current fields. With a CV record, the personnel search form is
            ' pointed at the identifier instead.
            If Not SqlS.f_blnEncontrado("thu_hoja_vida_tercero", "cod_ter='" & strCodigoTercero.Replace("'", "''") & "'", "ide_hoja_vida_tercero", g_strConexion) Then

                If MessageBox.Show("El tercero ya se encuentra registrado en la base de datos, pero no posee registros de la hoja de vida. " & vbLf & vbLf &
                               "Desea recuperar la información del tercero. " & vbLf & vbLf &
                               "Esta acción cambiara cualquier dato que posea en el formulario actualmente." & vbLf & vbLf &
                               "¿Desa continuar?", g_strApp, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then


                    Call CargarTerceroNomina(strCodigoTercero, False)

                End If

            Else
                Dim strMensaje As String = "El tercero se encuentra registrado en la base de datos y ya posee registros de la hoja de vida. " & vbLf & vbLf &
                                            "Si desea modificar la información del tercero, debe cerrar éste formulario y elija la opción MODIFICAR."
                ' The default instance of frmPersonal gets the identification search filled and
                ' run before the message is shown.
                With My.Forms.frmPersonal
                    .rbtIdentificacion.Checked = True
                    .txtIdentificacion.Text = strNit
                    .Buscar_Personal()
                    MessageBox.Show(strMensaje, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End With
            End If


        End If
    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As EventArgs) Handles txtIdentificacion.Leave
        'Verifica si existe el tercero
        Dim strNit As String
        Dim esElNit As Boolean
        ' With no check digit, the bare identification is matched against num_identificacion.
        ' Otherwise the identification, the text of txtGion and the digit are joined and matched
        ' against nit_ter; for example, 900123456, a hyphen and 7 give 900123456-7.
        If txtDigitoVerificacion.TextLength = 0 Then
            strNit = txtIdentificacion.Text
            esElNit = False
        Else
            strNit = txtIdentificacion.Text & txtGion.Text & txtDigitoVerificacion.Text
            esElNit = True
        End If

        VerificarTercero(strNit, esElNit)
    End Sub


    ''' <summary>
    ''' These three handlers have empty bodies, so key events on cboPaisExpedida get only the
    ''' combo's default handling.
    ''' </summary>
    Private Sub cboPaisExpedida_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboPaisExpedida.KeyPress

    End Sub

    Private Sub cboPaisExpedida_KeyUp(sender As Object, e As KeyEventArgs) Handles cboPaisExpedida.KeyUp

    End Sub

    Private Sub cboPaisExpedida_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cboPaisExpedida.PreviewKeyDown

    End Sub
End Class
