' Records or edits a payroll deduction entry in nom_novedad_descuento for one employee in the open
' payment period of a chosen payroll section. Choosing a section loads its open period, typing an
' identification number finds the employee, leaving that box loads prorated salary and hourly
' value, and choosing a deduction loads its egress account. The basis in cboDepende decides
' whether the user types a fixed amount or a percentage of salary or hourly value. Saving checks
' the form, then inserts or updates inside the shared transaction g_Tran, with g_blnEditando
' choosing which.
Option Strict Off
Option Explicit On

Public Class frmNovedadDescuentoRegistro
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the last INSERT or UPDATE text built by Guardar_Novedad_Descuento.
    ''' </summary>
    Dim m_strSQL As String
    ''' <summary>
    ''' Egress account code and name of the chosen deduction, filled by
    ''' cboDescuento_SelectedIndexChanged and written into both the INSERT and the UPDATE.
    ''' </summary>
    Dim m_strCodigoCuentaEgreso As String
    Dim m_strNombreCuentaEgreso As String
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Deductions are limited to the working year g_intAño. The combos are filled before the
        ' sections so that the section event, raised when Llenar_Seccion selects the first item,
        ' finds them ready.
        sqls.LlenarObjeto("nom_descuento", "distinct nom_descuento", "ide_descuento", _
                          "año_descuento ='" & g_intAño & "'", "nom_descuento", cboDescuento, g_strConexion, -1)

        sqls.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", _
                          "", "nom_depende", cboDepende, g_strConexion, -1)
        Llenar_Seccion()
    End Sub
    Private Sub Llenar_Seccion()
        On Error GoTo Error_Renamed
        Dim m_dtDatos As DataTable = sqls.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For i As Integer = 0 To m_dtDatos.Rows.Count - 1
            ' Each item pairs the section name shown to the user with its ide_seccion, which later
            ' queries read back through pg.ItemData(cboSeccion).
            cboSeccion.Items.Add(New ItemData(m_dtDatos.Rows(i).Item("nom_seccion"), m_dtDatos.Rows(i).Item("ide_seccion")))
        Next
        ' Selecting the first section raises cboSeccion_SelectedIndexChanged, which loads that
        ' section's open period. With no section rows this assignment throws and control jumps to
        ' the label.
        cboSeccion.SelectedIndex = 0
Error_Renamed:
        pg.f_blnError()
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' In edit mode the person is already set, so leaving the identification box is simulated
        ' to reload salary and hourly value for the percentage calculations.
        If g_blnEditando = True Then
            txtIdentificacion_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmNovedadDescuentoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing image resources are ignored so the form still opens without button icons.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failed check shows a message, moves focus
    ''' and exits, leaving the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            ' The period comes from the section, so focus goes back to the section combo rather
            ' than to the read-only period box.
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtPersonal.Focus()
            Exit Function
        End If

        If cboDescuento.Text = "" Then
            MsgBox("Debe seleccionar el tipo de auxilio.", MsgBoxStyle.Information, g_strApp)
            cboDescuento.Focus()
            Exit Function
        End If

        ' Both totals at zero means no amount was entered or computed under either basis.
        If pg.f_Val(txtTotalValorDescuento.Text) = "0" And pg.f_Val(txtTotalPorcentajeDescuento.Text) = "0" Then
            MsgBox("No se puede asignar el descuento sin valor.", MsgBoxStyle.Information, g_strApp)
            cboDescuento.Focus()
            Exit Function
        End If

        Return True

    End Function

    Private Sub btnAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        ' Validation and confirmation run before the error handler is armed, so a refusal exits
        ' without touching the transaction.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Error_Renamed
        If Guardar_Novedad_Descuento() = True Then DialogResult = Windows.Forms.DialogResult.OK
