' Builds two summary grids from the four contribution grids (health, pension, risks and
' parafiscal). dgvResumen totals payments per entity name, and dgvPresupuesto totals employer cost
' per budget code and ends with a TOTAL row; Total_Pago writes an overall payment figure into
' lblTotalPago. Each fill routine walks its source grid row by row and searches the target grid
' linearly for a row with the same key, then either appends a new row or adds the amount to the
' found one. Both entry points clear their target grid first and then call the four per-category
' routines in a fixed order, so rows keep their first-seen order across categories. Matching uses
' the key only, so an entity name or budget code that appears in more than one category collapses
' into a single row.
#Region "IMPORTACION DE ESPACIOS DE NOMBRES"
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
#End Region

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds each health row's employee plus employer amounts to the summary row for its entity
    ''' name. For example, two source rows for the same entity holding 100+400 and 50+200 leave one
    ''' summary row holding 750.
    ''' </summary>
    Private Sub Llenar_Resumen_Salud()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvAporteSalud.RowCount - 1
            ' On an empty summary grid the first row is appended directly. The pension, risks and
            ' parafiscal routines reach the same outcome without this branch, because their search
            ' loop runs zero times and the flag stays False.
            If dgvResumen.RowCount = 0 Then

                dgvResumen.Rows.Add()
                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                    .Cells("nom_entidad_resumen").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("nom_entidad_salud").Value
                    .Cells("val_entidad_resumen").Value = f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleado_salud").Value) + f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleador_salud").Value)
                End With

            Else

                ' Linear search by entity name; the first match wins, and its index is kept in
                ' intPosicion for the accumulation branch.
                For intRecorrido_Secundario As Integer = 0 To dgvResumen.Rows.Count - 1
                    With dgvResumen.Rows(intRecorrido_Secundario)
                        If dgvAporteSalud.Rows(intRecorrido_Principal).Cells("nom_entidad_salud").Value = .Cells("nom_entidad_resumen").Value Then
                            blnEntidad = True
                            intPosicion = intRecorrido_Secundario
                            Exit For
                        End If

                    End With
                Next intRecorrido_Secundario

                ' New entity: the row is appended at the end, so summary order follows first
                ' appearance.
                If blnEntidad = False Then

                    dgvResumen.Rows.Add()

                    With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                        .Cells("nom_entidad_resumen").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("nom_entidad_salud").Value
                        .Cells("val_entidad_resumen").Value = f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleado_salud").Value) + f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleador_salud").Value)
                    End With
                Else

                    ' Existing entity: f_Val is applied to the stored cell as well, so a value
                    ' that was copied raw from a source cell is still summed numerically.
                    With dgvResumen.Rows(intPosicion)
                        .Cells("val_entidad_resumen").Value = f_Val(.Cells("val_entidad_resumen").Value) + f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleado_salud").Value) + f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleador_salud").Value)
                    End With

                End If

                ' The flag must be cleared before the next source row; otherwise a later unmatched
                ' entity would be added onto the stale intPosicion row instead of getting its own
                ' row.
                blnEntidad = False

            End If

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Same merge as health but over the pension grid, searching rows already written by
    ''' Llenar_Resumen_Salud, so a pension entity whose name equals a health entity adds into that
    ''' row.
    ''' </summary>
    Private Sub Llenar_Resumen_Pension()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvAportePension.RowCount - 1

            For intRecorrido_Secundario As Integer = 0 To dgvResumen.Rows.Count - 1
                With dgvResumen.Rows(intRecorrido_Secundario)
                    If dgvAportePension.Rows(intRecorrido_Principal).Cells("nom_entidad_pension").Value = .Cells("nom_entidad_resumen").Value Then
                        blnEntidad = True
                        intPosicion = intRecorrido_Secundario
                        Exit For
                    End If

                End With
            Next intRecorrido_Secundario

            If blnEntidad = False Then

                dgvResumen.Rows.Add()

                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                    .Cells("nom_entidad_resumen").Value = dgvAportePension.Rows(intRecorrido_Principal).Cells("nom_entidad_pension").Value
                    .Cells("val_entidad_resumen").Value = f_Val(dgvAportePension.Rows(intRecorrido_Principal).Cells("val_empleado_pension").Value) + f_Val(dgvAportePension.Rows(intRecorrido_Principal).Cells("val_empleador_pension").Value)
                End With
            Else

                With dgvResumen.Rows(intPosicion)
                    .Cells("val_entidad_resumen").Value = f_Val(.Cells("val_entidad_resumen").Value) + f_Val(dgvAportePension.Rows(intRecorrido_Principal).Cells("val_empleado_pension").Value) + f_Val(dgvAportePension.Rows(intRecorrido_Principal).Cells("val_empleador_pension").Value)
                End With

            End If

            blnEntidad = False

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Risks contribute the employer amount only; this category has no employee share.
    ''' </summary>
    Private Sub Llenar_Resumen_Riesgos()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvAporteRiesgos.RowCount - 1

            For intRecorrido_Secundario As Integer = 0 To dgvResumen.Rows.Count - 1
                With dgvResumen.Rows(intRecorrido_Secundario)
                    If dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("nom_entidad_riesgos").Value = .Cells("nom_entidad_resumen").Value Then
                        blnEntidad = True
                        intPosicion = intRecorrido_Secundario
                        Exit For
                    End If

                End With
            Next intRecorrido_Secundario

            If blnEntidad = False Then

                dgvResumen.Rows.Add()

                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                    .Cells("nom_entidad_resumen").Value = dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("nom_entidad_riesgos").Value
                    ' The first amount is copied as the raw cell value without f_Val. It is
                    ' converted only when a later row for the same entity is added to it.
                    .Cells("val_entidad_resumen").Value = dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("val_empleador_riesgos").Value
                End With
            Else

                With dgvResumen.Rows(intPosicion)
                    .Cells("val_entidad_resumen").Value = f_Val(.Cells("val_entidad_resumen").Value) + f_Val(dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("val_empleador_riesgos").Value)
                End With

            End If

            blnEntidad = False

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Each parafiscal row carries a single val_aporte_parafiscal figure, which is merged the same
    ''' way as the other categories.
    ''' </summary>
    Private Sub Llenar_Resumen_Parafiscales()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvParafiscales.RowCount - 1

            For intRecorrido_Secundario As Integer = 0 To dgvResumen.Rows.Count - 1
                With dgvResumen.Rows(intRecorrido_Secundario)
                    ' Unlike the other three routines, names are compared after Trim on both
                    ' sides, so "ENT " and "ENT" match here but do not match in the health,
                    ' pension or risks merges.
                    If Trim(dgvParafiscales.Rows(intRecorrido_Principal).Cells("nom_entidad_parafiscal").Value) = Trim(.Cells("nom_entidad_resumen").Value) Then
                        blnEntidad = True
                        intPosicion = intRecorrido_Secundario
                        Exit For
                    End If

                End With
            Next intRecorrido_Secundario

            If blnEntidad = False Then

                dgvResumen.Rows.Add()

                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                    .Cells("nom_entidad_resumen").Value = dgvParafiscales.Rows(intRecorrido_Principal).Cells("nom_entidad_parafiscal").Value
                    .Cells("val_entidad_resumen").Value = dgvParafiscales.Rows(intRecorrido_Principal).Cells("val_aporte_parafiscal").Value
                End With
            Else

                With dgvResumen.Rows(intPosicion)
                    .Cells("val_entidad_resumen").Value = f_Val(.Cells("val_entidad_resumen").Value) + f_Val(dgvParafiscales.Rows(intRecorrido_Principal).Cells("val_aporte_parafiscal").Value)
                End With

            End If

            blnEntidad = False

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Rebuilds the per-entity summary from scratch. The call order fixes the row order: health
    ''' entities first, then any new pension, risks and parafiscal entities.
    ''' </summary>
    Private Sub Llenar_Resumen_Pago()

        ' Clearing first is required because the fill routines only append or add; calling this
        ' twice without it would double every total.
        dgvResumen.RowCount = 0

        ' Must run first, since it is the only routine with an explicit empty-grid branch and it
        ' seeds the rows the later merges search.
        Llenar_Resumen_Salud()
        Llenar_Resumen_Pension()
        Llenar_Resumen_Riesgos()
        Llenar_Resumen_Parafiscales()

    End Sub

    ''' <summary>
    ''' Groups health rows by budget code and sums only the employer share. The code-equivalent and
    ''' name come from the first row seen with each code and are not updated by later rows.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Salud()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvAporteSalud.RowCount - 1

            If dgvPresupuesto.RowCount = 0 Then

                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                    .Cells("cod_presupuesto").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("cod_presupuesto_salud").Value
                    .Cells("cod_equivalente").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("cod_equivalente_salud").Value
                    .Cells("nom_presupuesto").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("nom_presupuesto_salud").Value
                    ' Only the employer portion counts as budget cost here, unlike the payment
                    ' summary, which also includes the employee share.
                    .Cells("val_presupuesto").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleador_salud").Value
                End With
            Else


                For intRecorrido_Secundario As Integer = 0 To dgvPresupuesto.Rows.Count - 1
                    With dgvPresupuesto.Rows(intRecorrido_Secundario)

                        ' The key is cod_presupuesto_salud. Rows with an empty code all match each
                        ' other and merge into one row, which Llenar_Grilla_Presupuesto later
                        ' deletes.
                        If dgvAporteSalud.Rows(intRecorrido_Principal).Cells("cod_presupuesto_salud").Value = .Cells("cod_presupuesto").Value Then
                            blnEntidad = True
                            intPosicion = intRecorrido_Secundario
                            Exit For
                        End If

                    End With
                Next intRecorrido_Secundario

                If blnEntidad = False Then

                    dgvPresupuesto.Rows.Add()
                    With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                        .Cells("cod_presupuesto").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("cod_presupuesto_salud").Value
                        .Cells("cod_equivalente").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("cod_equivalente_salud").Value
                        .Cells("nom_presupuesto").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("nom_presupuesto_salud").Value
                        .Cells("val_presupuesto").Value = dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleador_salud").Value
                    End With
                Else

                    With dgvPresupuesto.Rows(intPosicion)
                        .Cells("val_presupuesto").Value = f_Val(.Cells("val_presupuesto").Value) + f_Val(dgvAporteSalud.Rows(intRecorrido_Principal).Cells("val_empleador_salud").Value)
                    End With

                End If

                blnEntidad = False

            End If

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Pension budget merge, searching rows already written by the health step, so a code shared
    ''' between categories accumulates into one budget row.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Pension()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvAportePension.RowCount - 1

            For intRecorrido_Secundario As Integer = 0 To dgvPresupuesto.Rows.Count - 1
                With dgvPresupuesto.Rows(intRecorrido_Secundario)

                    If dgvAportePension.Rows(intRecorrido_Principal).Cells("cod_presupuesto_pension").Value = .Cells("cod_presupuesto").Value Then
                        blnEntidad = True
                        intPosicion = intRecorrido_Secundario
                        Exit For
                    End If
                End With
            Next intRecorrido_Secundario

            If blnEntidad = False Then

                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                    .Cells("cod_presupuesto").Value = dgvAportePension.Rows(intRecorrido_Principal).Cells("cod_presupuesto_pension").Value
                    .Cells("cod_equivalente").Value = dgvAportePension.Rows(intRecorrido_Principal).Cells("cod_equivalente_pension").Value
                    .Cells("nom_presupuesto").Value = dgvAportePension.Rows(intRecorrido_Principal).Cells("nom_presupuesto_pension").Value
                    .Cells("val_presupuesto").Value = dgvAportePension.Rows(intRecorrido_Principal).Cells("val_empleador_pension").Value
                End With
            Else

                With dgvPresupuesto.Rows(intPosicion)
                    .Cells("val_presupuesto").Value = f_Val(.Cells("val_presupuesto").Value) + f_Val(dgvAportePension.Rows(intRecorrido_Principal).Cells("val_empleador_pension").Value)
                End With

            End If

            blnEntidad = False

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Risks budget merge on cod_presupuesto_riesgos, using the employer amount only.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Riesgos()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvAporteRiesgos.RowCount - 1

            For intRecorrido_Secundario As Integer = 0 To dgvPresupuesto.Rows.Count - 1
                With dgvPresupuesto.Rows(intRecorrido_Secundario)

                    If dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("cod_presupuesto_riesgos").Value = .Cells("cod_presupuesto").Value Then
                        blnEntidad = True
                        intPosicion = intRecorrido_Secundario
                        Exit For
                    End If
                End With
            Next intRecorrido_Secundario

            If blnEntidad = False Then

                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                    .Cells("cod_presupuesto").Value = dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("cod_presupuesto_riesgos").Value
                    .Cells("cod_equivalente").Value = dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("cod_equivalente_riesgos").Value
                    .Cells("nom_presupuesto").Value = dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("nom_presupuesto_riesgos").Value
                    .Cells("val_presupuesto").Value = dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("val_empleador_riesgos").Value
                End With
            Else

                With dgvPresupuesto.Rows(intPosicion)
                    .Cells("val_presupuesto").Value = f_Val(.Cells("val_presupuesto").Value) + f_Val(dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("val_empleador_riesgos").Value)
                End With

            End If

            blnEntidad = False

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Parafiscal budget merge on cod_presupuesto_parafiscal, using val_aporte_parafiscal as the
    ''' amount.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Parafiscal()
        Dim blnEntidad As Boolean
        Dim intPosicion As Integer
        For intRecorrido_Principal As Integer = 0 To dgvParafiscales.RowCount - 1

            For intRecorrido_Secundario As Integer = 0 To dgvPresupuesto.Rows.Count - 1
                With dgvPresupuesto.Rows(intRecorrido_Secundario)

                    If dgvParafiscales.Rows(intRecorrido_Principal).Cells("cod_presupuesto_parafiscal").Value = .Cells("cod_presupuesto").Value Then
                        blnEntidad = True
                        intPosicion = intRecorrido_Secundario
                        Exit For
                    End If
                End With
            Next intRecorrido_Secundario

            If blnEntidad = False Then

                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                    .Cells("cod_presupuesto").Value = dgvParafiscales.Rows(intRecorrido_Principal).Cells("cod_presupuesto_parafiscal").Value
                    .Cells("cod_equivalente").Value = dgvParafiscales.Rows(intRecorrido_Principal).Cells("cod_equivalente_parafiscal").Value
                    .Cells("nom_presupuesto").Value = dgvParafiscales.Rows(intRecorrido_Principal).Cells("nom_presupuesto_parafiscal").Value
                    .Cells("val_presupuesto").Value = dgvParafiscales.Rows(intRecorrido_Principal).Cells("val_aporte_parafiscal").Value
                End With
            Else

                With dgvPresupuesto.Rows(intPosicion)
                    .Cells("val_presupuesto").Value = f_Val(.Cells("val_presupuesto").Value) + f_Val(dgvParafiscales.Rows(intRecorrido_Principal).Cells("val_aporte_parafiscal").Value)
                End With

            End If

            blnEntidad = False

        Next intRecorrido_Principal

    End Sub

    ''' <summary>
    ''' Appends the total row and styles it. It must run after the blank-code cleanup: this row has
    ''' no cod_presupuesto and would otherwise be removed by that cleanup.
    ''' </summary>
    Private Sub Total_Presupuesto()

        dgvPresupuesto.Rows.Add()
        With dgvPresupuesto
            ' The sum range ends at RowCount - 2, the row before the newly added one, so the total
            ' excludes itself; the result is rounded to 2 decimals.
            .Rows(dgvPresupuesto.RowCount - 1).Cells("val_presupuesto").Value = Math.Round(f_dblCalcularTotal(dgvPresupuesto, 0, .Columns("val_presupuesto").Index, .RowCount - 2, .Columns("val_presupuesto").Index), 2)
            ' The label is placed by index in the column just left of nom_presupuesto, so that
            ' column must not be the grid's first one.
            .Rows(dgvPresupuesto.RowCount - 1).Cells(.Columns("nom_presupuesto").Index - 1).Value = "TOTAL"
        End With
        ' Bold and one point smaller than the grid font; applied only to the total row's default
        ' style.
        Dim fuente As New Font(dgvPresupuesto.Font.Name, dgvPresupuesto.Font.Size - 1, FontStyle.Bold)
        With dgvPresupuesto.Rows(dgvPresupuesto.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fuente
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub

    ''' <summary>
    ''' Clears the budget grid, merges all four categories, drops rows with no budget code, then
    ''' appends the total.
    ''' </summary>
    Private Sub Llenar_Grilla_Presupuesto()

        dgvPresupuesto.RowCount = 0

        Llenar_Presupuesto_Salud()
        Llenar_Presupuesto_Pension()
        Llenar_Presupuesto_Riesgos()
        Llenar_Presupuesto_Parafiscal()

        ' Walks backwards so that RemoveAt does not shift rows still waiting to be checked; a
        ' forward loop would skip the row after each removal.
        For intRecorrido_Principal As Integer = dgvPresupuesto.Rows.Count - 1 To 0 Step -1

            ' Removes rows whose code is empty, including the single merged row built from source
            ' rows that lack a budget code.
            If dgvPresupuesto.Rows(intRecorrido_Principal).Cells("cod_presupuesto").Value = "" Then
                dgvPresupuesto.Rows.RemoveAt(intRecorrido_Principal)
            End If

        Next
        ' Must stay after the cleanup loop, because the total row itself has an empty
        ' cod_presupuesto.
        Total_Presupuesto()

    End Sub

    ''' <summary>
    ''' Computes the grand amount to pay by adding, per category, the portions that count. For
    ''' health and pension the employee share always counts and the employer share counts only with
    ''' a debit code; for risks the employer share counts only with a debit code; every parafiscal
    ''' amount counts.
    ''' </summary>
    Private Sub Total_Pago()
        ' The running total lives in the label text. Each step reads it back with f_Val, adds, and
        ' reformats with "N0", so every partial sum is rounded to whole units. For example, with
        ' 1200.4 then 300.4, the label reads 1,200 after the first row and 1,500 after the second,
        ' not the 1,501 an exact sum would give, assuming f_Val reads the grouped text back as
        ' 1200.
        lblTotalPago.Text = 0

        For intRecorrido_Principal As Integer = 0 To dgvAporteSalud.Rows.Count - 1
            With dgvAporteSalud.Rows(intRecorrido_Principal)
                ' A non-empty debit code means the employer share is included as well; with an
                ' empty code only the employee share is added.
                If dgvAporteSalud.Rows(intRecorrido_Principal).Cells("cod_debito_salud").Value <> "" Then
                    lblTotalPago.Text = Format(f_Val(lblTotalPago.Text) + f_Val(.Cells("val_empleado_salud").Value) + f_Val(.Cells("val_empleador_salud").Value), "N0")
                Else
                    lblTotalPago.Text = Format(f_Val(lblTotalPago.Text) + f_Val(.Cells("val_empleado_salud").Value), "N0")
                End If
            End With
        Next intRecorrido_Principal

        For intRecorrido_Principal As Integer = 0 To dgvAportePension.Rows.Count - 1
            With dgvAportePension.Rows(intRecorrido_Principal)
                ' Pension follows the same debit-code rule as health.
                If dgvAportePension.Rows(intRecorrido_Principal).Cells("cod_debito_pension").Value <> "" Then
                    lblTotalPago.Text = Format(f_Val(lblTotalPago.Text) + f_Val(.Cells("val_empleado_pension").Value) + f_Val(.Cells("val_empleador_pension").Value), "N0")
                Else
                    lblTotalPago.Text = Format(f_Val(lblTotalPago.Text) + f_Val(.Cells("val_empleado_pension").Value), "N0")
                End If
            End With
        Next intRecorrido_Principal

        ' Risks rows with an empty debit code add nothing, since there is no employee share to
        ' fall back on.
        For intRecorrido_Principal As Integer = 0 To dgvAporteRiesgos.Rows.Count - 1
            With dgvAporteRiesgos.Rows(intRecorrido_Principal)
                If dgvAporteRiesgos.Rows(intRecorrido_Principal).Cells("cod_debito_riesgos").Value <> "" Then
                    lblTotalPago.Text = Format(f_Val(lblTotalPago.Text) + f_Val(.Cells("val_empleador_riesgos").Value), "N0")
                End If
            End With
        Next intRecorrido_Principal

        ' Parafiscal amounts are added unconditionally, with no debit-code check.
        For intRecorrido_Principal As Integer = 0 To dgvParafiscales.Rows.Count - 1
            With dgvParafiscales.Rows(intRecorrido_Principal)
                lblTotalPago.Text = Format(f_Val(lblTotalPago.Text) + f_Val(.Cells("val_aporte_parafiscal").Value), "N0")
            End With
        Next intRecorrido_Principal

    End Sub

End Class
