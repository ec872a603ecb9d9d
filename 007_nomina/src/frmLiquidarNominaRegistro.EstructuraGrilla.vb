' Builds the payroll grid's columns for the period chosen in cboPeriodo, so the set of columns
' depends on which concepts appear in that period's data. For each concept kind, one query returns
' the distinct concept ids and names found for the period, and each returned row becomes one
' numeric column named with a kind prefix plus the id. Earning kinds come first, then a fixed
' earned-salary total, then deduction and discount kinds, then a fixed net-paid total and a
' cheque-number column. One DataTable variable is reused by every query, and the grid is only
' appended to, never cleared.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are only appended, so anything already in dgvNomina stays ahead of the columns added
    ''' here.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla()

        Dim dt As DataTable
        Dim k As Integer
        Dim strCadena As String
        Dim strIdDetalle As String

        ' The period value from pg.ItemData(cboPeriodo) is embedded as a quoted SQL literal, with
        ' each single quote doubled so that a quote inside the value stays part of the string.
        ' GROUP BY collapses repeated rows into one row per distinct id/name pair.
        dt = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo =" &
                                "'" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_retroactivo, nom_retroactivo", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            ' The key combines the kind prefix and the id. For example, ide_retroactivo 7 gives
            ' "retroactivo_7", so an id that repeats across kinds still yields distinct column
            ' names. The following lines look the column up by this key.
            strIdDetalle = "retroactivo_" & dt.Rows(k).Item("ide_retroactivo")
            ' The header is the concept name in lower case, so "Ajuste Salario" shows as "ajuste
            ' salario".
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_retroactivo").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' N0 shows amounts with group separators and no decimals, rounding any fraction. Under
            ' en-US culture, 1234567.8 appears as 1,234,568.
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        ' This block repeats the retroactive pattern, and an empty result adds no columns for that
        ' kind. The blocks below do the same for auxiliary, bonus and overtime concepts.
        dt = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo =" &
                                "'" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_incentivo, nom_incentivo", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "incentivo_" & dt.Rows(k).Item("ide_incentivo")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_incentivo").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        dt = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo =" &
                                "'" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_auxilio, nom_auxilio", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "auxilio_" & dt.Rows(k).Item("ide_auxilio")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_auxilio").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        dt = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo" &
                                " ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_bonificacion, nom_bonificacion", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "bonificacion_" & dt.Rows(k).Item("ide_bonificacion")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_bonificacion").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        dt = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo" &
                                " ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_horasextras, nom_horasextras", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "horasextras_" & dt.Rows(k).Item("ide_horasextras")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_horasextras").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        ' The primas and vacaciones views use ide_novedad_* ids and nom_aporte_* names, so their
        ' column keys are "primas_" or "vacaciones_" plus the novedad id.
        dt = SqlS.f_dtDataTable("SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo" &
                                " ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_novedad_primas, nom_aporte_primaservicios", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "primas_" & dt.Rows(k).Item("ide_novedad_primas")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_aporte_primaservicios").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        dt = SqlS.f_dtDataTable("SELECT ide_novedad_vacaciones, nom_aporte_vacaciones FROM view_nom_tercero_novedad_vacaciones WHERE ide_periodo" &
                                " ='" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_novedad_vacaciones, nom_aporte_vacaciones", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "vacaciones_" & dt.Rows(k).Item("ide_novedad_vacaciones")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_aporte_vacaciones").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        ' This fixed total column sits after all earning concept columns and before the deduction
        ' ones, so its position depends on how many earning concepts the period has.
        dgvNomina.Columns.Add("val_devengado", "Salario Devengado")
        dgvNomina.Columns("val_devengado").Width = 130
        dgvNomina.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNomina.Columns("val_devengado").DefaultCellStyle.Format = "N0"
        ' Deduction and then discount concept columns follow the earned total, using the same
        ' prefix-plus-id naming and numeric styling.
        dt = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo =" &
                                "'" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_deduccion, nom_deduccion", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "deduccion_" & dt.Rows(k).Item("ide_deduccion")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_deduccion").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        dt = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo =" &
                                "'" & Replace(pg.ItemData(cboPeriodo), "'", "''") & "' GROUP BY ide_descuento, nom_descuento", Variables.g_strConexion)
        For k = 0 To dt.Rows.Count - 1
            strIdDetalle = "descuento_" & dt.Rows(k).Item("ide_descuento")
            dgvNomina.Columns.Add(strIdDetalle, dt.Rows(k).Item("nom_descuento").ToString.ToLower)
            dgvNomina.Columns(strIdDetalle).Width = 130
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvNomina.Columns(strIdDetalle).DefaultCellStyle.Format = "N0"
        Next
        ' This fixed net column comes after every deduction and discount column. It is 120 wide,
        ' narrower than the 130 used for concept columns.
        dgvNomina.Columns.Add("net_pagado", "Neto Pagado")
        dgvNomina.Columns("net_pagado").Width = 120
        dgvNomina.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvNomina.Columns("net_pagado").DefaultCellStyle.Format = "N0"

        ' This is the only column given an explicit ReadOnly = False. It gets no right alignment
        ' or N0 format, so its contents show as entered.
        dgvNomina.Columns.Add("num_cheque", "No. cheque")
        dgvNomina.Columns("num_cheque").Width = 70
        dgvNomina.Columns("num_cheque").ReadOnly = False

        ' Only the table from the last query, the discounts, reaches pg.dtCerrar. Each earlier
        ' table stopped being referenced when dt was reassigned.
        pg.dtCerrar(dt)

    End Sub

End Class
