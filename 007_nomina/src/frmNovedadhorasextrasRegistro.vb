''' <summary>
''' Records or edits one overtime entry for an employee in the open pay period of a payroll section.
''' Choosing a section loads its open period into txtPeriodo and clears the identification. Typing
''' an identification finds the employee code, and leaving that box loads salary and hourly rate.
''' Choosing an overtime type then loads its accounts into the m_str fields and computes a total.
''' Saving validates the inputs, asks for confirmation and writes inside g_Tran on the shared
''' connection cn, updating when g_blnEditando is set and inserting otherwise.
''' </summary>
Public Class frmNovedadhorasextrasRegistro
    Dim m_strSQL As String
    ''' <summary>
    ''' These account codes and names are filled only when the selected type has a row in
    ''' nom_horasextras. Only the insert writes them.
    ''' </summary>
    Dim m_strCodigoCuentaPresupuesto, m_strNombreCuentaPresupuesto, m_strCodigoCuentaDebitoCausacion, m_strNombreCuentaDebitoCausacion, m_strCodigoCuentaCreditoCausacion As String
    Dim m_strNombreCuentaCreditoCausacion, m_strCodigoCuentaDebitoCausacionniif, m_strNombreCuentaDebitoCausacionniif, m_strCodigoCuentaCreditoCausacionniif, m_strNombreCuentaCreditoCausacionniif As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Only overtime types for year g_intAño are listed, one entry per distinct name.
        Call SqlS.LlenarObjeto("nom_horasextras", "distinct nom_horasextras", "ide_horasextras", "año_horasextras ='" & g_intAño & "'", "nom_horasextras", cboBonificacion, g_strConexion, -1)
        Call Llenar_Seccion()

    End Sub

    Private Sub Llenar_Seccion()
        Dim intCont As Integer
        Dim dtDatos As DataTable
        On Error GoTo Err_Renamed

        ' Sections of class 2 are never offered. Setting index 0 raises SelectedIndexChanged,
        ' which loads that section's open period. With no rows, index 0 is out of range and
        ' control jumps to Err_Renamed.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '2' ORDER BY nom_seccion", g_strConexion)
        For intCont = 0 To dtDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDatos.Rows(intCont).Item("nom_seccion"), dtDatos.Rows(intCont).Item("ide_seccion")))
        Next
        cboSeccion.SelectedIndex = 0
Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires whenever the form regains focus. In edit mode, salary and hourly rate
        ' are reloaded each time for whatever code is in txtCodigo.
        If g_blnEditando Then Call txtIdentificacion_Leave(Nothing, Nothing)
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form open even if an icon resource cannot be loaded.
        On Error Resume Next

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0

    End Sub

    Private Function f_blnDatosCorrectos() As Boolean

        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar el horas extras.", MsgBoxStyle.Information, g_strApp)
            txtPersonal.Focus()
            Exit Function
        End If

        If cboBonificacion.Text = "" Then
            MsgBox("Debe seleccionar el tipo de horas extras.", MsgBoxStyle.Information, g_strApp)
            cboBonificacion.Focus()
            Exit Function
        End If

        ' f_Val results are compared with "0" by numeric conversion. Saving is refused only when
        ' both the fixed-value total and the percentage total are zero.
        If f_Val(txtTotalValorBonificacion.Text) = "0" And f_Val(txtTotalPorcentajeBonificacion.Text) = "0" Then
            MsgBox("No se puede asignar el horas extras sin valor.", MsgBoxStyle.Information, g_strApp)
            cboBonificacion.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The handler is set after the prompt, so only failures while saving reach Err_Renamed.
        ' There, g_Tran is rolled back when f_blnError returns True.
        On Error GoTo Err_Renamed
        If Guardar_Novedad_horasextras() Then Me.DialogResult = Windows.Forms.DialogResult.OK
