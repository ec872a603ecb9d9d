' Resets the personnel registration form, loads its lookup lists, and checks the rows of three
' grids before a record is accepted. LlenarCombos fills the identification-type and country combos
' and preselects "colombia". It also calls LlenarComboGrillaMes, which uses f_blnCreaMes to build
' an in-memory month table and binds it to the mes_termina grid column. Limpiar clears every input
' back to its defaults and reselects "colombia" in lists that LlenarCombos must already have
' filled. VerCiudades restricts a city combo to one department. The f_blnDatosCorrectos functions
' stop at the first empty required cell, switch the tab control tbc to its page and focus that
' cell.
Imports System.Data.SqlClient

Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts every control back to a new-record state; text boxes become empty strings rather than
    ''' zero. Dependent department and city combos also lose their Items, so lists from a previous
    ''' country or department do not linger.
    ''' </summary>
    Private Sub Limpiar()
        cboTipoIdentificacion.SelectedIndex = -1
        txtIdentificacion.Text = ""
        txtDigitoVerificacion.Text = ""
        ' Blood group, status and licence category go back to their first entry (index 0), not to
        ' no selection, so those lists always show a default.
        cboGrupoSanguineo.SelectedIndex = 0
        cboPaisExpedida.SelectedIndex = -1
        cboPaisExpedida.Text = ""
        cboDepartamentoExpedida.SelectedIndex = -1
        cboDepartamentoExpedida.Text = ""
        cboDepartamentoExpedida.Items.Clear()
        cboCiudadExpedida.SelectedIndex = -1
        cboCiudadExpedida.Text = ""
        cboCiudadExpedida.Items.Clear()
        txtPrimerNombre.Text = ""
        txtOtroNombre.Text = ""
        cboEstado.SelectedIndex = 0
        txtPrimerApellido.Text = ""
        txtSegundoApellido.Text = ""
        cboPaisNacionalidad.SelectedIndex = -1
        chkLibretaMilitar.Checked = False
        txtNumeroLibretaMilitar.Text = ""
        txtDistritoLibretaMilitar.Text = ""
        txtNumeroRunt.Text = ""
        txtNumeroLicenciaConduccion.Text = ""
        rbtMasculino.Checked = True
        cboCategoriaLicenciaConduccion.SelectedIndex = 0
        txtRutaImagen.Text = ""
        ' The masked date box is reset to its placeholder pattern, so it shows an empty date
        ' rather than a partial one.
        mskFechaNacimiento.Text = "__/__/____"
        cboPaisNacimiento.SelectedIndex = -1
        cboPaisNacimiento.Text = ""
        cboDepartamentoNacimiento.SelectedIndex = -1
        cboDepartamentoNacimiento.Items.Clear()
        cboDepartamentoNacimiento.Text = ""
        cboCiudadNacimiento.SelectedIndex = -1
        cboCiudadNacimiento.Items.Clear()
        cboCiudadNacimiento.Text = ""
        lblEdad.Text = ""
        cboPaisCorrespondenciaResidencia.SelectedIndex = -1
        cboPaisCorrespondenciaResidencia.Text = ""
        cboDepartamentoCorrespondenciaResidencia.SelectedIndex = -1
        cboDepartamentoCorrespondenciaResidencia.Items.Clear()
        cboDepartamentoCorrespondenciaResidencia.Text = ""
        cboCiudadCorrespondenciaResidencia.SelectedIndex = -1
        cboCiudadCorrespondenciaResidencia.Items.Clear()
        cboCiudadCorrespondenciaResidencia.Text = ""
        txtDireccionCorrespondecia.Text = ""
        txtTelefonoPersona.Text = ""
        txtCorreoElectronicoPersona.Text = ""
        cboNivelEducacionBasica.SelectedIndex = -1
        txtTituloEducacionBasica.Text = ""
        txtMesGradoEducacionBasica.Text = ""
        txtAñoGradoEducacionBasica.Text = ""
        ' The higher-education, language and additional-knowledge grids are left with one row,
        ' while the profession and specialty grids are left with none.
        dgvEducacionSuperior.RowCount = 1
        dgvIdioma.RowCount = 1
        dgvConocimientosAdicionales.RowCount = 1
        dgvProfesion.RowCount = 0
        dgvEspecialidad.RowCount = 0
        ' These three country combos are first blanked above and then reselected here, so a fresh
        ' record starts on "colombia". cboPaisCorrespondenciaResidencia is not reselected and
        ' stays blank. The call only finds an entry if LlenarCombos has already loaded the lists.
        pg.f_intEncontrarObjetoLista(cboPaisExpedida, "colombia")
        pg.f_intEncontrarObjetoLista(cboPaisNacionalidad, "colombia")
        pg.f_intEncontrarObjetoLista(cboPaisNacimiento, "colombia")
        txtNumeroLibretaMilitar.Text = ""
        txtDistritoLibretaMilitar.Text = ""
        lblEdad.Text = ""
        ' The work-experience entry controls are reset by their own routine before the experience
        ' grid loses its rows. References follow the same order further down.
        LimpiaExperienciaLaboral()
        dgvExperienciaLaboral.RowCount = 0
        chkEmpleoActual.Checked = False
        ' All public, private, independent and combined experience totals are blanked, in both the
        ' years and the months boxes.
        txtTotalPublicoAños.Text = ""
        txtTotalPublicoMeses.Text = ""
        txtTotalPrivadoAños.Text = ""
        txtTotalPrivadoMeses.Text = ""
        txtTotalIndependienteAños.Text = ""
        txtTotalIndependienteMeses.Text = ""
        txtTotalExperienciaAños.Text = ""
        txtTotalExperienciaMeses.Text = ""
        txtTotalPublico.Text = ""
        txtTotalPrivado.Text = ""
        txtTotalIndependiente.Text = ""
        txtTotalPublicoPrivado.Text = ""
        LimpiaReferencia()
        dgvReferencias.RowCount = 0
    End Sub

    ''' <summary>
    ''' Takes the licence category code from the start of the selected item's text. Indices 0 to 6
    ''' give one character and index 7 or higher gives two. For example, index 3 with text "AB..."
    ''' returns "A", and index 7 with the same text returns "AB". With no selection (index -1), the
    ''' empty initial value is returned.
    ''' </summary>
    Private Function f_strCategoriaLicencia(cbo As ComboBox) As String
        '****************************************************************************
        '*    DEVUELVE LA CATEGORIA DE LICENCIA DE CONDUCCIÓN
        '****************************************************************************
        Dim i As Int32
        Dim s As String = ""
        i = cbo.SelectedIndex
        If i >= 0 And i <= 6 Then
            s = Mid(cbo.Text, 1, 1)
        ElseIf i >= 7 Then
            s = Mid(cbo.Text, 1, 2)
        End If
        Return s
    End Function

    ''' <summary>
    ''' Adds three String columns to the given table: ide_, numero_mes and nombre_mes. It then adds
    ''' the table to the given DataSet and returns True, because the function has no other return
    ''' path. The table must not already belong to a DataSet or contain these column names, or the
    ''' Add calls throw.
    ''' </summary>
    Private Function f_blnCreaMes(miTablaEncabezado As DataTable, miDataSet As DataSet) As Boolean
        '****************************************************************************
        'ACCION: CREA LA TABLA DE MESES
        '****************************************************************************

        Dim miDataColumna As New DataColumn
        Dim mis_datacolumn_key(0) As DataColumn

        Dim blnResultado As Boolean = False

        With miTablaEncabezado
            '************************************************************************
            '                    CREANDO EL ENCABEZADO
            '************************************************************************
            miDataColumna = New DataColumn
            With miDataColumna
                .AllowDBNull = False
                .DataType = System.Type.GetType("System.String")
                .ColumnName = "ide_"
                .AutoIncrement = False
                .Caption = "ide_"
                ' A MaxLength of 2 fits the month numbers "1" to "12" once they are stored as
                ' text.
                .MaxLength = 2
                .ReadOnly = False
                .Unique = False
            End With
            miTablaEncabezado.Columns.Add(miDataColumna)

            miDataColumna = New DataColumn
            With miDataColumna
                .AllowDBNull = False
                .DataType = System.Type.GetType("System.String")
                .ColumnName = "numero_mes"
                .AutoIncrement = False
                .Caption = "numero_mes"
                .MaxLength = 2
                .ReadOnly = False
                ' Because numero_mes is Unique, adding a second row with the same month number
                ' raises a ConstraintException. This keeps each month to one row.
                .Unique = True
            End With
            miTablaEncabezado.Columns.Add(miDataColumna)

            miDataColumna = New DataColumn
            With miDataColumna
                .AllowDBNull = False
                .DataType = System.Type.GetType("System.String")
                .ColumnName = "nombre_mes"
                .AutoIncrement = False
                .Caption = "nombre_mes"
                .MaxLength = 20
                .ReadOnly = False
                .Unique = False
            End With
            miTablaEncabezado.Columns.Add(miDataColumna)


        End With

        miDataSet.Tables.Add(miTablaEncabezado)

        blnResultado = True

        Return blnResultado
    End Function

    ''' <summary>
    ''' Binds a city combo to the municipalities of the department picked in another combo. The
    ''' department's SelectedValue is placed inside quotes in the filter expression.
    ''' </summary>
    Private Sub VerCiudades(cboDepto As ComboBox, cboCiudad As ComboBox)
        '****************************************************************************
        'CARGA TODAS LAS CIUDADADES DE UN DEPARTAMENTO
        '****************************************************************************

        Dim ds As DataSet
        Dim dv As DataView
        Dim s As String

        ' Each call reads the whole municipio table again. The department filtering happens
        ' afterwards on the client, through the DataView, not in the query.
        s = "SELECT * FROM municipio"
        ds = SqlS.f_dsDataSet(s, "municipio", Variables.cn, Nothing)

        dv = New DataView(ds.Tables("municipio"))
        ' RowFilter keeps only rows whose cod_dep equals the selected value. Binding the view
        ' rather than the table is what limits the combo to those rows.
        dv.RowFilter = "cod_dep = '" & cboDepto.SelectedValue & "'"
        cboCiudad.DataSource = dv
    End Sub

    ''' <summary>
    ''' Builds the twelve-month lookup and binds it to the mes_termina combo column of the
    ''' higher-education grid, so cells store a month number while showing its name.
    ''' </summary>
    Private Sub LlenarComboGrillaMes()
        '****************************************************************************
        'ACCION: LLENA EL COMBO DE MESES DEL GRID
        '****************************************************************************

        Dim ds As DataSet = New DataSet
        Dim dt As DataTable = New DataTable("mes")

        Call f_blnCreaMes(dt, ds)

        '************************************************************************
        '         PROCESANDO EL ENCABEZADO
        '************************************************************************
        Dim dr As DataRow
        ' The loop runs from i = 1 to 12. Both ide_ and numero_mes receive i, which becomes text
        ' because the columns are String. For i = 3, the row holds "3", "3" and pg.f_strMes(3).
        For i As Int32 = 1 To 12
            dr = ds.Tables("mes").NewRow
            dr("ide_") = i
            dr("numero_mes") = i
            dr("nombre_mes") = pg.f_strMes(i)
            ds.Tables("mes").Rows.Add(dr)
        Next

        '************************************************************************
        'LLENANDO EL COMBO
        '************************************************************************

        Dim dgvcbo As DataGridViewComboBoxColumn = TryCast(dgvEducacionSuperior.Columns("mes_termina"), DataGridViewComboBoxColumn)

        With dgvcbo
            ' DataPropertyName numero_mes ties the cell value to the month number, so a bound
            ' record's numero_mes field selects the matching month name.
            .DataSource = ds.Tables("mes")
            .DisplayMember = "nombre_mes"
            .ValueMember = "numero_mes"
            .DataPropertyName = "numero_mes"
        End With

        'LIMPIANDO MEMORIA
        ds.Dispose()

        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Loads every lookup list the form needs. Each country combo gets "colombia" selected straight
    ''' after it is filled, so the lookup searches a populated list.
    ''' </summary>
    Private Sub LlenarCombos()

        'BASICOS
        SqlS.LlenarObjeto("tipo_identificacion",
                     "nom_tipo_identificacion",
                     "ide_tipo_identificacion",
                     "",
                     "nom_tipo_identificacion",
                     cboTipoIdentificacion, Variables.g_strConexion, -1)
        ' The pais table is loaded separately into each of the six country combos. Each combo
        ' therefore has its own list and selection, and changing one does not move the others.
        SqlS.LlenarObjeto("pais",
                   "nom_pais",
                   "ide_pais",
                   "",
                   "nom_pais",
                   cboPaisNacionalidad,
                   Variables.g_strConexion, -1)
        pg.f_intEncontrarObjetoLista(cboPaisNacionalidad, "colombia")
        SqlS.LlenarObjeto("pais",
                     "nom_pais",
                     "ide_pais",
                     "",
                     "nom_pais",
                     cboPaisNacimiento,
                     Variables.g_strConexion, -1)
        pg.f_intEncontrarObjetoLista(cboPaisNacimiento, "colombia")

        '2do
        SqlS.LlenarObjeto("pais",
                     "nom_pais",
                     "ide_pais",
                     "",
                     "nom_pais",
                     cboPaisExperienciaLaboral,
                     Variables.g_strConexion, -1)
        pg.f_intEncontrarObjetoLista(cboPaisExperienciaLaboral, "colombia")

        '3ro
        SqlS.LlenarObjeto("pais",
                     "nom_pais",
                     "ide_pais",
                     "",
                     "nom_pais",
                     cboPaisCorrespondenciaResidencia,
                     Variables.g_strConexion, -1)
        pg.f_intEncontrarObjetoLista(cboPaisCorrespondenciaResidencia, "colombia")
        SqlS.LlenarObjeto("pais",
                       "nom_pais",
                       "ide_pais",
                       "",
                       "nom_pais",
                       cboPaisExpedida,
                       Variables.g_strConexion, -1)
        pg.f_intEncontrarObjetoLista(cboPaisExpedida, "colombia")
        '4ro
        SqlS.LlenarObjeto("pais",
                     "nom_pais",
                     "ide_pais",
                     "",
                     "nom_pais",
                     cboPaisReferencia,
                     Variables.g_strConexion, -1)
        pg.f_intEncontrarObjetoLista(cboPaisReferencia, "colombia")

        'REFERENCIAS
        cbostrHorario.SelectedIndex = 0

        'EDUCACION SUPERIOR

        Call LlenarComboGrillaMes()

        'IDIOMAS
        Call Procedimientos_Rey.LlenarDataGridViewComboBoxColumn("idioma",
                                              "ide_idioma",
                                              "nom_idioma",
                                              dgvIdioma,
                                              "nom_idioma",
                                              "")
        ' Blood group and licence category are set to index 0 here as well as in Limpiar, so both
        ' start the same way before and after a clear.
        cboTipoEmpresa.SelectedIndex = 0
        cboGrupoSanguineo.SelectedIndex = 0
        cboCategoriaLicenciaConduccion.SelectedIndex = 0
        cboTipoReferencia.SelectedIndex = 0
        ' The status combo is filled through the shared procedure, which is passed the global
        ' editing flag and 0.
        Procedimientos.LlenarEstadoTercero(cboEstado, Variables.g_blnEditando, 0)

        ' With AutoGenerateColumns off, binding a data source to these grids adds no extra
        ' columns. Only the designer columns remain, and the validators look their cells up by
        ' name.
        dgvProfesion.AutoGenerateColumns = False
        dgvEspecialidad.AutoGenerateColumns = False

        dgvEducacionSuperior.AutoGenerateColumns = False
        dgvIdioma.AutoGenerateColumns = False
        dgvExperienciaLaboral.AutoGenerateColumns = False
        dgvReferencias.AutoGenerateColumns = False
    End Sub

    ''' <summary>
    ''' Returns True only when every non-new row has all seven required cells filled. Each Exit
    ''' Function ends the call with the function's default False, and blnResultado is returned only
    ''' after the whole scan.
    ''' </summary>
    Private Function f_blnDatosCorrectosEducacionSuperior() As Boolean
        '****************************************************************************
        'VALIDA LOS DATOS CORRECTOS EN EL GRID EducacionSuperior
        '****************************************************************************
        Dim blnResultado As Boolean = False
        Dim i As Int32

        With dgvEducacionSuperior
            ' Rows are scanned top to bottom and each row's cells in a fixed order, so only the
            ' first gap is reported. If row 0 is complete and row 1 lacks both semestre_aprobo and
            ' instituto, only the semestre message appears.
            For i = 0 To .RowCount - 1
                ' The grid's trailing new row holds no data yet, so it is skipped, and a grid with
                ' only that row passes.
                If Not .Rows(i).IsNewRow Then

                    ' Convert.ToString turns Nothing and DBNull into an empty string, so an
                    ' untouched cell and a cleared cell both fail this test.
                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("modalidad_academica").Value)) Then
                        ' The tab control is moved to page 1, where this grid lives, before focus
                        ' and CurrentCell are set. This lets the user see the cell the message
                        ' refers to.
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("modalidad_academica")

                        MessageBox.Show("Debe seleccional la modalidad académica.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If
                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("semestre_aprobo").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("semestre_aprobo")

                        MessageBox.Show("Debe ingresar los semestres aprobados.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("intensidad_horas").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("intensidad_horas")

                        MessageBox.Show("Debe ingresar la intensidad horaria.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("titulo_obtenido").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("titulo_obtenido")
                        MessageBox.Show("Debe ingresar el titulo obtenido.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    ' The month cell holds the numero_mes value from the bound month column, so an
                    ' unpicked month is empty and is caught here.
                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("mes_termina").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("mes_termina")

                        MessageBox.Show("Seleccione el mes en que termina.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("anno_termina").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("anno_termina")

                        MessageBox.Show("Debe ingresar el año en que termina.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("instituto").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("instituto")

                        MessageBox.Show("Debe ingresar el instituto.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                End If
            Next
        End With

        blnResultado = True
        Return blnResultado
    End Function

    ''' <summary>
    ''' Checks the language grid the same way as the education grid, across six required cells. It
    ''' also moves to tab page 1, and the language grid's combo column is filled with nom_idioma in
    ''' LlenarCombos.
    ''' </summary>
    Private Function f_blnDatosCorrectosIdiomas() As Boolean
        '****************************************************************************
        'VALIDA LOS DATOS CORRECTOS EN EL GRID IDIOMAS
        '****************************************************************************
        Dim blnResultado As Boolean = False
        Dim i As Int32

        With dgvIdioma
            For i = 0 To .RowCount - 1
                If Not .Rows(i).IsNewRow Then

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("nom_idioma").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("nom_idioma")

                        MessageBox.Show("Seleccione el idioma.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("intensidad_horas_idioma").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("intensidad_horas_idioma")

                        MessageBox.Show("Debe ingresar la intensidad horaria.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    ' The spoken, reading and writing levels are checked as separate cells, in
                    ' that order, each with its own message.
                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("habla").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("habla")

                        MessageBox.Show("Seleccione el nivel de habilidad converzacional.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("lee").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("lee")

                        MessageBox.Show("Seleccione el nivel de habilidad de lectura.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("escribe").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("escribe")

                        MessageBox.Show("Seleccione el nivel de habilidad de escritura.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("instituto_idioma").Value)) Then
                        If tbc.SelectedIndex <> 1 Then tbc.SelectedIndex = 1
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("instituto_idioma")

                        MessageBox.Show("Ingrese el instituto.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If
                End If
            Next
        End With

        blnResultado = True
        Return blnResultado
    End Function

    ''' <summary>
    ''' Checks only two cells per row of the additional-knowledge grid: the knowledge text and the
    ''' skill level. It returns the function's default False at the first empty cell.
    ''' </summary>
    Private Function f_blnDatosCorrectosConocimientoAdicional() As Boolean
        '****************************************************************************
        'VALIDA LOS DATOS CORRECTOS EN EL GRID CONOCIMIENTOS ADICIONALES
        '****************************************************************************
        Dim blnResultado As Boolean = False
        Dim i As Int32

        With dgvConocimientosAdicionales
            For i = 0 To .RowCount - 1
                If Not .Rows(i).IsNewRow Then


                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("conocimiento_adicional").Value)) Then
                        ' This grid lives on tab page 2, not page 1 like the education and
                        ' language grids, so the tab switch uses 2.
                        If tbc.SelectedIndex <> 2 Then tbc.SelectedIndex = 2
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("conocimiento_adicional")

                        MessageBox.Show("Ingrese el conocimientos adicional.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If

                    If String.IsNullOrEmpty(Convert.ToString(.Rows(i).Cells("habilidad").Value)) Then
                        If tbc.SelectedIndex <> 2 Then tbc.SelectedIndex = 2
                        .Focus()
                        .CurrentCell = .Rows(i).Cells("habilidad")

                        MessageBox.Show("Seleccione el nivel de habilidad.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If
                End If
            Next
        End With

        blnResultado = True
        Return blnResultado
    End Function


End Class