Error_Renamed:
        ' The label is reached after a normal save as well as after an error; the rollback runs
        ' only when pg.f_blnError returns True.
        If pg.f_blnError Then
            sqls.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Function Guardar_Novedad_Descuento() As Boolean
        ' Only one total is non-zero for the chosen basis, so the fixed value is preferred and the
        ' computed percentage amount is used otherwise. With neither positive the stored value is
        ' 0.
        Dim lon_ValorDescuento As Double
        If pg.f_Val(txtTotalValorDescuento.Text) > 0 Then
            lon_ValorDescuento = pg.f_Val(txtTotalValorDescuento.Text)
        ElseIf pg.f_Val(txtTotalPorcentajeDescuento.Text) > 0 Then
            lon_ValorDescuento = pg.f_Val(txtTotalPorcentajeDescuento.Text)
        End If

        Select Case g_blnEditando
            Case False
                ' A person may have each deduction only once per period: the triple of deduction,
                ' period and third-party code must not already exist. On a match the function
                ' returns False and no transaction is started.
                If sqls.f_blnEncontrado("nom_novedad_descuento", "ide_descuento = '" _
                                        & pg.ItemData(cboDescuento, cboDescuento.SelectedIndex) & "' AND " _
                                        & "ide_periodo ='" & txtPeriodo.Tag & "' AND " _
                                        & "cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "'", _
                                                          "ide_descuento, ide_periodo, cod_tercero", g_strConexion) Then
                    MsgBox("El descuento ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If

                ' The transaction starts only after the duplicate check, so that read runs outside
                ' it.
                g_Tran = cn.BeginTransaction

                ' The new key comes from sqls.f_strMaximoMas1 on ide_novedad_descuento. Str
                ' formats the amount with a period as decimal separator whatever the regional
                ' settings.
                m_strSQL = "INSERT INTO nom_novedad_descuento (ide_novedad_descuento, ide_descuento, ide_periodo, " _
                           & "cod_tercero, val_novedad_descuento, cod_cuenta_egreso, nom_cuenta_egreso, cod_depende) " _
                           & "VALUES('" & sqls.f_strMaximoMas1("nom_novedad_descuento", "ide_novedad_descuento", g_strConexion) & "','" _
                           & pg.ItemData(cboDescuento, cboDescuento.SelectedIndex) & "','" _
                           & txtPeriodo.Tag & "','" _
                           & Replace(txtCodigo.Text, "'", "''") & "','" _
                           & Str(lon_ValorDescuento) & "','" _
                           & Replace(m_strCodigoCuentaEgreso, "'", "''") & "','" _
                           & Replace(m_strNombreCuentaEgreso, "'", "''") & "','" _
                           & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "')"
                sqls.f_intSQL(m_strSQL, cn, g_Tran)
            Case True
                g_Tran = cn.BeginTransaction

                ' The row to update is identified by the current row of the grid on
                ' frmNovedadDescuento, so that grid's selection must still be on the record being
                ' edited when saving.
                m_strSQL = "UPDATE nom_novedad_descuento SET ide_periodo ='" & txtPeriodo.Tag & "', " _
                           & "ide_descuento ='" & pg.ItemData(cboDescuento, cboDescuento.SelectedIndex) & "', " _
                           & "cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', " _
                           & "val_novedad_descuento ='" & Str(lon_ValorDescuento) & "', " _
                           & "cod_cuenta_egreso ='" & Replace(m_strCodigoCuentaEgreso, "'", "''") & "', " _
                           & "nom_cuenta_egreso ='" & Replace(m_strNombreCuentaEgreso, "'", "''") & "', " _
                           & "cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' " _
                           & "WHERE ide_novedad_descuento ='" & frmNovedadDescuento.dgvNovedadDescuento.Rows(frmNovedadDescuento.dgvNovedadDescuento.CurrentRow.Index).Cells("ide_novedad_descuento").Value & "'"
                sqls.f_intSQL(m_strSQL, cn, g_Tran)
        End Select
        ' Commit runs for both branches; closing the form follows only after a successful commit.
        g_Tran.Commit()
        Me.Close()
        Return True
    End Function

    Private Sub btnCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboDescuento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDescuento.SelectedIndexChanged
        On Error GoTo Error_Renamed
        ' Every amount box is reset first so values typed for the previous deduction never carry
        ' over, even when the selection is cleared.
        txtTotalValorDescuento.Text = "0"
        txtTotalPorcentajeDescuento.Text = "0"

        txtValorDescuento.Text = "0"
        txtPorcentajeDescuento.Text = "0"

        If cboDescuento.SelectedIndex = -1 Then Exit Sub

        Dim l_dtDatos As DataTable = sqls.f_dtDataTable("SELECT * FROM nom_descuento WHERE ide_descuento ='" _
                                                        & pg.ItemData(cboDescuento, cboDescuento.SelectedIndex) & "'", g_strConexion)

        If l_dtDatos.Rows.Count > 0 Then
            ' These account values persist in the fields until another deduction is chosen and are
            ' saved with the entry.
            m_strCodigoCuentaEgreso = l_dtDatos.Rows(0).Item("cod_cuenta_egreso")
            m_strNombreCuentaEgreso = l_dtDatos.Rows(0).Item("nom_cuenta_egreso")
        End If
        pg.dtCerrar(l_dtDatos)
        Exit Sub
Error_Renamed:
        pg.f_blnError()
    End Sub
    Private Sub txtIdentificacion_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdentificacion.Leave
        On Error GoTo Error_Renamed

        Dim m_dtDatos As DataTable = sqls.f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" _
                                                        & Replace(txtCodigo.Text, "'", "''") & "' AND año_salario = " & g_intAño, g_strConexion)

        ' Exactly one salary row for the person and year is required; otherwise both reference
        ' values fall to 0, making percentage totals 0. Salary is prorated by days worked: 900,000
        ' / 30 * 20 = 600,000.
        If m_dtDatos.Rows.Count = 1 Then
            txtSalario.Text = Format(pg.f_Val(m_dtDatos.Rows(0).Item("val_salario") / 30 * m_dtDatos.Rows(0).Item("dia_trabajados")), "N0")
            txtValorHora.Text = Format(pg.f_Val(m_dtDatos.Rows(0).Item("val_hora_salario")), "N0")
        Else
            txtSalario.Text = "0"
            txtValorHora.Text = "0"
        End If
        pg.dtCerrar(m_dtDatos)
        cboDescuento.Focus()
        Exit Sub