Err_Renamed:
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Function Guardar_Novedad_horasextras() As Boolean
        Dim dblValor As Double

        ' A positive fixed-value total wins over the percentage total. If neither is above zero,
        ' dblValor stays 0.
        If f_Val(txtTotalValorBonificacion.Text) > 0 Then
            dblValor = f_Val(txtTotalValorBonificacion.Text)
        ElseIf f_Val(txtTotalPorcentajeBonificacion.Text) > 0 Then
            dblValor = f_Val(txtTotalPorcentajeBonificacion.Text)
        End If

        ' One command on cn serves the duplicate check and then the update or insert. @cantidad
        ' and @valor are added now so the later statement finds them. The duplicate key is type,
        ' period and employee code.
        Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM nom_novedad_horasextras WHERE ide_horasextras = @concepto AND ide_periodo = @periodo AND cod_tercero = @tercero", cn)
        cmd.Parameters.AddWithValue("@concepto", ItemData(cboBonificacion, cboBonificacion.SelectedIndex))
        cmd.Parameters.AddWithValue("@periodo", txtPeriodo.Tag)
        cmd.Parameters.AddWithValue("@tercero", txtCodigo.Text)
        cmd.Parameters.AddWithValue("@cantidad", f_Val(txtCantidad.Text))
        cmd.Parameters.AddWithValue("@valor", dblValor)

        Select Case g_blnEditando

            Case Is = True
                ' A command on a connection with an open transaction must be enlisted in it. That
                ' is why cmd.Transaction is set right after BeginTransaction, before the count
                ' runs.
                g_Tran = cn.BeginTransaction()
                cmd.Transaction = g_Tran

                If CInt(cmd.ExecuteScalar()) > 0 Then
                    MsgBox("El horas extras ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    ' In edit mode the transaction is already open when the duplicate is found, so
                    ' it is rolled back before exiting.
                    g_Tran.Rollback()
                    Exit Function
                End If
                cmd.CommandText = "UPDATE nom_novedad_horasextras SET ide_periodo = @periodo, ide_horasextras = @concepto, cod_tercero = @tercero, can_horasextras = @cantidad, val_novedad_horasextras = @valor WHERE ide_novedad_horasextras = @novedad"
                ' The row key comes from the current row of the owning list form's grid, so that
                ' grid must have a current row.
                cmd.Parameters.AddWithValue("@novedad", frmNovedadhorasextras.dgvNovedadBonificacion.Rows(frmNovedadhorasextras.dgvNovedadBonificacion.CurrentRow.Index).Cells("ide_novedad_horasextras").Value)
                cmd.ExecuteNonQuery()
            Case Else
                ' In insert mode the duplicate check runs before any transaction exists, so
                ' exiting here leaves nothing to roll back.
                If CInt(cmd.ExecuteScalar()) > 0 Then
                    MsgBox("El horas extras ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If
                g_Tran = cn.BeginTransaction()
                cmd.Transaction = g_Tran
                cmd.CommandText = "INSERT INTO nom_novedad_horasextras(ide_novedad_horasextras, ide_horasextras, ide_periodo, cod_tercero, can_horasextras, val_novedad_horasextras, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif) " & "VALUES(@novedad, @concepto, @periodo, @tercero, @cantidad, @valor, @cod_cuenta_presupuesto, @nom_cuenta_presupuesto, @cod_cuenta_debito_causacion, @nom_cuenta_debito_causacion, @cod_cuenta_credito_causacion, @nom_cuenta_credito_causacion, @cod_cuenta_debito_causacion_niif, @nom_cuenta_debito_causacion_niif, @cod_cuenta_credito_causacion_niif, @nom_cuenta_credito_causacion_niif)"
                ' The new key comes from SqlS.f_strMaximoMas1 on ide_novedad_horasextras.
                cmd.Parameters.AddWithValue("@novedad", SqlS.f_strMaximoMas1("nom_novedad_horasextras", "ide_novedad_horasextras", g_strConexion))
                cmd.Parameters.AddWithValue("@cod_cuenta_presupuesto", m_strCodigoCuentaPresupuesto) : cmd.Parameters.AddWithValue("@nom_cuenta_presupuesto", m_strNombreCuentaPresupuesto)
                cmd.Parameters.AddWithValue("@cod_cuenta_debito_causacion", m_strCodigoCuentaDebitoCausacion) : cmd.Parameters.AddWithValue("@nom_cuenta_debito_causacion", m_strNombreCuentaDebitoCausacion)
                cmd.Parameters.AddWithValue("@cod_cuenta_credito_causacion", m_strCodigoCuentaCreditoCausacion) : cmd.Parameters.AddWithValue("@nom_cuenta_credito_causacion", m_strNombreCuentaCreditoCausacion)
                cmd.Parameters.AddWithValue("@cod_cuenta_debito_causacion_niif", m_strCodigoCuentaDebitoCausacionniif) : cmd.Parameters.AddWithValue("@nom_cuenta_debito_causacion_niif", m_strNombreCuentaDebitoCausacionniif)
                cmd.Parameters.AddWithValue("@cod_cuenta_credito_causacion_niif", m_strCodigoCuentaCreditoCausacionniif) : cmd.Parameters.AddWithValue("@nom_cuenta_credito_causacion_niif", m_strNombreCuentaCreditoCausacionniif)
                cmd.ExecuteNonQuery()
        End Select
        ' Both branches reach this line with g_Tran open and uncommitted. Closing the form raises
        ' FormClosed, which disposes it.
        g_Tran.Commit()
        Me.Close()
        Guardar_Novedad_horasextras = True

    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ActDesObjetos()
        ' The second argument is True only when the percentage is zero, so the state of
        ' txtValorBonificacion follows whether the type is percentage-based.
        ActDes(txtValorBonificacion, f_Val(txtPorcentajeBonificacion.Text) = 0, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub cboBonificacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBonificacion.SelectedIndexChanged
        Dim m_dtTipo As DataTable
        On Error GoTo Err_Renamed

        ' Everything is reset first, so a type with no row shows zeros rather than the previous
        ' type's figures.
        txtTotalValorBonificacion.Text = "0"
        txtTotalPorcentajeBonificacion.Text = "0"
        txtValorBonificacion.Text = "0"
        txtPorcentajeBonificacion.Text = "0"
        Call ActDesObjetos()

        If cboBonificacion.SelectedIndex <> -1 Then
            m_dtTipo = SqlS.f_dtDataTable("SELECT * FROM nom_horasextras WHERE ide_horasextras ='" & ItemData(cboBonificacion, cboBonificacion.SelectedIndex) & "'", g_strConexion)
            If m_dtTipo.Rows.Count > 0 Then
                m_strCodigoCuentaPresupuesto = m_dtTipo.Rows(0).Item("cod_cuenta_presupuesto")
                m_strNombreCuentaPresupuesto = m_dtTipo.Rows(0).Item("nom_cuenta_presupuesto")
                m_strCodigoCuentaDebitoCausacion = m_dtTipo.Rows(0).Item("cod_cuenta_debito_causacion")
                m_strNombreCuentaDebitoCausacion = m_dtTipo.Rows(0).Item("nom_cuenta_debito_causacion")
                m_strCodigoCuentaCreditoCausacion = m_dtTipo.Rows(0).Item("cod_cuenta_credito_causacion")
                m_strNombreCuentaCreditoCausacion = m_dtTipo.Rows(0).Item("nom_cuenta_credito_causacion")
                m_strCodigoCuentaDebitoCausacionniif = m_dtTipo.Rows(0).Item("cod_cuenta_debito_causacion_niif")
                m_strNombreCuentaDebitoCausacionniif = m_dtTipo.Rows(0).Item("nom_cuenta_debito_causacion_niif")
                m_strCodigoCuentaCreditoCausacionniif = m_dtTipo.Rows(0).Item("cod_cuenta_credito_causacion_niif")
                m_strNombreCuentaCreditoCausacionniif = m_dtTipo.Rows(0).Item("nom_cuenta_credito_causacion_niif")
                ' A salary above the type's sal_hasta rejects the type. Setting the index to -1
                ' raises this handler again, which only zeroes the boxes.
                If f_Val(txtSalario.Text) > m_dtTipo.Rows(0).Item("sal_hasta") Then
                    MsgBox("La bonificación no puede ser asignado a la persona seleccionada, porque la bonificación no aplica para este salario.", MsgBoxStyle.Information, g_strApp)
                    cboBonificacion.SelectedIndex = -1
                    cboBonificacion.Focus()
                    Exit Sub
                End If

                txtValorBonificacion.Text = Format(m_dtTipo.Rows(0).Item("val_horasextras"), "N0")
                txtPorcentajeBonificacion.Text = Format(m_dtTipo.Rows(0).Item("por_horasextras"), "N2")
                ' cod_depende picks the formula. "1" is the fixed amount times quantity, e.g.
                ' 20,000 × 3 = 60,000. "2" is a percentage of salary times quantity. "3" is a
                ' percentage of the hourly rate times quantity, e.g. 25 / 100 × 10,000 × 4 =
                ' 10,000.
                If m_dtTipo.Rows(0).Item("cod_depende") = "1" Then
                    txtTotalValorBonificacion.Text = Format(m_dtTipo.Rows(0).Item("val_horasextras") * f_Val(txtCantidad.Text), "N0")
                ElseIf m_dtTipo.Rows(0).Item("cod_depende") = "2" Then
                    txtTotalPorcentajeBonificacion.Text = Format(((f_Val(txtPorcentajeBonificacion.Text) / 100) * f_Val(txtSalario.Text)) * f_Val(txtCantidad.Text), "N0")
                ElseIf m_dtTipo.Rows(0).Item("cod_depende") = "3" Then
                    txtTotalPorcentajeBonificacion.Text = Format(((f_Val(txtPorcentajeBonificacion.Text) / 100) * f_Val(txtValorHora.Text)) * f_Val(txtCantidad.Text), "N0")
                End If

            End If

            Call dtCerrar(m_dtTipo)
        End If
        ' Called again because the percentage just loaded decides whether the value box is
        ' enabled.
        Call ActDesObjetos()
Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        Dim m_dtSalario As DataTable
        On Error GoTo Err_Renamed

        ' The lookup uses txtCodigo, not the typed identification, so the code must already be
        ' filled. Only exactly one row for g_intAño is used. Zero or several rows show 0.
        m_dtSalario = SqlS.f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & txtCodigo.Text & "'" & " AND año_salario = " & g_intAño, g_strConexion)
        If m_dtSalario.Rows.Count = 1 Then
            txtSalario.Text = Format(f_Val(m_dtSalario.Rows(0).Item("val_salario")), "N0")
            txtValorHora.Text = Format(f_Val(m_dtSalario.Rows(0).Item("val_hora_salario")), "N0")
        Else
            txtSalario.Text = "0"
            txtValorHora.Text = "0"
        End If
        Call dtCerrar(m_dtSalario)
        cboBonificacion.Focus()

Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtDatos As DataTable
        On Error GoTo Err_Renamed

        ' Only employees in their current post, with state 1 or 2, in the selected section match.
        ' Quotes in the typed text are doubled.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

        ' Only a single match fills name and code. No match, or several, clears both, and the
        ' empty txtPersonal then blocks saving.
        If dtDatos.Rows.Count = 1 Then
            txtPersonal.Text = dtDatos.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtDatos.Rows(0).Item("cod_ter")
        Else
            txtPersonal.Text = ""
            txtCodigo.Text = ""
        End If
        Call dtCerrar(dtDatos)

Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        ' g_strEnviar and the selector's Tag are set before ShowDialog, so they are in place while
        ' it is open. Afterwards salary is reloaded for the code now in txtCodigo.
        g_strEnviar = UCase("Codigo Tercero Novedad horasextras")
        frmSelTercero.Tag = ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        txtIdentificacion_Leave(Nothing, Nothing)
        cboBonificacion.Focus()

    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dt As DataTable

        If cboSeccion.SelectedIndex <> -1 Then
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
            ' When several open periods exist, only the first returned row is used. Tag holds
            ' ide_periodo, the key written on save, while validation checks only the Text.
            If dt.Rows.Count > 0 Then
                txtPeriodo.Text = "Desde: " & Format(dt.Rows(0).Item("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(dt.Rows(0).Item("per_hasta"), "dd-MMM-yyyy") & "  ---> " & dt.Rows(0).Item("mes_periodo")
                txtPeriodo.Tag = dt.Rows(0).Item("ide_periodo")
                txtIdentificacion.Focus()
            Else
                txtPeriodo.Text = ""
            End If
        End If
        ' Clearing the identification raises TextChanged, which drops any employee found under the
        ' previous section.
        txtIdentificacion.Text = ""
    End Sub

    ''' <summary>
    ''' Handles Leave for both the quantity and the value. The total is computed before the value is
    ''' reformatted to N2.
    ''' </summary>
    Private Sub txtCantidad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.Leave, txtValorBonificacion.Leave
        txtTotalValorBonificacion.Text = Format(f_dblCalcularTotal(), "N2")
        txtValorBonificacion.Text = Format(f_Val(txtValorBonificacion.Text), "N2")
        ' For a percentage-based type, the selection handler reruns. It reloads the value from
        ' nom_horasextras and recomputes the percentage total with the new quantity.
        If f_Val(txtPorcentajeBonificacion.Text) <> 0 Then Call cboBonificacion_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns value times quantity, e.g. 20,000 × 3 = 60,000. Text that f_Val reads as zero gives
    ''' 0.
    ''' </summary>
    Private Function f_dblCalcularTotal() As Double

        f_dblCalcularTotal = f_Val(txtValorBonificacion.Text) * f_Val(txtCantidad.Text)

    End Function

End Class
