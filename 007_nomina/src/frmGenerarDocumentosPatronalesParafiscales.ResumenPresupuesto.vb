' Builds the payment summary and the budget summary for employer contributions from four source
' grids: health, pension, occupational risk and parafiscal. dgvResumen groups rows by entity name
' and adds employee and employer amounts, while dgvPresupuesto groups rows by budget code and adds
' only the employer side before a TOTAL row is appended. Each fill routine searches its target
' grid for a matching key and either adds into that row or appends a new one. The wrapper methods
' clear the target grid and run the four passes in a fixed order, so the source grids must already
' be loaded. Total_Pago keeps its running amount in lblTotalPago, and Totales_Grilla appends a
' styled TOTAL row to dgvLiquidarAportes.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.OleDb
Imports SySObjects.SQLs
Imports SySObjects.Nomina

Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

#Region "Creación de los Documentos de la Aportes Patronales a Pagar"

#Region "Recopilacion Valores de Slaud Pension y Riesgos Profesionales"
    ''' <summary>
    ''' Groups health rows into dgvResumen by entity name, and each summary row holds employee plus
    ''' employer amount. Example: two rows for the same entity, 50,000+130,000 and 40,000+100,000,
    ''' end as one row of 320,000. Names are compared exactly, so names that differ only in spaces
    ''' stay apart, unlike in the parafiscal pass.
    ''' </summary>
    Private Sub Llenar_Resumen_Salud()
        For intFilaSalud As Integer = 0 To dgvAporteSalud.RowCount - 1
            'Descripcion del Pago
            If dgvResumen.RowCount = 0 Then '-----------Primera Fila de la Grilla DataGridView
                ' An empty summary grid has nothing to search, so the first health row becomes the
                ' first summary row straight away.
                dgvResumen.Rows.Add()
                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                    .Cells("nom_entidad_resumen").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("nom_entidad_salud").Value
                    .Cells("val_entidad_resumen").Value = pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleado_salud").Value) + pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleador_salud").Value)
                End With
            Else
                Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
                Dim lngFila As Integer = 0

                ' lngFila is always 0, so the search scans every summary row from the top. It
                ' stops at the first equal name, and because rows are only appended for unmatched
                ' names, at most one row can match.
                For intControlSalud = lngFila To dgvResumen.Rows.Count - 1 'Recorrido Buscamndo Coincidendcia
                    With dgvResumen.Rows(intControlSalud)
                        If dgvAporteSalud.Rows(intFilaSalud).Cells("nom_entidad_salud").Value = .Cells("nom_entidad_resumen").Value Then '<----Encontro Coincidencia
                            blnEncontrado = True
                            lngFilaEncontrada = intControlSalud
                            Exit For
                        End If
                    End With
                Next

                ' With no match a new row is appended; otherwise the amounts are added into the
                ' matched row through pg.f_Val, which also converts the value already stored
                ' there.
                If Not blnEncontrado Then         '<-----------> No Encontro la Coincidencia
                    dgvResumen.Rows.Add()
                    With dgvResumen.Rows(dgvResumen.Rows.Count - 1)
                        .Cells("nom_entidad_resumen").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("nom_entidad_salud").Value
                        .Cells("val_entidad_resumen").Value = pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleado_salud").Value) + pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleador_salud").Value)
                    End With

                Else     '<-----------> Encontro la Coincidencia
                    With dgvResumen.Rows(lngFilaEncontrada)
                        .Cells("val_entidad_resumen").Value = pg.f_Val(.Cells("val_entidad_resumen").Value) + pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleado_salud").Value) + pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleador_salud").Value)
                    End With
                End If

                ' In VB a local declared inside a loop body without an initializer keeps its value
                ' between iterations, so this reset stops one row's match from making the next row
                ' look matched.
                blnEncontrado = False

            End If

        Next
    End Sub

    ''' <summary>
    ''' Writes into the same grid as the health pass, so a pension entity whose name equals one
    ''' already listed adds into that row. With no summary rows the search runs zero times and the
    ''' row is appended, so no separate first-row branch is needed.
    ''' </summary>
    Private Sub Llenar_Resumen_Pension()

        For intFilaPension As Integer = 0 To dgvAportePension.RowCount - 1
            'Descripcion del Pago
            Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
            Dim lngFila As Integer = 0

            For intControlPension = lngFila To dgvResumen.Rows.Count - 1 'Recorrido Buscamndo Coincidendcia
                With dgvResumen.Rows(intControlPension)
                    If dgvAportePension.Rows(intFilaPension).Cells("nom_entidad_pension").Value = .Cells("nom_entidad_resumen").Value Then '<----Encontro Coincidencia
                        blnEncontrado = True
                        lngFilaEncontrada = intControlPension
                        Exit For
                    End If
                End With
            Next

            If Not blnEncontrado Then         '<-----------> No Encontro la Coincidencia
                dgvResumen.Rows.Add()
                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)

                    .Cells("nom_entidad_resumen").Value = dgvAportePension.Rows(intFilaPension).Cells("nom_entidad_pension").Value
                    .Cells("val_entidad_resumen").Value = pg.f_Val(dgvAportePension.Rows(intFilaPension).Cells("val_empleado_pension").Value) + pg.f_Val(dgvAportePension.Rows(intFilaPension).Cells("val_empleador_pension").Value)

                End With

            Else     '<-----------> Encontro la Coincidencia
                With dgvResumen.Rows(lngFilaEncontrada)
                    .Cells("val_entidad_resumen").Value = pg.f_Val(.Cells("val_entidad_resumen").Value) + pg.f_Val(dgvAportePension.Rows(intFilaPension).Cells("val_empleado_pension").Value) + pg.f_Val(dgvAportePension.Rows(intFilaPension).Cells("val_empleador_pension").Value)
                End With
            End If

            ' Needed for the same reason as in the health pass: the declaration above does not
            ' reset the flag on each iteration.
            blnEncontrado = False

        Next
    End Sub

    ''' <summary>
    ''' Risk rows carry only an employer amount, so only val_empleador_riesgos reaches the summary.
    ''' </summary>
    Private Sub Llenar_Resumen_Riesgos()
        For intFilaRiesgo As Integer = 0 To dgvAporteRiesgos.RowCount - 1
            'Descripcion del Pago
            Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
            Dim lngFila As Integer = 0

            For intControlRiesgo = lngFila To dgvResumen.Rows.Count - 1
                With dgvResumen.Rows(intControlRiesgo)
                    If dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("nom_entidad_riesgos").Value = .Cells("nom_entidad_resumen").Value Then
                        blnEncontrado = True
                        lngFilaEncontrada = intControlRiesgo
                        Exit For
                    End If
                End With
            Next

            If Not blnEncontrado Then
                dgvResumen.Rows.Add()
                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)

                    .Cells("nom_entidad_resumen").Value = dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("nom_entidad_riesgos").Value
                    ' A new row takes the raw cell value without pg.f_Val. A later row for the
                    ' same entity turns it into a sum through pg.f_Val.
                    .Cells("val_entidad_resumen").Value = dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("val_empleador_riesgos").Value
                End With
            Else
                With dgvResumen.Rows(lngFilaEncontrada)
                    .Cells("val_entidad_resumen").Value = pg.f_Val(.Cells("val_entidad_resumen").Value) + pg.f_Val(dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("val_empleador_riesgos").Value)
                End With
            End If

            blnEncontrado = False

        Next
    End Sub
    ''' <summary>
    ''' Same grouping for parafiscal rows, using the full contribution in val_aporte_parafiscal.
    ''' </summary>
    Private Sub Llenar_Resumen_Parafiscales()

        For intFilaParafiscales As Integer = 0 To dgvParafiscales.RowCount - 1
            'Descripcion del Pago
            Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
            Dim lngFila As Integer = 0

            For intControlParafiscales = lngFila To dgvResumen.Rows.Count - 1
                With dgvResumen.Rows(intControlParafiscales)
                    ' Both names are trimmed before comparing, so "X " here merges with "X" from
                    ' an earlier pass. The other passes compare names exactly.
                    If Trim(dgvParafiscales.Rows(intFilaParafiscales).Cells("nom_entidad_parafiscal").Value) = Trim(.Cells("nom_entidad_resumen").Value) Then
                        blnEncontrado = True
                        lngFilaEncontrada = intControlParafiscales
                        Exit For
                    End If
                End With
            Next

            If Not blnEncontrado Then
                dgvResumen.Rows.Add()
                With dgvResumen.Rows(dgvResumen.Rows.Count - 1)

                    .Cells("nom_entidad_resumen").Value = dgvParafiscales.Rows(intFilaParafiscales).Cells("nom_entidad_parafiscal").Value
                    .Cells("val_entidad_resumen").Value = dgvParafiscales.Rows(intFilaParafiscales).Cells("val_aporte_parafiscal").Value

                End With
            Else
                With dgvResumen.Rows(lngFilaEncontrada)
                    .Cells("val_entidad_resumen").Value = pg.f_Val(.Cells("val_entidad_resumen").Value) + pg.f_Val(dgvParafiscales.Rows(intFilaParafiscales).Cells("val_aporte_parafiscal").Value)
                End With
            End If

            blnEncontrado = False

        Next


    End Sub

    ''' <summary>
    ''' The grid must be cleared first, or a second run would add onto the previous totals. The pass
    ''' order sets row order, health entities first, and an entity that appears in several
    ''' categories ends in one row with the combined amount.
    ''' </summary>
    Private Sub Llenar_Resumen_Pago()
        dgvResumen.RowCount = 0
        Llenar_Resumen_Salud()
        Llenar_Resumen_Pension()
        Llenar_Resumen_Riesgos()
        Llenar_Resumen_Parafiscales()
    End Sub
