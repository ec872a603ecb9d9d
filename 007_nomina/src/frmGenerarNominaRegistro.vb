' Builds a payroll preview for one section and one open period, and can then save that payroll as
' generated. Picking a section loads its open periods. Picking a period fills the month and year
' boxes. The day and month controls then assemble the date in mskFechaNomina. Generar validates
' the inputs and rebuilds one grid column per novelty concept found for the period. It then fills
' one row per employee and appends a totals row. Aceptar saves one nom_generar_nomina record per
' active employee inside a single transaction, and Exportar writes the grid to a
' semicolon-separated csv file. Crear_Estructura_Grilla, Asignar_Nomina_Grilla and
' Totalizar_Nomina must build identical prefix_id column names. btnGenerar_Click must also set
' m_intDiasPeriodo before Asignar_Nomina_Grilla divides by it.
Option Strict Off
Option Explicit On

Imports SySObjects
Imports SySObjects.SySDateControls

Partial Public Class frmGenerarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the id of the latest nom_generar_nomina row inserted by Guardar_Generacion_Nomina. It
    ''' is taken again from f_strMaximoMas1 for every employee, so after the loop it holds only the
    ''' last one.
    ''' </summary>
    Dim m_intNomina As Integer
    ''' <summary>
    ''' Divisor used to prorate salary and several novelties. btnGenerar_Click sets it to the
    ''' period's inclusive day count, never less than 30. It stays 0 until Generar has reached that
    ''' step at least once.
    ''' </summary>
    Dim m_intDiasPeriodo As Integer

    ''' <summary>
    ''' Sections are loaded before months. The month list is limited to cod_mes 1 to 12, ordered by
    ''' cod_mes, and shown upper-cased.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Llenar_Seccion()
        LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)

        ' Assumes the combo holds the twelve months in order, so index 0 is January. In March,
        ' Month(Now) is 3, which selects index 2.
        cboMes.SelectedIndex = Month(Now) - 1

    End Sub

    ''' <summary>
    ''' Each section row becomes an ItemData with nom_seccion as its text and ide_seccion as its
    ''' value, in name order. Flow falls through the L0 label on success too, so f_blnError("") is
    ''' called on both the error and the normal path.
    ''' </summary>
    Private Sub Llenar_Seccion()

        On Error GoTo L0

        Dim dtsDato As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For intCont As Integer = 0 To dtsDato.Rows.Count - 1 Step 1
            cboSeccion.Items.Add(New ItemData(dtsDato.Rows(intCont).Item("nom_seccion"), dtsDato.Rows(intCont).Item("ide_seccion")))
        Next