Error_Renamed:
        pg.f_blnError()
    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo Error_Renamed
        ' Runs on every keystroke and matches only current-position staff (car_actual 'S') with
        ' status 1 or 2 in the chosen section and year.
        Dim m_dtDatos As DataTable = sqls.f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND " _
                                                        & "car_actual ='S' AND " _
                                                        & "(est_tercero ='1' OR est_tercero ='2') AND " _
                                                        & "año_salario ='" & g_intAño & "' AND " _
                                                        & "ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
        ' A unique match fills name and code; anything else clears both, which makes
        ' f_blnDatosCorrectos reject the save.
        If m_dtDatos.Rows.Count = 1 Then
            txtPersonal.Text = m_dtDatos.Rows(0).Item("nom_ter")
            txtCodigo.Text = m_dtDatos.Rows(0).Item("cod_ter")
        Else
            txtPersonal.Text = ""
            txtCodigo.Text = ""
        End If
        pg.dtCerrar(m_dtDatos)
        Exit Sub
Error_Renamed:
        pg.f_blnError()
    End Sub
    Private Sub btnSeleccionarPersonal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSeleccionarPersonal.Click
        ' g_strEnviar and the selector's Tag pass the caller key and section id to frmSelTercero
        ' before it is shown.
        g_strEnviar = UCase("Codigo Tercero Novedad Descuento")
        frmSelTercero.Tag = pg.ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        ' Reloads salary data for whatever code txtCodigo holds after the dialog closes.
        txtIdentificacion_Leave(Nothing, Nothing)
        cboDescuento.Focus()
    End Sub
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        If cboSeccion.SelectedIndex <> -1 Then
            Dim l_dtDatos As DataTable = sqls.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" _
                                                            & pg.ItemData(cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
            ' The first unclosed period (per_cerrado 'N') of the section is used; its id goes into
            ' txtPeriodo.Tag, which the duplicate check, INSERT and UPDATE read.
            If l_dtDatos.Rows.Count > 0 Then
                txtPeriodo.Text = "Desde: " & Format(l_dtDatos.Rows(0).Item("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(l_dtDatos.Rows(0).Item("per_hasta"), "dd-MMM-yyyy") & "  ---> " & l_dtDatos.Rows(0).Item("mes_periodo")
                txtPeriodo.Tag = l_dtDatos.Rows(0).Item("ide_periodo")
                txtIdentificacion.Focus()
            Else
                txtPeriodo.Text = ""
            End If
        End If
        ' Clearing the identification raises its TextChanged handler, which also clears the
        ' person, since staff found for one section must not stay when the section changes.
        txtIdentificacion.Text = ""
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        Dim strDepende As String = pg.ItemData(cboDepende, cboDepende.SelectedIndex)
        ' Basis "1" means a fixed amount typed into txtValorDescuento; every other basis takes a
        ' percentage, so the opposite total is zeroed and only the matching input box is enabled.
        If strDepende = "1" Then
            txtTotalPorcentajeDescuento.Text = "0"
            pg.ActDes(txtPorcentajeDescuento, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorDescuento, True, Nothing, "Vacio", "Vacio")
            txtValorDescuento.Focus()
        Else
            txtTotalValorDescuento.Text = "0"
            pg.ActDes(txtPorcentajeDescuento, True, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorDescuento, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeDescuento.Focus()
        End If
    End Sub

    Private Sub txtPorcentajeDescuento_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPorcentajeDescuento.Leave
        ' Recomputes the totals on leaving either input. Under basis "2", 10 percent of a salary
        ' of 600,000 gives 0.10 * 600,000 = 60,000; basis "3" applies the percentage to the hourly
        ' value instead.
        Select Case pg.ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                txtTotalValorDescuento.Text = Format(pg.f_Val(txtValorDescuento.Text), "N0")
                txtValorDescuento.Text = Format(pg.f_Val(txtValorDescuento.Text), "N0")
            Case "2"
                txtTotalPorcentajeDescuento.Text = Format((pg.f_Val(txtPorcentajeDescuento.Text) / 100) * pg.f_Val(txtSalario.Text), "N0")
                txtPorcentajeDescuento.Text = Format(pg.f_Val(txtPorcentajeDescuento.Text), "G")
            Case "3"
                txtTotalPorcentajeDescuento.Text = Format((pg.f_Val(txtPorcentajeDescuento.Text) / 100) * pg.f_Val(txtValorHora.Text), "N0")
                txtPorcentajeDescuento.Text = Format(pg.f_Val(txtPorcentajeDescuento.Text), "G")
        End Select
    End Sub

    Private Sub txtValorDescuento_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValorDescuento.Leave
        ' Same calculation as txtPorcentajeDescuento_Leave, so totals stay current whichever input
        ' box the user leaves last.
        Select Case pg.ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                txtTotalValorDescuento.Text = Format(pg.f_Val(txtValorDescuento.Text), "N0")
                txtValorDescuento.Text = Format(pg.f_Val(txtValorDescuento.Text), "N0")
            Case "2"
                txtTotalPorcentajeDescuento.Text = Format((pg.f_Val(txtPorcentajeDescuento.Text) / 100) * pg.f_Val(txtSalario.Text), "N0")
                txtPorcentajeDescuento.Text = Format(pg.f_Val(txtPorcentajeDescuento.Text), "G")
            Case "3"
                txtTotalPorcentajeDescuento.Text = Format((pg.f_Val(txtPorcentajeDescuento.Text) / 100) * pg.f_Val(txtValorHora.Text), "N0")
                txtPorcentajeDescuento.Text = Format(pg.f_Val(txtPorcentajeDescuento.Text), "G")
        End Select
    End Sub

End Class
