' Builds a payroll preview for one section and one open settlement period, exports it to a
' semicolon-separated CSV file, and on confirmation records one payroll-generation row per active
' employee. Choosing a section loads its open periods. Choosing a period fills the month and year
' boxes, and the day and month fields then compose the payroll date in mskFechaNomina. Generar
' rebuilds the novelty columns, refuses a section and period already recorded, fixes the day
' divisor m_intDiasPeriodo, fills one row per employee and appends a totals row. Aceptar writes
' the records inside the shared transaction g_Tran, and its error handler rolls that transaction
' back.
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Data
Imports SySObjects.SqlFunciones
Imports SySObjects

Public Class frmGenerarNominaRegistro

    ''' <summary>
    ''' Holds the id used by the last insert in Guardar_Generacion_Nomina; it is overwritten on each
    ''' employee row, so after a save it keeps only the last id.
    ''' </summary>
    Private m_intNomina As Integer
    ''' <summary>
    ''' Divisor for prorating salary and novelties, set by btnGenerar_Click before
    ''' Asignar_Nomina_Grilla runs; it is never below 30, so the divisions in that method cannot
    ''' divide by zero.
    ''' </summary>
    Private m_intDiasPeriodo As Integer
    ''' <summary>
    ''' Number of designer columns, taken in frm_Load before any novelty column is added.
    ''' </summary>
    Private m_intColumnasFijas As Integer

    Public Sub New()
        InitializeComponent()
        Llenar_Seccion()
        ' Loads months with cod_mes from 1 to 12, ordered by cod_mes, so combo index 0 is month 1.
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        ' Relies on that ordering: Month(Now) runs from 1 to 12, so subtracting 1 selects the
        ' current month's entry.
        Me.cboMes.SelectedIndex = Month(Now) - 1
    End Sub

    ''' <summary>
    ''' Fills cboSeccion with ItemData pairs of section name and ide_seccion, sorted by name; other
    ''' handlers read the selected id back through pg.ItemData.
    ''' </summary>
    Private Sub Llenar_Seccion()
        Dim dtmSecciones As DataTable
        Dim intIndex As Integer

        On Error GoTo ErrHandler
        dtmSecciones = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For intIndex = 0 To dtmSecciones.Rows.Count - 1
            Me.cboSeccion.Items.Add(New ItemData(dtmSecciones.Rows(intIndex).Item("nom_seccion"), dtmSecciones.Rows(intIndex).Item("ide_seccion")))
        Next