L0:
        f_blnError("")

    End Sub

    ''' <summary>
    ''' The transaction is stored in the shared g_Tran, so btnAceptar_Click's handler can pass it to
    ''' DeshacerTransaccion when a statement here raises. Unlike Asignar_Nomina_Grilla, which also
    ''' lists est_tercero '2', this query saves only est_tercero '1' employees. It also requires the
    ''' current position (car_actual 'S') and year g_intAño. The records come from the database
    ''' again, not from the grid.
    ''' </summary>
    Private Function Guardar_Generacion_Nomina() As Boolean

        g_Tran = cn.BeginTransaction

        Dim dtsDato As DataTable = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE est_tercero ='1' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND car_actual ='S' AND año_salario ='" & g_intAño & "'", g_strConexion)

        ' One insert per employee. The id is fetched anew on each pass with cn and g_Tran.
        ' fec_nomina receives the server date and fec_generacion the date typed in mskFechaNomina,
        ' both as yyyyMMdd strings. The section and period ids come from the current combo
        ' selections.
        For intRow As Integer = 0 To dtsDato.Rows.Count - 1 Step 1

            'AGREGAR NO. DE REGISTRO AL TERCERO
            m_intNomina = f_strMaximoMas1("nom_generar_nomina", "ide_nomina", cn, g_Tran)

            'AGREGAR TERCERO NUEVO
            f_intSQL("INSERT INTO nom_generar_nomina (ide_nomina, fec_nomina, fec_generacion,  ide_seccion, ide_periodo, ide_tercero_cargo, ide_usuario) " &
                     "VALUES('" & m_intNomina & "','" & Format(f_dtmFechaServidor(g_strConexion), "yyyyMMdd") & "','" & Format(CDate(mskFechaNomina.Text), "yyyyMMdd") & "','" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "','" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "','" & dtsDato.Rows(intRow).Item("ide_tercero_cargo") & "','" & g_lngIdeUsuario & "')", cn, g_Tran)

        Next

        ' Commit runs only after every insert has succeeded. If any statement raises first,
        ' control jumps to the caller's handler without committing.
        g_Tran.Commit()

        dtCerrar(dtsDato)

        ' The function never returns False itself. A failure reaches btnAceptar_Click as a runtime
        ' error instead.
        Return True

    End Function

    ''' <summary>
    ''' Checks run in order: section, then period, then date. At the first failing check it shows a
    ''' message, focuses that control and ends without a Return, so the Boolean default False comes
    ''' back. True is returned only when all three pass.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If cboSeccion.Text = "" Then

            MsgBox("debe seleccionar la sección.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboSeccion.Focus()

        ElseIf cboPeriodo.Text = "" Then

            MsgBox("debe seleccionar el periodo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboPeriodo.Focus()

        ElseIf Not IsDate(mskFechaNomina.Text) Then

            MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            mskFechaNomina.Focus()

        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Disposes the form once it closes, so Cancel or a DialogResult close also releases it.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Icon assignments run under On Error Resume Next, so a missing resource does not stop the
    ''' load, and On Error GoTo 0 then restores normal error raising. cod_ter stays in the grid as
    ''' hidden data. AutoGenerateColumns is turned off so only the columns added in code appear.
    ''' </summary>
    Public Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnGenerar.Image = My.Resources.Recursos.aceptar16
        btnExportar.Image = My.Resources.Recursos.exportar16
        On Error GoTo 0

        With dgvNomina

            .Columns("cod_ter").Visible = False
            .AutoGenerateColumns = False

        End With

    End Sub

    ''' <summary>
    ''' Appends one row after the employee rows and fills each numeric column with
    ''' f_dblCalcularTotal over rows 0 to RowCount-2. Novelty column names are rebuilt from the
    ''' per-period novelty tables with the same prefix_id pattern used when the columns were
    ''' created. If a name is repeated, the same total is simply computed again.
    ''' </summary>
    Private Sub Totalizar_Nomina()

        Dim dtsNovedad As DataTable
        Dim intRow As Integer
        Dim strNombreCampo As String
        ' The totals font is bold and one point smaller than the grid font.
        Dim fntTotales As New Font(Me.dgvNomina.Font.Name, +Me.dgvNomina.Font.Size - 1, FontStyle.Bold)

        ' After this Add the totals row is last, so RowCount-2 is the last employee. With 5
        ' employees, RowCount becomes 6 and rows 0 to 4 are summed into row 5.
        Me.dgvNomina.Rows.Add()

        With dgvNomina

            .Rows(.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            'NOVEDAD RETROACTIVO
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "retroactivo_" & dtsNovedad.Rows(intRow).Item("ide_retroactivo")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD INCENTIVO
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "incentivo_" & dtsNovedad.Rows(intRow).Item("ide_incentivo")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD AUXILIO
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "auxilio_" & dtsNovedad.Rows(intRow).Item("ide_auxilio")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD BONIFICACION
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "bonificacion_" & dtsNovedad.Rows(intRow).Item("ide_bonificacion")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD DEDUCCION
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "deduccion_" & dtsNovedad.Rows(intRow).Item("ide_deduccion")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD HORAS EXTRAS
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "horasextras_" & dtsNovedad.Rows(intRow).Item("ide_horasextras")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD PRIMAS
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "primas_" & dtsNovedad.Rows(intRow).Item("ide_novedad_primas")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'NOVEDAD DECUCCION (CUENTAS X PAGAR - PRESTAMOS)
            dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)

            For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                strNombreCampo = "descuento_" & dtsNovedad.Rows(intRow).Item("ide_descuento")

                .Rows(.RowCount - 1).Cells(strNombreCampo).Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns(strNombreCampo).Index, .RowCount - 2, .Columns(strNombreCampo).Index)

            Next

            'TOTAL SALARIO DEVENDADO
            .Rows(.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)

            'TOTAL NETO PAGADO
            .Rows(.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(Me.dgvNomina, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

            ' The label goes in the name column, which has no sum.
            .Rows(.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"

        End With

        'TOTALES DE LA GRILLA
        With Me.dgvNomina.Rows(Me.dgvNomina.RowCount - 1)
            ' Styling is applied after the values so that only this last row looks different.
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fntTotales
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub

    ''' <summary>
    ''' Saving needs a generated grid, but Guardar_Generacion_Nomina rereads the employees from the
    ''' database. Answering No leaves before any transaction is opened. DialogResult OK is set only
    ''' when the save returns True.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        On Error GoTo L0

        'valida que este cargado en la grill
        If dgvNomina.RowCount = 0 Then
            MsgBox("Debe generar la nómina para guardar los datos.", MsgBoxStyle.Information, g_strApp)
            btnGenerar.Focus()
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        If Guardar_Generacion_Nomina() Then Me.DialogResult = System.Windows.Forms.DialogResult.OK

' Reached after a successful save as well. DeshacerTransaccion runs only when f_blnError reports
' True.
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)

    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which disposes the form.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears rows left from an earlier generation for another period. The month name and year come
    ''' from per_hasta, and the month name is upper-cased in the current culture. txtAño later
    ''' supplies the year part of mskFechaNomina. Rows(0) requires the selected period to exist.
    ''' Focus then moves to the day box, whose Leave handler builds the date.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged

        dgvNomina.RowCount = 0
        Dim dtsPeriodo As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)

        txtMes.Text = UCase(MonthName(Month(CDate(dtsPeriodo.Rows(0).Item("per_hasta"))), False))
        txtAño.Text = CStr(Year(CDate(dtsPeriodo.Rows(0).Item("per_hasta"))))

        dtCerrar(dtsPeriodo)

        txtDia.Focus()

    End Sub

    ''' <summary>
    ''' Rebuilds the dynamic columns for the selected period. One column is added per distinct
    ''' concept, in a fixed order: retroactivo, incentivo, auxilio, bonificacion, horasextras,
    ''' primas, then val_devengado, deduccion, descuento and finally net_pagado. Earnings therefore
    ''' sit left of the devengado total, deductions right of it, and the net amount last. Each
    ''' concept column is named prefix_id with the lower-cased concept name as header, is 130 wide,
    ''' right-aligned and formatted N0.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla()

        Dim dtsDatos As DataTable
        Dim intRow As Integer
        Dim strNombre As String

        'QUITAR LAS COLUMNAS DE UNA GENERACION ANTERIOR
        Do While dgvNomina.Columns.Count > 6
            dgvNomina.Columns.RemoveAt(dgvNomina.Columns.Count - 1)
        Loop

        '********************************************************************************************
        'NOVEDAD RETROACTIVOA SUELDO
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)

        ' Rows come from a GROUP BY on id and name, so each concept normally gives one column. The
        ' column name is "retroactivo_" followed by the id, the form the fill and total steps look
        ' up.
        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina

                strNombre = "retroactivo_" & dtsDatos.Rows(intRow).Item("ide_retroactivo")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_retroactivo").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"

            End With

        Next

        '********************************************************************************************
        'NOVEDAD INCENTIVO
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)

        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina

                strNombre = "incentivo_" & dtsDatos.Rows(intRow).Item("ide_incentivo")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_incentivo").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"

            End With

        Next

        '********************************************************************************************
        'NOVEDAD AUXILIO
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)

        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With Me.dgvNomina

                strNombre = "auxilio_" & dtsDatos.Rows(intRow).Item("ide_auxilio")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_auxilio").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"

            End With

        Next

        '********************************************************************************************
        'NOVEDAD BONIFICACION
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)

        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina
                strNombre = "bonificacion_" & dtsDatos.Rows(intRow).Item("ide_bonificacion")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_bonificacion").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"
            End With

        Next

        '********************************************************************************************
        'NOVEDAD HORAS EXTRAS
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)

        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina
                strNombre = "horasextras_" & dtsDatos.Rows(intRow).Item("ide_horasextras")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_horasextras").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"
            End With

        Next

        '********************************************************************************************
        'NOVEDAD PRIMAS
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_novedad_primas, nom_aporte_primaservicios", g_strConexion)

        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina
                strNombre = "primas_" & dtsDatos.Rows(intRow).Item("ide_novedad_primas")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_aporte_primaservicios").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"
            End With

        Next

        '********************************************************************************************
        'TOTAL SALARIO DEVENDADO
        '********************************************************************************************

        With dgvNomina
            ' Added after all earning concepts so it sits between earnings and deductions.
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns("val_devengado").Width = 130
            .Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        '********************************************************************************************
        'NOVEDAD DEDUCCION
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)

        ' Deduction columns follow val_devengado and use the "deduccion_" prefix.
        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina
                strNombre = "deduccion_" & dtsDatos.Rows(intRow).Item("ide_deduccion")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_deduccion").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"
            End With

        Next

        '********************************************************************************************
        'NOVEDAD DECUCCION (CUENTAS X PAGAR - PRESTAMOS)
        '********************************************************************************************

        'LOS CONCEPTOS DE LAS NOVEDADES
        dtsDatos = f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)

        ' Loan and payable discounts use the "descuento_" prefix and come after the deductions.
        For intRow = 0 To dtsDatos.Rows.Count - 1 Step 1

            With dgvNomina
                strNombre = "descuento_" & dtsDatos.Rows(intRow).Item("ide_descuento")
                .Columns.Add(strNombre, dtsDatos.Rows(intRow).Item("nom_descuento").ToString.ToLower)

                .Columns(strNombre).Width = 130
                .Columns(strNombre).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strNombre).DefaultCellStyle.Format = "N0"
            End With

        Next

        '********************************************************************************************
        'TOTAL NETO PAGADO
        '********************************************************************************************

        With dgvNomina
            ' Added last, so net pay is the rightmost column. It is slightly narrower than the
            ' others at 120.
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns("net_pagado").Width = 120
            .Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("net_pagado").DefaultCellStyle.Format = "N0"
        End With

        dtCerrar(dtsDatos)

    End Sub

    ''' <summary>
    ''' Loads employees of the section with current position, year g_intAño and est_tercero '1' or
    ''' '2', ordered by name. Each employee gets a row, and each novelty found for that employee and
    ''' period is written into its prefix_id column. A concept with no row for an employee leaves
    ''' that cell empty.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla()

        Dim dtsDatos As DataTable = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND año_salario ='" & g_intAño & "' AND car_actual ='S' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)
        Dim dtsNovedad As DataTable
        Dim intRow As Integer
        Dim strNombreCampo As String
        Dim dblTotalDeduccion As Double

        For intCont As Integer = 0 To dtsDatos.Rows.Count - 1 Step 1

            dgvNomina.Rows.Add()

            ' Reset per employee so deductions do not carry over from the previous row.
            dblTotalDeduccion = 0

            With dgvNomina.Rows(dgvNomina.RowCount - 1)

                .Cells("cod_ter").Value = dtsDatos.Rows(intCont).Item("cod_ter")
                .Cells("nit_ter").Value = dtsDatos.Rows(intCont).Item("nit_ter")
                .Cells("nom_ter").Value = dtsDatos.Rows(intCont).Item("nom_ter")
                .Cells("val_salario").Value = dtsDatos.Rows(intCont).Item("val_salario")
                .Cells("dia_trabajados").Value = dtsDatos.Rows(intCont).Item("dia_trabajados")

                ' Salary is prorated as val_salario / m_intDiasPeriodo * dia_trabajados. For
                ' example, 1,200,000 over a 30-day period with 15 days worked gives 600,000.
                ' val_devengado starts at the same amount and then accumulates earning novelties.
                .Cells("bas_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)
                .Cells("val_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)

                '********************************************************************************************
                'NOVEDAD RETROACTIVO SUELDO
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Retroactive pay is prorated the same way as salary and rounded by Format N0. For
                ' example, 90,000 with 20 of 30 days gives 60,000. The formatted cell value is
                ' read back through f_Val and added to val_devengado.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "retroactivo_" & dtsNovedad.Rows(intRow).Item("ide_retroactivo")

                    .Cells(strNombreCampo).Value = Format((f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreCampo).Value)

                Next

                '********************************************************************************************
                'NOVEDAD INCENTIVO
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Incentives are prorated by days worked, like salary.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "incentivo_" & dtsNovedad.Rows(intRow).Item("ide_incentivo")

                    .Cells(strNombreCampo).Value = Format((f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreCampo).Value)

                Next

                '********************************************************************************************
                'NOVEDAD AUXILIO
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Allowances are prorated by days worked, like salary.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "auxilio_" & dtsNovedad.Rows(intRow).Item("ide_auxilio")

                    .Cells(strNombreCampo).Value = Format(f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreCampo).Value)

                Next

                '********************************************************************************************
                'NOVEDAD BONIFICACION
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Bonuses are not prorated; the full val_novedad_bonificacion is added to
                ' val_devengado.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "bonificacion_" & dtsNovedad.Rows(intRow).Item("ide_bonificacion")

                    .Cells(strNombreCampo).Value = Format(f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_bonificacion")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreCampo).Value)

                Next

                '********************************************************************************************
                'NOVEDAD HORAS EXTRAS
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Overtime is taken at its full value, without prorating.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "horasextras_" & dtsNovedad.Rows(intRow).Item("ide_horasextras")

                    .Cells(strNombreCampo).Value = Format(f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_horasextras")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreCampo).Value)

                Next

                '********************************************************************************************
                'NOVEDAD PRIMAS
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Primas are taken at their full value, without prorating.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "primas_" & dtsNovedad.Rows(intRow).Item("ide_novedad_primas")

                    .Cells(strNombreCampo).Value = Format(f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_primas")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strNombreCampo).Value)

                Next

                ' Formatted only after every earning has been added and before deductions are
                ' read, so net pay is computed from this total.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                '********************************************************************************************
                'NOVEDAD DEDUCCION
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Deductions are prorated by days worked and added to dblTotalDeduccion rather
                ' than val_devengado.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "deduccion_" & dtsNovedad.Rows(intRow).Item("ide_deduccion")

                    .Cells(strNombreCampo).Value = Format(f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    dblTotalDeduccion += f_Val(.Cells(strNombreCampo).Value)

                Next

                '********************************************************************************************
                'NOVEDAD DECUCCION (CUENTAS X PAGAR - PRESTAMOS)
                '********************************************************************************************

                dtsNovedad = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtsDatos.Rows(intCont).Item("cod_ter") & "'", g_strConexion)

                ' Loan and payable discounts are taken at full value and also go into
                ' dblTotalDeduccion.
                For intRow = 0 To dtsNovedad.Rows.Count - 1 Step 1

                    strNombreCampo = "descuento_" & dtsNovedad.Rows(intRow).Item("ide_descuento")

                    .Cells(strNombreCampo).Value = Format(f_Val(dtsNovedad.Rows(intRow).Item("val_novedad_descuento")), "N0")
                    dblTotalDeduccion += f_Val(.Cells(strNombreCampo).Value)

                Next

                ' Net pay equals devengado minus all deductions. For example, 660,000 earned less
                ' a 48,000 deduction and a 12,000 discount gives 600,000.
                .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - dblTotalDeduccion, "N0")

                ' Closes the last novelty table read for this employee.
                dtCerrar(dtsNovedad)

            End With

        Next

        dtCerrar(dtsDatos)

    End Sub

    ''' <summary>
    ''' Order matters here. Validate, rebuild columns, clear rows, refuse a period and section that
    ''' were already generated, compute the day divisor, fill the rows, then total them. The columns
    ''' are rebuilt before the duplicate check, so a refused attempt still leaves the new empty
    ''' columns.
    ''' </summary>
    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click

        On Error GoTo L0

        If Not f_blnDatosCorrectos() Then Exit Sub

        Crear_Estructura_Grilla()
        dgvNomina.RowCount = 0

        Dim dtsDatos As DataTable = f_dtDataTable("SELECT * FROM nom_generar_nomina WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "'", g_strConexion)

        ' Any existing nom_generar_nomina row for this period and section stops generation.
        If dtsDatos.Rows.Count > 0 Then
            MsgBox("La nómina para esta sección y periodo ya se generó.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Sub
        End If

        dtCerrar(dtsDatos)

        ' DateDiff counts days from per_desde to per_hasta, and adding 1 makes the count
        ' inclusive. Results under 30 are raised to 30. A period from day 1 to day 15 gives 15,
        ' raised to 30, so 15 days worked earns half the salary. A 31-day period stays 31.
        dtsDatos = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)

        'OBTENER LOS D´IAS DEL PERIODO
        m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dtsDatos.Rows(0).Item("per_desde")), CDate(dtsDatos.Rows(0).Item("per_hasta"))) + 1

        'SI ES MENOR AL MES QUE PUEDA CONTINUAR
        If m_intDiasPeriodo < 30 Then m_intDiasPeriodo = 30

        dtCerrar(dtsDatos)

        '******************************
        'ASIGNAR VALORES A LA GRILLA
        '******************************
        Asignar_Nomina_Grilla()

        ' With no employees, no totals row is added, so the grid stays empty and Aceptar will
        ' refuse to save.
        If dgvNomina.RowCount = 0 Then Exit Sub

        '******************************
        'TOTALIZAR GRILLA
        '******************************
        Totalizar_Nomina()

' Reached on success too, so f_blnError("") runs after every generation.
L0:
        f_blnError("")

    End Sub

    ''' <summary>
    ''' The grid is written as csv with ';' as separator. With no rows, only a message is shown.
    ''' </summary>
    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Valida si existe registros en la grilla para exportar
        If dgvNomina.RowCount > 0 Then

            'Exportar grilla a archivo plano
            f_blnExportarArchivoPlano(Me.dgvNomina, "", ";"c, True, True, True, Nothing, "csv", True, True)

        Else
            MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
        End If

    End Sub
    
    ''' <summary>
    ''' Clears the grid rows and the period list, then loads the section's periods where per_cerrado
    ''' is 'N'. Each entry shows its start and end dates and carries ide_periodo as its value. The
    ''' SelectedIndex check skips loading when no section is selected.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

        Dim dtsDatos As DataTable

        dgvNomina.RowCount = 0
        cboPeriodo.Items.Clear()

        If cboSeccion.SelectedIndex <> -1 Then

            dtsDatos = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)

            For intCont As Integer = 0 To dtsDatos.Rows.Count - 1 Step 1
                cboPeriodo.Items.Add(New ItemData(Format(dtsDatos.Rows(intCont).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtsDatos.Rows(intCont).Item("per_hasta"), "dd - MMM - yyyy"), dtsDatos.Rows(intCont).Item("ide_periodo")))
            Next

        End If

    End Sub

    ''' <summary>
    ''' Pads the day to two digits and writes a two-digit month, so 5 becomes "05" and month 3
    ''' becomes "03". The date is then built as day/month/txtAño in mskFechaNomina. Only days above
    ''' 31 are clamped: with month 4, "45" becomes "30", and February always gets 28. A value like
    ''' 31 in April passes unchanged, so IsDate in f_blnDatosCorrectos rejects it.
    ''' </summary>
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave

        Dim strMes As String

        txtDia.Text = txtDia.Text.PadLeft(2, "0"c)

        If ItemData(cboMes) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If

        If f_Val(txtDia.Text) > 31 Then
            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If

        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text

    End Sub

    ''' <summary>
    ''' Repeats txtDia_Leave's logic so the date is rebuilt whichever of the two controls the user
    ''' leaves last.
    ''' </summary>
    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave

        Dim strMes As String

        txtDia.Text = txtDia.Text.PadLeft(2, "0"c)

        If ItemData(cboMes) < 10 Then
            strMes = "0" & ItemData(cboMes)
        Else
            strMes = ItemData(cboMes)
        End If

        If f_Val(txtDia.Text) > 31 Then
            If ItemData(cboMes) = 1 Or ItemData(cboMes) = 3 Or ItemData(cboMes) = 5 Or ItemData(cboMes) = 7 Or ItemData(cboMes) = 8 Or ItemData(cboMes) = 10 Or ItemData(cboMes) = 12 Then
                txtDia.Text = "31"
            ElseIf ItemData(cboMes) = 4 Or ItemData(cboMes) = 6 Or ItemData(cboMes) = 9 Or ItemData(cboMes) = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If

        mskFechaNomina.Text = txtDia.Text & "/" & strMes & "/" & txtAño.Text

    End Sub

End Class