#End Region

#Region "Recopilacion Valores de Slaud Pension y Riesgos Profesionales"

    ''' <summary>
    ''' Groups health rows into dgvPresupuesto by budget code, adding only the employer amount
    ''' because the employee share is not budgeted. The equivalent code and name come from the first
    ''' row seen with that code; later rows only add to the value.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Salud()
        'Empleado
        For intFilaSalud As Integer = 0 To dgvAporteSalud.RowCount - 1
            'Descripcion del Pago
            If dgvPresupuesto.RowCount = 0 Then '-----------Primera Fila de la Grilla DataGridView
                ' On an empty budget grid the first health row is copied in without a search.
                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                    .Cells("cod_presupuesto").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("cod_presupuesto_salud").Value
                    .Cells("cod_equivalente").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("cod_equivalente_salud").Value
                    .Cells("nom_presupuesto").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("nom_presupuesto_salud").Value
                    ' A new row copies the employer value unconverted; pg.f_Val is applied only
                    ' when a later row with the same code adds into it.
                    .Cells("val_presupuesto").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleador_salud").Value
                End With
            Else
                Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
                Dim lngFila As Integer = 0

                For intControlSalud = lngFila To dgvPresupuesto.Rows.Count - 1 'Recorrido Buscamndo Coincidendcia
                    With dgvPresupuesto.Rows(intControlSalud)
                        ' Codes are compared exactly. Rows with an empty code all gather into one
                        ' row, which Llenar_Grilla_Presupuesto removes afterwards.
                        If dgvAporteSalud.Rows(intFilaSalud).Cells("cod_presupuesto_salud").Value = .Cells("cod_presupuesto").Value Then '<----Encontro Coincidencia
                            blnEncontrado = True
                            lngFilaEncontrada = intControlSalud
                            Exit For
                        End If
                    End With
                Next

                If Not blnEncontrado Then         '<-----------> No Encontro la Coincidencia
                    dgvPresupuesto.Rows.Add()
                    With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)
                        .Cells("cod_presupuesto").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("cod_presupuesto_salud").Value
                        .Cells("cod_equivalente").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("cod_equivalente_salud").Value
                        .Cells("nom_presupuesto").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("nom_presupuesto_salud").Value
                        .Cells("val_presupuesto").Value = dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleador_salud").Value
                    End With

                Else     '<-----------> Encontro la Coincidencia
                    With dgvPresupuesto.Rows(lngFilaEncontrada)
                        .Cells("val_presupuesto").Value = pg.f_Val(.Cells("val_presupuesto").Value) + pg.f_Val(dgvAporteSalud.Rows(intFilaSalud).Cells("val_empleador_salud").Value)
                    End With
                End If

                ' Resets the flag, which the declaration inside the loop does not do.
                blnEncontrado = False

            End If
        Next
    End Sub

    ''' <summary>
    ''' Pension rows go into the same grid, so a pension budget code equal to a health code adds
    ''' into that row.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Pension()
        For intFilaPension As Integer = 0 To dgvAportePension.RowCount - 1
            'Descripcion del Pago
            Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
            Dim lngFila As Integer = 0

            For intControlPension = lngFila To dgvPresupuesto.Rows.Count - 1 'Recorrido Buscamndo Coincidendcia
                With dgvPresupuesto.Rows(intControlPension)
                    If dgvAportePension.Rows(intFilaPension).Cells("cod_presupuesto_pension").Value = .Cells("cod_presupuesto").Value Then '<----Encontro Coincidencia
                        blnEncontrado = True
                        lngFilaEncontrada = intControlPension
                        Exit For
                    End If
                End With
            Next

            If Not blnEncontrado Then         '<-----------> No Encontro la Coincidencia
                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)

                    .Cells("cod_presupuesto").Value = dgvAportePension.Rows(intFilaPension).Cells("cod_presupuesto_pension").Value
                    .Cells("cod_equivalente").Value = dgvAportePension.Rows(intFilaPension).Cells("cod_equivalente_pension").Value
                    .Cells("nom_presupuesto").Value = dgvAportePension.Rows(intFilaPension).Cells("nom_presupuesto_pension").Value
                    .Cells("val_presupuesto").Value = dgvAportePension.Rows(intFilaPension).Cells("val_empleador_pension").Value

                End With

            Else     '<-----------> Encontro la Coincidencia
                With dgvPresupuesto.Rows(lngFilaEncontrada)
                    .Cells("val_presupuesto").Value = pg.f_Val(.Cells("val_presupuesto").Value) + pg.f_Val(dgvAportePension.Rows(intFilaPension).Cells("val_empleador_pension").Value)
                End With
            End If

            blnEncontrado = False

        Next
    End Sub

    ''' <summary>
    ''' Risk rows are grouped by their budget code with the employer amount, the same way as the
    ''' other passes.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Riesgos()

        For intFilaRiesgo As Integer = 0 To dgvAporteRiesgos.RowCount - 1
            'Descripcion del Pago
            Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
            Dim lngFila As Integer = 0

            For intControlRiesgo = lngFila To dgvPresupuesto.Rows.Count - 1
                With dgvPresupuesto.Rows(intControlRiesgo)
                    If dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("cod_presupuesto_riesgos").Value = .Cells("cod_presupuesto").Value Then
                        blnEncontrado = True
                        lngFilaEncontrada = intControlRiesgo
                        Exit For
                    End If
                End With
            Next

            If Not blnEncontrado Then
                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)

                    .Cells("cod_presupuesto").Value = dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("cod_presupuesto_riesgos").Value
                    .Cells("cod_equivalente").Value = dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("cod_equivalente_riesgos").Value
                    .Cells("nom_presupuesto").Value = dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("nom_presupuesto_riesgos").Value
                    .Cells("val_presupuesto").Value = dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("val_empleador_riesgos").Value
                End With
            Else
                With dgvPresupuesto.Rows(lngFilaEncontrada)
                    .Cells("val_presupuesto").Value = pg.f_Val(.Cells("val_presupuesto").Value) + pg.f_Val(dgvAporteRiesgos.Rows(intFilaRiesgo).Cells("val_empleador_riesgos").Value)
                End With
            End If

            blnEncontrado = False

        Next

    End Sub

    ''' <summary>
    ''' Parafiscal rows add their whole contribution, val_aporte_parafiscal, under their budget
    ''' code. Unlike the summary pass, codes are compared without trimming.
    ''' </summary>
    Private Sub Llenar_Presupuesto_Parafiscal()
        For intFilaParafiscales As Integer = 0 To dgvParafiscales.RowCount - 1
            'Descripcion del Pago
            Dim lngFilaEncontrada As Integer, blnEncontrado As Boolean
            Dim lngFila As Integer = 0

            For intControlParafiscales = lngFila To dgvPresupuesto.Rows.Count - 1
                With dgvPresupuesto.Rows(intControlParafiscales)
                    If dgvParafiscales.Rows(intFilaParafiscales).Cells("cod_presupuesto_parafiscal").Value = .Cells("cod_presupuesto").Value Then
                        blnEncontrado = True
                        lngFilaEncontrada = intControlParafiscales
                        Exit For
                    End If
                End With
            Next

            If Not blnEncontrado Then
                dgvPresupuesto.Rows.Add()
                With dgvPresupuesto.Rows(dgvPresupuesto.Rows.Count - 1)

                    .Cells("cod_presupuesto").Value = dgvParafiscales.Rows(intFilaParafiscales).Cells("cod_presupuesto_parafiscal").Value
                    .Cells("cod_equivalente").Value = dgvParafiscales.Rows(intFilaParafiscales).Cells("cod_equivalente_parafiscal").Value
                    .Cells("nom_presupuesto").Value = dgvParafiscales.Rows(intFilaParafiscales).Cells("nom_presupuesto_parafiscal").Value
                    .Cells("val_presupuesto").Value = dgvParafiscales.Rows(intFilaParafiscales).Cells("val_aporte_parafiscal").Value

                End With
            Else
                With dgvPresupuesto.Rows(lngFilaEncontrada)
                    .Cells("val_presupuesto").Value = pg.f_Val(.Cells("val_presupuesto").Value) + pg.f_Val(dgvParafiscales.Rows(intFilaParafiscales).Cells("val_aporte_parafiscal").Value)
                End With
            End If

            blnEncontrado = False

        Next
    End Sub
    ''' <summary>
    ''' Appends a TOTAL row to dgvPresupuesto. It expects to run after blank-code rows are removed,
    ''' so it sums only real budget rows.
    ''' </summary>
    Private Sub Total_Presupuesto()
        Dim fntTipoLetra As Font
        Dim indice As Integer
        '--Totales Grilla---------------------------
        dgvPresupuesto.Rows.Add()

        With dgvPresupuesto
            ' After the Add, the new row is RowCount-1, so the range passed to
            ' pg.f_dblCalcularTotal runs from row 0 to RowCount-2, every row above it. Example:
            ' four budget rows give RowCount 5 and rows 0 to 3 are summed, then rounded to two
            ' decimals.
            .Rows(dgvPresupuesto.RowCount - 1).Cells("val_presupuesto").Value = Math.Round(pg.f_dblCalcularTotal(dgvPresupuesto, 0, .Columns("val_presupuesto").Index, .RowCount - 2, .Columns("val_presupuesto").Index), 2)
            ' The label goes in the column just left of nom_presupuesto by index, so it depends on
            ' the column order of the grid.
            .Rows(dgvPresupuesto.RowCount - 1).Cells(.Columns("nom_presupuesto").Index - 1).Value = "TOTAL"
        End With
        'Font de la grilla

        fntTipoLetra = New Font(dgvPresupuesto.Font.Name, dgvPresupuesto.Font.Size - 1, FontStyle.Bold)
        ' The total row is styled apart from the data rows: beige background, a bold font one
        ' point smaller than the grid's, and the menu highlight text colour.
        indice = dgvPresupuesto.RowCount - 1
        With dgvPresupuesto.Rows(indice)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fntTipoLetra
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the budget grid: clear it, run the four passes, remove rows with an empty code,
    ''' then add the total.
    ''' </summary>
    Private Sub Llenar_Grilla_Presupuesto()
        dgvPresupuesto.RowCount = 0
        Llenar_Presupuesto_Salud()
        Llenar_Presupuesto_Pension()
        Llenar_Presupuesto_Riesgos()
        Llenar_Presupuesto_Parafiscal()

        ' Walks backwards, so each RemoveAt shifts only rows already checked. A forward walk would
        ' skip the row after each removal.
        For intFila = dgvPresupuesto.Rows.Count - 1 To 0 Step -1
            ' Rows from sources without a budget code fall into this blank-code group, so their
            ' amounts never reach the budget total.
            If dgvPresupuesto.Rows(intFila).Cells("cod_presupuesto").Value = "" Then
                dgvPresupuesto.Rows.RemoveAt(intFila)
            End If
        Next

        ' Runs after the removal. The TOTAL row has no budget code, so removing afterwards would
        ' delete the total itself.
        Total_Presupuesto()
    End Sub