' Control also reaches this label after a normal run through the loop, so f_blnError is called on
' every pass through the method, not only after an error.
ErrHandler:
        Dim dta As String = ""
        f_blnError(dta)
    End Sub

    ''' <summary>
    ''' Inserts one nom_generar_nomina row for each active employee of the selected section and
    ''' returns True after the commit. Errors are not caught here; they travel to btnAceptar_Click,
    ''' whose handler rolls back g_Tran.
    ''' </summary>
    Private Function Guardar_Generacion_Nomina() As Boolean
        Dim dtmTerceros As DataTable
        Dim intIndex As Integer

        ' The transaction is stored in the shared g_Tran so the caller's error handler can undo
        ' every insert made before a failure.
        g_Tran = cn.BeginTransaction()
        ' Only est_tercero '1' is read here, while Asignar_Nomina_Grilla also shows status '2', so
        ' employees shown with status '2' get no saved row. This read goes through g_strConexion,
        ' outside the transaction.
        dtmTerceros = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE est_tercero ='1' AND ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND car_actual ='S' AND año_salario ='" & g_intAño & "'", g_strConexion)
        For intIndex = 0 To dtmTerceros.Rows.Count - 1
            ' The next id is fetched inside the transaction for each row, so it takes account of
            ' the rows inserted earlier in this same loop.
            m_intNomina = SqlS.f_strMaximoMas1("nom_generar_nomina", "ide_nomina", cn, g_Tran)
            ' fec_nomina receives the server's current date and fec_generacion receives the date
            ' typed in mskFechaNomina, both as yyyyMMdd. CDate fails here if the mask text is not
            ' a date, which f_blnDatosCorrectos checks first.
            SqlS.f_intSQL("INSERT INTO nom_generar_nomina (ide_nomina, fec_nomina, fec_generacion,  ide_seccion, ide_periodo, ide_tercero_cargo, ide_usuario) VALUES('" & m_intNomina & "','" & Format(SqlS.f_dtmFechaServidor(g_strConexion), "yyyyMMdd") & "','" & Format(CDate(Me.mskFechaNomina.Text), "yyyyMMdd") & "','" & pg.ItemData(Me.cboSeccion, Me.cboSeccion.SelectedIndex) & "','" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "','" & dtmTerceros.Rows(intIndex).Item("ide_tercero_cargo") & "','" & g_lngIdeUsuario & "')", cn, g_Tran)
        Next
        ' The commit happens only after every employee row has been inserted, so a failure part
        ' way leaves nothing saved once the caller rolls back.
        g_Tran.Commit()
        dtCerrar(dtmTerceros)
        Return True
    End Function

    ''' <summary>
    ''' Checks section, then period, then the date. The first failure shows a message, moves focus
    ''' to that control and returns the default False; True is returned only when all three pass.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Me.cboSeccion.Text = "" Then
            MsgBox("debe seleccionar la sección.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Me.cboSeccion.Focus()
        ElseIf Me.cboPeriodo.Text = "" Then
            MsgBox("debe seleccionar el periodo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Me.cboPeriodo.Focus()
        ElseIf Not IsDate(Me.mskFechaNomina.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Me.mskFechaNomina.Focus()
        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The image assignments run under Resume Next, so a missing resource leaves a button without
    ''' its image instead of stopping the load.
    ''' </summary>
    Public Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        btnGenerar.Image = My.Resources.Recursos.aceptar16
        btnExportar.Image = My.Resources.Recursos.exportar16

        ' Normal error handling is restored here, so a missing cod_ter column in the grid raises
        ' an error.
        On Error GoTo 0
        With Me.dgvNomina
            .Columns("cod_ter").Visible = False

            ' With auto-generation off, every column comes from the designer or from
            ' Crear_Estructura_Grilla, which keeps the count taken on the next line accurate.
            .AutoGenerateColumns = False
            m_intColumnasFijas = .Columns.Count
        End With
    End Sub

    ''' <summary>
    ''' Appends a bold, beige TOTAL row whose cells sum each numeric column over rows 0 to
    ''' RowCount-2, which is every employee row but the new one. With three employee rows, RowCount
    ''' becomes 4 and rows 0 to 2 are summed into row 3.
    ''' </summary>
    Private Sub Totalizar_Nomina()
        Dim dtmTable As DataTable

        ' The totals font is one point smaller than the grid font and bold.
        Dim FontGrd As New Drawing.Font(dgvNomina.Font.Name, dgvNomina.Font.Size - 1, FontStyle.Bold)
        ' The row is added before any total is computed, so RowCount-1 points at the totals row
        ' and RowCount-2 at the last employee row.
        dgvNomina.Rows.Add()

        With Me.dgvNomina
            .Rows(dgvNomina.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgvNomina, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgvNomina.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgvNomina, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            '*************  RETROACTIVO  **********************
            Dim intIndexColumnRetroactivo As Integer
            Dim strColumName As String
            ' Novelty column names are rebuilt from the period's novelty tables with the same
            ' prefix_id pattern Crear_Estructura_Grilla used. An id listed more than once simply
            ' writes the same total again.
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "retroactivo_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_retroactivo")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  INCENTIVO  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "incentivo_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_incentivo")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  AUXILIO  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "auxilio_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_auxilio")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  BONIFICACION  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "bonificacion_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_bonificacion")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  DEDUCCION  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "deduccion_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_deduccion")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  HORAS EXTRAS  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "horasextras_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_horasextras")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  PRIMAS DE SERVICIO  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "primas_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_novedad_primas")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next

            '*************  DESCUENTOS  **********************
            dtmTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "'", g_strConexion)
            For intIndexColumnRetroactivo = 0 To dtmTable.Rows.Count - 1
                strColumName = "descuento_" & dtmTable.Rows(intIndexColumnRetroactivo).Item("ide_descuento")
                .Rows(dgvNomina.RowCount - 1).Cells(strColumName).Value = f_dblCalcularTotal(dgvNomina, 0, .Columns(strColumName).Index, .RowCount - 2, .Columns(strColumName).Index)
            Next
            '**************************************************************************

            .Rows(dgvNomina.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgvNomina, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(dgvNomina.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgvNomina, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            ' The label goes in the name column, whose index is looked up by name, so the position
            ' of designer columns does not matter.
            .Rows(dgvNomina.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"

        End With

        ' The style is applied to the whole totals row after its values are set; employee rows
        ' keep the grid's default style.
        With Me.dgvNomina.Rows(dgvNomina.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = FontGrd
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

    ''' <summary>
    ''' Saves the generated payroll after a confirmation. On success, setting DialogResult closes
    ''' the form when it was shown as a dialog.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        On Error GoTo ErrHandler
        ' Saving needs a generated grid; an empty grid means Generar has not run or found no
        ' employees.
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe generar la nómina para guardar los datos.", MsgBoxStyle.Information, g_strApp)
            btnGenerar.Focus()
            Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        ' DialogResult is set only when the save returns True; an error skips straight to the
        ' handler below.
        If Guardar_Generacion_Nomina() Then
            Me.DialogResult = DialogResult.OK
        End If
' This label is also reached after a normal save. The rollback runs only when f_blnError returns
' True.
ErrHandler:
        Dim dta As String = ""
        If f_blnError(dta) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the grid because its rows belong to the previous period, then shows the month name in
    ''' capitals and the year of the period's end date (per_hasta).
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
        Dim dtmPeriodo As DataTable

        dgvNomina.RowCount = 0
        dtmPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Assumes the period query returns a row; Rows(0) fails if the period id is not found.
        Me.txtMes.Text = UCase(MonthName(Month(dtmPeriodo.Rows(0).Item("per_hasta"))))
        Me.txtAño.Text = Year(dtmPeriodo.Rows(0).Item("per_hasta"))
        dtCerrar(dtmPeriodo)
        ' Focus moves to the day box, whose Leave handler composes the payroll date from day,
        ' cboMes and this year.
        txtDia.Focus()
    End Sub

    ''' <summary>
    ''' Appends one column per distinct novelty of the period, named prefix_id, in this order:
    ''' earnings (retroactivo, incentivo, auxilio, bonificacion, horasextras, primas), then
    ''' val_devengado, then deductions (deduccion, descuento), then net_pagado.
    ''' Asignar_Nomina_Grilla and Totalizar_Nomina address cells by these exact names.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla()
        Dim dtmNovedades As DataTable
        Dim intIndexNovedades As Integer
        Dim strColumnName As String

        ' GROUP BY id and name yields one row per novelty type used in the period, so each type
        ' gets one column however many employees have it.
        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "retroactivo_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_retroactivo")
                ' The header is the novelty name in lower case; the key is the prefix plus the id,
                ' for example "incentivo_" followed by the id value.
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_retroactivo").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "incentivo_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_incentivo")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_incentivo").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next
        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "auxilio_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_auxilio")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_auxilio").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'COLUMNAS DE BONIFICACION
        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "bonificacion_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_bonificacion")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_bonificacion").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'COLUMNAS DE HORAS EXTRAS
        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "horasextras_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_horasextras")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_horasextras").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        'COLUMNAS PRIMAS DE SERVICIO
        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_novedad_primas, nom_aporte_primaservicios", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "primas_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_novedad_primas")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Placed after all earning columns, so on screen the gross pay follows the items added
        ' into it.
        With Me.dgvNomina
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns("val_devengado").Width = 130
            .Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        ' Deduction columns come after val_devengado because Asignar_Nomina_Grilla subtracts them
        ' from it to obtain net_pagado.
        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "deduccion_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_deduccion")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_deduccion").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtmNovedades = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
            With Me.dgvNomina
                strColumnName = "descuento_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_descuento")
                .Columns.Add(strColumnName, dtmNovedades.Rows(intIndexNovedades).Item("nom_descuento").ToString.ToLower)
                .Columns(strColumnName).Width = 130
                .Columns(strColumnName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumnName).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Added last, so net pay is always the right-most column.
        With Me.dgvNomina
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns("net_pagado").Width = 120
            .Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("net_pagado").DefaultCellStyle.Format = "N0"
        End With
        dtCerrar(dtmNovedades)
    End Sub

    ''' <summary>
    ''' Fills one grid row per employee: base pay prorated by days worked, each novelty in its named
    ''' column, gross pay as base plus earnings, and net pay as gross minus deductions and
    ''' discounts. Depends on m_intDiasPeriodo and on the columns created by
    ''' Crear_Estructura_Grilla.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla()
        Dim dtmSueldos As DataTable
        Dim dtmNovedades As DataTable
        Dim intIndexTercero As Integer
        Dim intIndexNovedades As Integer
        Dim strColumnName As String
        Dim dblTotalDeducciones As Double

        ' Unlike the save, this query includes est_tercero '1' and '2', ordered by name, filtered
        ' to the current position and the salary year g_intAño.
        dtmSueldos = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion, Me.cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        For intIndexTercero = 0 To dtmSueldos.Rows.Count - 1
            dgvNomina.Rows.Add()
            ' The deduction sum is reset for each employee so amounts do not carry from one row to
            ' the next.
            dblTotalDeducciones = 0
            With dgvNomina.Rows(dgvNomina.RowCount - 1)
                .Cells("cod_ter").Value = dtmSueldos.Rows(intIndexTercero).Item("cod_ter")
                .Cells("nit_ter").Value = dtmSueldos.Rows(intIndexTercero).Item("nit_ter")
                .Cells("nom_ter").Value = dtmSueldos.Rows(intIndexTercero).Item("nom_ter")
                .Cells("val_salario").Value = dtmSueldos.Rows(intIndexTercero).Item("val_salario")
                .Cells("dia_trabajados").Value = dtmSueldos.Rows(intIndexTercero).Item("dia_trabajados")
                ' Salary divided by the period divisor times days worked. For example, salary
                ' 1,200,000, divisor 30 and 15 days gives 600,000; val_devengado starts from the
                ' same value.
                .Cells("bas_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value))
                .Cells("val_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value))

                '************************* PARTICIPANTES DE ESQUEMA RETROACTIVO ******************************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "retroactivo_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_retroactivo")
                    ' Retroactivo, incentivo, auxilio and deduccion values are prorated like
                    ' salary, for example 48,000 / 30 * 15 = 24,000. The "N0" format rounds to
                    ' whole units, and those rounded figures are what get summed.
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    ' Each cell holds formatted text, so f_Val reads it back to a number before it
                    ' is added. If one employee has two rows with the same id, the cell shows the
                    ' last one while gross pay adds both.
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumnName).Value)
                Next

                '**************** NOVEDADES DE INCENTIVOS **********************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "incentivo_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_incentivo")
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumnName).Value)
                Next

                '**************** NOVEDADES DE AUXILIO **********************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "auxilio_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_auxilio")
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumnName).Value)
                Next

                '**************** NOVEDADES DE BONIFICACIONES **********************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "bonificacion_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_bonificacion")
                    ' Bonificacion, horas extras and primas are taken at their full value, without
                    ' prorating by days worked.
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_bonificacion")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumnName).Value)
                Next

                '**************** NOVEDADES DE HORAS EXTRAS **********************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "horasextras_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_horasextras")
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_horasextras")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumnName).Value)
                Next

                '**************** NOVEDADES DE PRIMAS DE SERVICIO **********************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "primas_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_novedad_primas")
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_primas")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumnName).Value)
                Next

                ' Gross pay is rounded and formatted only after all six earning groups have been
                ' added.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                '************* NOVEDADES DE DEDUCCIONES  *********************************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "deduccion_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_deduccion")
                    ' Deductions are prorated and collected in dblTotalDeducciones, not added to
                    ' gross pay.
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    dblTotalDeducciones = dblTotalDeducciones + f_Val(.Cells(strColumnName).Value)
                Next


                '************* NOVEDADES DE DESCUENTOS  *********************************
                dtmNovedades = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND " & "cod_tercero ='" & dtmSueldos.Rows(intIndexTercero).Item("cod_ter") & "'", g_strConexion)
                For intIndexNovedades = 0 To dtmNovedades.Rows.Count - 1
                    strColumnName = "descuento_" & dtmNovedades.Rows(intIndexNovedades).Item("ide_descuento")
                    ' Discounts are taken at their full value, without prorating, and join the
                    ' same deduction total.
                    .Cells(strColumnName).Value = Format(f_Val(dtmNovedades.Rows(intIndexNovedades).Item("val_novedad_descuento")), "N0")
                    dblTotalDeducciones = dblTotalDeducciones + f_Val(.Cells(strColumnName).Value)
                Next

                ' Net pay is gross pay minus all deductions and discounts. Gross 650,000, prorated
                ' deduction 24,000 and discount 10,000 gives 616,000.
                .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - dblTotalDeducciones, "N0")
            End With

            dtCerrar(dtmNovedades)
        Next
        dtCerrar(dtmSueldos)
    End Sub

    ''' <summary>
    ''' Runs the whole generation: validate, rebuild columns, block a section and period already
    ''' recorded, fix the divisor, fill rows and add totals.
    ''' </summary>
    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        Dim dtmNomina As DataTable
        Dim dtmPeriodo As DataTable

        On Error GoTo ErrHandler

        ' Stops before touching the grid when section, period or date is missing or invalid.
        If Not f_blnDatosCorrectos() Then Exit Sub

        ' Columns from the previous run are removed and added again each time Generar runs, while
        ' the designer columns stay. The grid rows are cleared next so no stale employee rows remain.
        Do While dgvNomina.Columns.Count > m_intColumnasFijas
            dgvNomina.Columns.RemoveAt(dgvNomina.Columns.Count - 1)
        Loop
        Crear_Estructura_Grilla()
        dgvNomina.RowCount = 0

        ' Any existing nom_generar_nomina row for this period and section means it was already
        ' saved; the grid is left with the new columns and no rows.
        dtmNomina = SqlS.f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "' AND ide_seccion ='" & pg.ItemData(Me.cboSeccion, Me.cboSeccion.SelectedIndex) & "'", g_strConexion)
        If dtmNomina.Rows.Count > 0 Then
            MsgBox("La nómina para esta sección y periodo ya se generó.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
            Exit Sub
        End If
        dtCerrar(dtmNomina)

        dtmPeriodo = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & pg.ItemData(Me.cboPeriodo, Me.cboPeriodo.SelectedIndex) & "'", g_strConexion)
        ' Inclusive day count of the period: a period from day 1 to day 15 gives 14 + 1 = 15, and
        ' one from day 1 to day 31 gives 31.
        m_intDiasPeriodo = DateDiff(DateInterval.Day, dtmPeriodo.Rows(0).Item("per_desde"), dtmPeriodo.Rows(0).Item("per_hasta")) + 1
        ' Short periods are raised to 30, so a 15-day period divides by 30 and a worker with 15
        ' days gets half the salary; a 31-day period keeps 31.
        If m_intDiasPeriodo < 30 Then m_intDiasPeriodo = 30
        dtCerrar(dtmPeriodo)

        ' Must follow the divisor calculation, because every prorated value in the rows divides by
        ' m_intDiasPeriodo.
        Asignar_Nomina_Grilla()

        ' The totals row is added only when at least one employee row exists; Totalizar_Nomina
        ' sums up to RowCount-2.
        If dgvNomina.RowCount <> 0 Then Totalizar_Nomina()
' A normal run also falls through to this label, so f_blnError is called after every generation.
ErrHandler:
        Dim dta As String = ""
        f_blnError(dta)

        Exit Sub
    End Sub

    ''' <summary>
    ''' Exports the visible grid, totals row included, to a semicolon-delimited csv file; an empty
    ''' grid only shows a message.
    ''' </summary>
    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Cursor.Current = Cursors.WaitCursor
        If dgvNomina.RowCount > 0 Then
            f_blnExportarArchivoPlano(dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)
        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid and reloads cboPeriodo with the selected section's periods that are not
    ''' closed (per_cerrado 'N').
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dtmPeriodos As DataTable
        Dim intIndex As Integer

        ' Rows are cleared before the early exit, so deselecting a section also empties the grid.
        dgvNomina.RowCount = 0
        Me.cboPeriodo.Items.Clear()
        If Me.cboSeccion.SelectedIndex = -1 Then Exit Sub
        ' pg.ItemData with the combo alone reads the selected section id, the same id used by the
        ' two-argument form elsewhere.
        dtmPeriodos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
        For intIndex = 0 To dtmPeriodos.Rows.Count - 1
            ' The text shows both ends of the period as "dd - MMM - yyyy" joined by " - "; the
            ' stored value is ide_periodo, which every period query reads.
            Me.cboPeriodo.Items.Add(New ItemData(Format(dtmPeriodos.Rows(intIndex).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtmPeriodos.Rows(intIndex).Item("per_hasta"), "dd - MMM - yyyy"), dtmPeriodos.Rows(intIndex).Item("ide_periodo")))
        Next
    End Sub

    ''' <summary>
    ''' Pads the day to two digits, writes the month as two digits, caps days above 31 at the
    ''' month's last day and writes dd/mm/yyyy into mskFechaNomina using the period year in txtAño.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        Dim strMes As String
        ' A single digit gains a leading zero, so "7" becomes "07"; longer text is left as it is.
        Me.txtDia.Text = txtDia.Text.PadLeft(2, "0"c)

        ' Months below 10 get a leading zero, so month 3 becomes "03".
        If pg.ItemData(Me.cboMes) < 10 Then
            strMes = "0" & pg.ItemData(Me.cboMes)
        Else
            strMes = pg.ItemData(Me.cboMes)
        End If

        ' Only values above 31 are capped: 31 for months 1, 3, 5, 7, 8, 10 and 12, 30 for 4, 6, 9
        ' and 11, and 28 for February in every year. For example, "40" in month 9 becomes "30". A
        ' day such as 31 in April passes through unchanged, and IsDate then rejects the text in
        ' f_blnDatosCorrectos.
        If f_Val(Me.txtDia.Text) > 31 Then
            If pg.ItemData(Me.cboMes) = 1 Or pg.ItemData(Me.cboMes) = 3 Or pg.ItemData(Me.cboMes) = 5 Or pg.ItemData(Me.cboMes) = 7 Or pg.ItemData(Me.cboMes) = 8 Or pg.ItemData(Me.cboMes) = 10 Or pg.ItemData(Me.cboMes) = 12 Then
                Me.txtDia.Text = "31"
            ElseIf pg.ItemData(Me.cboMes) = 4 Or pg.ItemData(Me.cboMes) = 6 Or pg.ItemData(Me.cboMes) = 9 Or pg.ItemData(Me.cboMes) = 11 Then
                Me.txtDia.Text = "30"
            Else
                Me.txtDia.Text = "28"
            End If
        End If
        ' The mask text is what f_blnDatosCorrectos and Guardar_Generacion_Nomina parse, so it is
        ' rebuilt each time the day or the month changes.
        mskFechaNomina.Text = Me.txtDia.Text & "/" & strMes & "/" & Me.txtAño.Text
    End Sub

    ''' <summary>
    ''' Does the same composition as txtDia_Leave, so changing the month also refreshes
    ''' mskFechaNomina.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        Dim strMes As String
        Me.txtDia.Text = txtDia.Text.PadLeft(2, "0"c)
        If pg.ItemData(Me.cboMes) < 10 Then
            strMes = "0" & pg.ItemData(Me.cboMes)
        Else
            strMes = pg.ItemData(Me.cboMes)
        End If

        ' Uses the same month-length caps as txtDia_Leave, with 28 for February regardless of the
        ' year.
        If f_Val(Me.txtDia.Text) > 31 Then
            If pg.ItemData(Me.cboMes) = 1 Or pg.ItemData(Me.cboMes) = 3 Or pg.ItemData(Me.cboMes) = 5 Or pg.ItemData(Me.cboMes) = 7 Or pg.ItemData(Me.cboMes) = 8 Or pg.ItemData(Me.cboMes) = 10 Or pg.ItemData(Me.cboMes) = 12 Then
                Me.txtDia.Text = "31"
            ElseIf pg.ItemData(Me.cboMes) = 4 Or pg.ItemData(Me.cboMes) = 6 Or pg.ItemData(Me.cboMes) = 9 Or pg.ItemData(Me.cboMes) = 11 Then
                Me.txtDia.Text = "30"
            Else
                Me.txtDia.Text = "28"
            End If
        End If
        mskFechaNomina.Text = Me.txtDia.Text & "/" & strMes & "/" & Me.txtAño.Text
    End Sub
End Class
