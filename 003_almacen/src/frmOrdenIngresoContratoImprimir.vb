' Collects filters for printing supply-contract orders and shows one of three Crystal Reports
' chosen by radio buttons. The first tab holds an order-number range and a date range, and the
' second tab holds an optional supplier filter whose name is looked up live from the tercero
' table. When Aceptar is pressed, the code checks the permission, runs f_blnDatosCorrectos, and
' then sends the report to frmReporteNet with a selection formula built by f_strDonde. The
' supplier name in txtTercero is shared state: validation treats an empty name as an unregistered
' supplier.
Option Explicit On
Option Strict On
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmOrdenIngresoContratoImprimir
    ''' <summary>
    ''' Holds the label of the chosen report and stays empty until a radio button raises
    ''' CheckedChanged. If it is still empty, btnAceptar_Click matches no case and shows nothing.
    ''' </summary>
    Private m_strReporte As String = ""
    Private Sub chkNumOrden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNumOrden.CheckedChanged
        ' Both range boxes follow the checkbox, so the range is either fully used or fully
        ' ignored, as in f_strDonde.
        ActDes(txtDesde, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtHasta, chkNumOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub chkFechaOrden_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFechaOrden.CheckedChanged
        ActDes(mskFechaDesde, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        ActDes(mskFechaHasta, chkFechaOrden.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    Private Sub chkTodosProveedores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTodosProveedores.CheckedChanged
        ' The sense is inverted compared with the other handlers: the identification box is used
        ' only when "all suppliers" is unchecked.
        ActDes(txtIdentificacionTercero, chkTodosProveedores.CheckState = CheckState.Unchecked, Nothing, "Vacio", "Vacio")
        btnSeleccionarTercero.Enabled = chkTodosProveedores.CheckState = CheckState.Unchecked
    End Sub
    Private Sub mskFechaHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFechaHasta.KeyPress
        ' Chr(13) is Enter. It moves to the next tab page so typing can continue on the supplier
        ' filter.
        If e.KeyChar = Chr(13) Then
            tbc.SelectedIndex = tbc.SelectedIndex + 1
            chkTodosProveedores.Focus()
        End If
    End Sub
    Private Sub txtIdentificacionTercero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacionTercero.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Si encontro el tercero
            If txtTercero.Text = "" Then
                btnSeleccionarTercero.Focus()
            Else
                btnAceptar.Focus()
            End If
        End If
    End Sub
    Private Sub txtIdentificacionTercero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacionTercero.TextChanged
        ' Clearing first means a failed or skipped lookup leaves no stale name, which
        ' f_blnDatosCorrectos depends on. The lookup runs on every keystroke.
        txtTercero.Text = ""
        If txtIdentificacionTercero.Text <> "" Then
            BuscarTercero()
        End If
    End Sub
    Sub BuscarTercero()
        Dim l_dtTercero As DataTable
        On Error GoTo L0
        ' Single quotes are doubled before the value goes into the literal, so AB'C is sent as
        ' 'AB''C'. Only the first matching row is used.
        l_dtTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If l_dtTercero.Rows.Count > 0 Then
            ' Asterisks are removed from the stored name before it is displayed.
            txtTercero.Text = Replace(CStr(l_dtTercero.Rows(0).Item("nom_ter")), "*", "")
        Else
            txtTercero.Text = ""
        End If
' Control reaches this label both after a normal lookup and after an error, so pg.f_blnError is
' called on every run.
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Cursor.Current = Cursors.WaitCursor
        ' Without select permission on ORDEN_INGRESO, the form closes instead of printing.
        If SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect Then
            If f_blnDatosCorrectos() Then
                ' Both sides are lower-cased, so the match ignores case. The labels must match the
                ' strings set by the radio-button handlers.
                Select Case LCase(m_strReporte)
                    Case LCase("Contrato Suministro")
                        ContratoSuministro()
                    Case LCase("Contrato Suministro Resumen")
                        ContratoSuministroResumen()
                    Case LCase("Contrato Suministro Proveedor")
                        ContratoSuministroProveedor()
                End Select
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub ContratoSuministro()
        With frmReporteNet
            ' The .rpt file is loaded from the Reportes folder beside the executable. This report
            ' gets only the selection formula and no header formula fields.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\contrato_orden_suministro.rpt")
            .g_Reporte.RecordSelectionFormula = f_strDonde()
            .Text = "Contrato de Suministro"
            .ShowDialog()
        End With
    End Sub
    Private Sub ContratoSuministroResumen()
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\contrato_orden_suministro_resumen.rpt")
            If chkNumOrden.CheckState = CheckState.Checked Then
                ' The formula text is wrapped in single quotes, so Crystal shows it as a string
                ' literal, for example 'Desde: 10 Hasta: 20'. The field is set only when that
                ' filter is active.
                .g_Reporte.DataDefinition.FormulaFields.Item("numero").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                .g_Reporte.DataDefinition.FormulaFields.Item("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
            End If

            ' The formula is set after the report loads, because loading would replace it.
            .g_Reporte.RecordSelectionFormula = f_strDonde()
            .Text = "Contrato de Suministro"
            .ShowDialog()
        End With
    End Sub
    Private Sub ContratoSuministroProveedor()
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\contrato_orden_suministro_proveedor.rpt")
            If chkNumOrden.CheckState = CheckState.Checked Then
                ' This is the same header handling as the summary report, applied to the
                ' per-supplier layout.
                .g_Reporte.DataDefinition.FormulaFields.Item("numero").Text = "'Desde: " & txtDesde.Text & " Hasta: " & txtHasta.Text & "'"
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                .g_Reporte.DataDefinition.FormulaFields.Item("fecha").Text = "'Desde: " & mskFechaDesde.Text & " Hasta: " & mskFechaHasta.Text & "'"
            End If

            .g_Reporte.RecordSelectionFormula = f_strDonde()
            .Text = "Contrato de Suministro"
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Builds a Crystal record-selection formula from the filters on the enabled tab pages, joining
    ''' them with AND. It returns an empty string when no filter is active. It assumes
    ''' f_blnDatosCorrectos has passed, since CDbl and CDate would throw on bad input.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strDonde As String = ""
        If tbc.TabPages(0).Enabled Then
            If chkNumOrden.CheckState = CheckState.Checked Then
                ' Bounds are checked as numeric and inserted as invariant numbers. Desde 10 and
                ' Hasta 20 give "{...numero} >= 10 AND {...numero} <= 20".
                strDonde = "{alm_contrato_orden_suministro.numero} >= " & CDbl(txtDesde.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND {alm_contrato_orden_suministro.numero} <= " & CDbl(txtHasta.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                End If
                ' The date is rendered as DATE(yyyy,MM,dd), so a date of 5 March 2024 becomes
                ' DATE(2024,03,05). Both ends are inclusive.
                strDonde = strDonde & "{alm_contrato_orden_suministro.fecha} >= DATE(" & Format(CDate(mskFechaDesde.Text), "yyyy,MM,dd") & ") AND {alm_contrato_orden_suministro.fecha} <= DATE(" & Format(CDate(mskFechaHasta.Text), "yyyy,MM,dd") & ")"
            End If

        End If
        If tbc.TabPages(1).Enabled Then
            ' The supplier condition is added only when suppliers are included and a specific one
            ' is chosen. The identification text is compared exactly as typed.
            If chkIncluirProveedores.CheckState = CheckState.Checked AndAlso chkTodosProveedores.CheckState = CheckState.Unchecked Then
                If strDonde <> "" Then
                    strDonde = strDonde & " AND "
                End If
                strDonde = strDonde & "{alm_contrato_orden_suministro.ide_contratista} ='" & txtIdentificacionTercero.Text & "'"
            End If
        End If
        Return strDonde
    End Function
    ''' <summary>
    ''' Returns True only when every active filter is usable. Each Exit Function leaves the default
    ''' False as the result after showing a message, switching to the tab that holds the bad field,
    ''' and focusing that field.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If tbc.TabPages(0).Enabled Then
            If chkNumOrden.CheckState = CheckState.Checked Then
                ' IsNumeric is checked so that the CDbl calls in f_strDonde cannot fail.
                If Not IsNumeric(txtDesde.Text) Then
                    MsgBox("Debe ingresar el número inicial de las ordenes de compra.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    txtDesde.Focus()
                    Exit Function
                ElseIf Not IsNumeric(txtHasta.Text) Then
                    MsgBox("Debe ingresar el número final de las ordenes de compra.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    txtHasta.Focus()
                    Exit Function
                End If
            End If
            If chkFechaOrden.CheckState = CheckState.Checked Then
                ' IsDate uses the current culture, matching the CDate parse in f_strDonde.
                If Not IsDate(mskFechaDesde.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    mskFechaDesde.Focus()
                    Exit Function
                ElseIf Not IsDate(mskFechaHasta.Text) Then
                    MsgBox("Debe ingresar un formato de fecha válido 'dd/mm/aaaa'.", MsgBoxStyle.Information, g_strApp)
                    tbc.SelectedIndex = 0
                    mskFechaHasta.Focus()
                    Exit Function
                End If
            End If
        End If
        If tbc.TabPages(1).Enabled Then
            If chkIncluirProveedores.CheckState = CheckState.Checked Then
                If chkTodosProveedores.CheckState = CheckState.Unchecked Then
                    If txtIdentificacionTercero.Text = "" Then
                        MsgBox("Debe ingresar la identificación del proveedor.", MsgBoxStyle.Information, g_strApp)
                        tbc.SelectedIndex = 1
                        txtIdentificacionTercero.Focus()
                        Exit Function
                    Else
                        ' A non-empty identification with an empty txtTercero means the live
                        ' lookup found no registered supplier.
                        If txtTercero.Text = "" Then
                            MsgBox("Debe ingresar la identificación de un proveedor que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                            tbc.SelectedIndex = 1
                            txtIdentificacionTercero.Focus()
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If
        Return True
    End Function

    Private Sub btnSeleccionarTercero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarTercero.Click
        With frmTerceroSeleccionar
            ' Sets this form's key string on the selection dialog before showing it modally.
            .m_strEnviar = "Imprimir Orden Ingreso Contrato Suministro"
            .ShowDialog()
        End With
    End Sub

    Private Sub chkIncluirProveedores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncluirProveedores.CheckedChanged
        ' Turning off supplier inclusion disables every supplier control, and f_strDonde then also
        ' skips the supplier condition.
        chkTodosProveedores.Enabled = chkIncluirProveedores.CheckState = CheckState.Checked
        ActDes(txtIdentificacionTercero, chkIncluirProveedores.CheckState = CheckState.Checked, Nothing, "Vacio", "Vacio")
        btnSeleccionarTercero.Enabled = chkIncluirProveedores.CheckState = CheckState.Checked
    End Sub
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    Private Sub btnSeleccionarCentroUtilidad_Click(sender As Object, e As EventArgs)
        'cuando se va seleccionar un CU
        With frmCentroCostoSeleccionar
            ' The current identification goes to the dialog through g_strEnviar, and whatever the
            ' dialog leaves there is copied back after it closes. That copy triggers the
            ' TextChanged lookup.
            .g_strEnviar = txtIdentificacionTercero.Text
            .ShowDialog()
            txtIdentificacionTercero.Text = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is selected and when it is cleared. The last
    ''' selected button sets the label, because the cleared button's handler runs first.
    ''' </summary>
    Private Sub rbtContratoSuministro_CheckedChanged(sender As Object, e As EventArgs) Handles rbtContratoSuministro.CheckedChanged
        m_strReporte = "Contrato Suministro"
    End Sub

    Private Sub rbtResumen_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResumen.CheckedChanged
        m_strReporte = "Contrato Suministro Resumen"
    End Sub

    Private Sub rbtResumenProveedor_CheckedChanged(sender As Object, e As EventArgs) Handles rbtResumenProveedor.CheckedChanged
        m_strReporte = "Contrato Suministro Proveedor"
    End Sub

    Private Sub txtDesde_TextChanged(sender As Object, e As EventArgs) Handles txtDesde.TextChanged

    End Sub

    Private Sub frmOrdenIngresoContratoImprimir_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