#End Region

#Region "Calculos de Dinero Resumen  Total a Pagar/"
    ''' <summary>
    ''' Fills lblTotalPago with the amount to pay. Employee shares always count, employer shares of
    ''' health, pension and risk count only when the row has a debit code, and parafiscal
    ''' contributions always count.
    ''' </summary>
    Private Sub Total_Pago()
        Dim lngFila As Integer

        'Limpiar Cuadro  Total a pagar
        lblTotalPago.Text = 0
        'Calculos Totales Pago

        'Salud--------------------- 

        For lngFila = 0 To dgvAporteSalud.Rows.Count - 1
            ' Example: employee 100,000 and employer 250,000 add 350,000 when cod_debito_salud has
            ' a value, and only 100,000 when it is empty.
            With dgvAporteSalud.Rows(lngFila)
                If dgvAporteSalud.Rows(lngFila).Cells("cod_debito_salud").Value <> "" Then
                    ' The label text is the only accumulator. Each step reads it back through
                    ' pg.f_Val and rewrites it with the N0 format, so the running total is rounded
                    ' to whole units after every addition.
                    lblTotalPago.Text = Format(pg.f_Val(lblTotalPago.Text) + pg.f_Val(.Cells("val_empleado_salud").Value) + pg.f_Val(.Cells("val_empleador_salud").Value), "N0")
                Else
                    lblTotalPago.Text = Format(pg.f_Val(lblTotalPago.Text) + pg.f_Val(.Cells("val_empleado_salud").Value), "N0")
                End If

            End With
        Next

        'Pension------------- 
        For lngFila = 0 To dgvAportePension.Rows.Count - 1
            ' Pension follows the same rule as health: the employer share counts only when
            ' cod_debito_pension has a value.
            With dgvAportePension.Rows(lngFila)
                If dgvAportePension.Rows(lngFila).Cells("cod_debito_pension").Value <> "" Then
                    lblTotalPago.Text = Format(pg.f_Val(lblTotalPago.Text) + pg.f_Val(.Cells("val_empleado_pension").Value) + pg.f_Val(.Cells("val_empleador_pension").Value), "N0")

                Else
                    lblTotalPago.Text = Format(pg.f_Val(lblTotalPago.Text) + pg.f_Val(.Cells("val_empleado_pension").Value), "N0")
                End If
            End With
        Next

        'Riesgos----------
        For lngFila = 0 To dgvAporteRiesgos.Rows.Count - 1
            With dgvAporteRiesgos.Rows(lngFila)
                ' Risk rows have no employee share, so a row without a debit code adds nothing.
                If dgvAporteRiesgos.Rows(lngFila).Cells("cod_debito_riesgos").Value <> "" Then
                    lblTotalPago.Text = Format(pg.f_Val(lblTotalPago.Text) + pg.f_Val(.Cells("val_empleador_riesgos").Value), "N0")
                End If
            End With

        Next

        'Parafiscales-----------
        For lngFila = 0 To dgvParafiscales.Rows.Count - 1
            With dgvParafiscales.Rows(lngFila)
                ' Parafiscal contributions are added for every row, with no debit-code condition.
                lblTotalPago.Text = Format(pg.f_Val(lblTotalPago.Text) + pg.f_Val(.Cells("val_aporte_parafiscal").Value), "N0")

            End With

        Next


    End Sub
#End Region

    ''' <summary>
    ''' Appends a TOTAL row to dgvLiquidarAportes that sums ten amount columns over every row above
    ''' the new one, each rounded to two decimals.
    ''' </summary>
    Friend Sub Totales_Grilla()
        Dim fntTipoLetra As Font
        Dim indice As Integer

        'Rows (Filas) GRILLA
        dgvLiquidarAportes.Rows.Add()

        With dgvLiquidarAportes
            ' RowCount-2 is the last row before the new total row, so each column sum covers rows
            ' 0 through that row.
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("sal_basico").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("sal_basico").Index, .RowCount - 2, .Columns("sal_basico").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("ing_base_cotizacion").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("ing_base_cotizacion").Index, .RowCount - 2, .Columns("ing_base_cotizacion").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_pension").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("val_pension").Index, .RowCount - 2, .Columns("val_pension").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("fon_solidaridad").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("fon_solidaridad").Index, .RowCount - 2, .Columns("fon_solidaridad").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("fon_subsistencia").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("fon_subsistencia").Index, .RowCount - 2, .Columns("fon_subsistencia").Index), 2)
            ' tot_pension is stored as N2-formatted text, while the other totals are stored as
            ' rounded numbers.
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("tot_pension").Value = Format(Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("tot_pension").Index, .RowCount - 2, .Columns("tot_pension").Index), 2), "N2")
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_salud").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("val_salud").Index, .RowCount - 2, .Columns("val_salud").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_ccf").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("val_ccf").Index, .RowCount - 2, .Columns("val_ccf").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_riesgos").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("val_riesgos").Index, .RowCount - 2, .Columns("val_riesgos").Index), 2)
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells("val_parafiscal").Value = Math.Round(pg.f_dblCalcularTotal(dgvLiquidarAportes, 0, .Columns("val_parafiscal").Index, .RowCount - 2, .Columns("val_parafiscal").Index), 2)
            ' The label goes in the column just left of sal_basico by index, so it depends on the
            ' grid's column order.
            .Rows(dgvLiquidarAportes.RowCount - 1).Cells(.Columns("sal_basico").Index - 1).Value = "TOTAL"
        End With
        'Font de la grilla

        fntTipoLetra = New Font(dgvLiquidarAportes.Font.Name, dgvLiquidarAportes.Font.Size - 1, FontStyle.Bold)
        ' Styles the new last row like the budget total: beige background, a bold font one point
        ' smaller than the grid's, and the menu highlight text colour.
        indice = dgvLiquidarAportes.RowCount - 1
        With dgvLiquidarAportes.Rows(indice)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fntTipoLetra
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub
#End Region

End Class
