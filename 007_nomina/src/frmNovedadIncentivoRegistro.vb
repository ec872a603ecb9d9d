''' <summary>
''' Records an incentive for one person in the open pay period of a payroll section, either
''' inserting a new row or updating the row selected in frmNovedadIncentivo's grid, as chosen by
''' g_blnEditando. Choosing a section loads its open period and clears the identification. Typing an
''' identification looks up the person, and leaving that box loads salary and hourly rate. Choosing
''' an incentive loads its accounts and computes a total from those figures, so salary must be
''' loaded before the incentive is picked. Accept validates the form, checks for duplicates and
''' writes inside g_Tran, using txtPeriodo.Tag as the period id and txtCodigo as the person code.
''' </summary>
Public Class frmNovedadIncentivoRegistro
    Dim m_strSQL As String
    ''' <summary>
    ''' Account codes and names are copied from the chosen incentive row in
    ''' cboIncentivo_SelectedIndexChanged and are written only by the INSERT; the UPDATE leaves a
    ''' row's stored accounts as they were.
    ''' </summary>
    Dim m_strCodigoCuentaPresupuesto, m_strNombreCuentaPresupuesto, m_strCodigoCuentaDebitoCausacion, m_strNombreCuentaDebitoCausacion, m_strCodigoCuentaCreditoCausacion As String
    Dim m_strNombreCuentaCreditoCausacion, m_strCodigoCuentaDebitoCausacionniif, m_strNombreCuentaDebitoCausacionniif, m_strCodigoCuentaCreditoCausacionniif, m_strNombreCuentaCreditoCausacionniif As String

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Call SqlS.LlenarObjeto("nom_incentivo", "distinct nom_incentivo", "ide_incentivo", "año_incentivo ='" & g_intAño & "'", "nom_incentivo", cboIncentivo, g_strConexion, -1)
        ' Llenar_Seccion selects the first section, which raises cboSeccion_SelectedIndexChanged
        ' and loads that section's open period before the form is shown.
        Call Llenar_Seccion()

    End Sub

    Private Sub Llenar_Seccion()
        Dim intCont As Integer
        Dim dtDatos As DataTable
        On Error GoTo Err_Renamed

        ' Sections of class '2' are excluded; each item keeps the name as text and the id as
        ' value, later read with ItemData. With no rows, setting SelectedIndex to 0 raises an
        ' error that lands in the handler below.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '2' ORDER BY nom_seccion", g_strConexion)
        For intCont = 0 To dtDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDatos.Rows(intCont).Item("nom_seccion"), dtDatos.Rows(intCont).Item("ide_seccion")))
        Next
        cboSeccion.SelectedIndex = 0
' The label is also reached on the normal path, so f_blnError runs either way; its result is not
' acted on here.
Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' When editing, each reactivation reloads salary and hourly rate for txtCodigo, so
        ' percentage totals use current figures.
        If g_blnEditando Then Call txtIdentificacion_Leave(Nothing, Nothing)
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image resource is ignored rather than stopping the load.
        On Error Resume Next

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses a
    ''' control; Exit Function returns the default False, so True comes only from the end.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            ' Focus returns to the section because the period comes from the section's open
            ' period.
            cboSeccion.Focus()
            Exit Function
        End If

        If txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar el incentivo.", MsgBoxStyle.Information, g_strApp)
            txtPersonal.Focus()
            Exit Function
        End If

        If cboIncentivo.Text = "" Then
            MsgBox("Debe seleccionar el tipo de incentivo.", MsgBoxStyle.Information, g_strApp)
            cboIncentivo.Focus()
            Exit Function
        End If

        ' Both totals at zero means no amount, for example when the incentive's cod_depende
        ' matches none of the three formulas or the salary is zero.
        If f_Val(txtTotalValorIncentivo.Text) = "0" And f_Val(txtTotalPorcentajeIncentivo.Text) = "0" Then
            MsgBox("No se puede asignar el incentivo sin valor.", MsgBoxStyle.Information, g_strApp)
            cboIncentivo.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' The error trap is set only after confirmation, so any error while saving reaches the
        ' rollback below.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo Err_Renamed
        If Guardar_Novedad_Incentivo() Then Me.DialogResult = Windows.Forms.DialogResult.OK
Err_Renamed:
        ' When f_blnError reports an error, the transaction opened in Guardar_Novedad_Incentivo is
        ' undone.
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Function Guardar_Novedad_Incentivo() As Boolean
        Dim dblValor As Double

        ' The value total wins when both are positive: value 50,000 and percentage total 30,000
        ' store 50,000.
        If f_Val(txtTotalValorIncentivo.Text) > 0 Then
            dblValor = f_Val(txtTotalValorIncentivo.Text)
        ElseIf f_Val(txtTotalPorcentajeIncentivo.Text) > 0 Then
            dblValor = f_Val(txtTotalPorcentajeIncentivo.Text)
        End If

        Select Case g_blnEditando

            Case Is = True
                ' Here the transaction opens before the duplicate check, so a duplicate must undo
                ' it; the new-row path checks first and opens it afterwards.
                g_Tran = cn.BeginTransaction()

                ' The grid's current row id is excluded, so saving an edit without changing
                ' incentive, period or person is not reported as a duplicate.
                If SqlS.f_blnEncontrado("nom_novedad_incentivo", "ide_incentivo = '" & ItemData(cboIncentivo, cboIncentivo.SelectedIndex) & "'" & " AND " & "ide_periodo ='" & txtPeriodo.Tag & "' AND " & "cod_tercero ='" & txtCodigo.Text & "' AND ide_novedad_incentivo <> '" & frmNovedadIncentivo.dgvNovedadIncentivo.Rows(frmNovedadIncentivo.dgvNovedadIncentivo.CurrentRow.Index).Cells("ide_novedad_incentivo").Value & "'", "ide_incentivo, ide_periodo, cod_tercero", g_strConexion) Then
                    MsgBox("El incentivo ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Function
                End If
                SqlS.f_intSQL("UPDATE nom_novedad_incentivo SET " & "ide_periodo ='" & txtPeriodo.Tag & "', " & "ide_incentivo ='" & ItemData(cboIncentivo, cboIncentivo.SelectedIndex) & "', " & "cod_tercero ='" & txtCodigo.Text & "', " & "can_incentivo ='" & Str(txtCantidad.Text) & "', " & "val_novedad_incentivo ='" & Str(dblValor) & "' " & "WHERE ide_novedad_incentivo ='" & frmNovedadIncentivo.dgvNovedadIncentivo.Rows(frmNovedadIncentivo.dgvNovedadIncentivo.CurrentRow.Index).Cells("ide_novedad_incentivo").Value & "'", cn, g_Tran)
            Case Else
                If SqlS.f_blnEncontrado("nom_novedad_incentivo", "ide_incentivo = '" & ItemData(cboIncentivo, cboIncentivo.SelectedIndex) & "'" & " AND " & "ide_periodo ='" & txtPeriodo.Tag & "' AND " & "cod_tercero ='" & txtCodigo.Text & "'", "ide_incentivo, ide_periodo, cod_tercero", g_strConexion) Then
                    MsgBox("El incentivo ya se asiganó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
                    Exit Function
                End If
                g_Tran = cn.BeginTransaction()
                ' The new id comes from SqlS.f_strMaximoMas1 on ide_novedad_incentivo; Str writes
                ' numbers with a period as the decimal separator whatever the culture.
                SqlS.f_intSQL("INSERT INTO nom_novedad_incentivo(ide_novedad_incentivo, ide_incentivo, ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif) " & "VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_incentivo", "ide_novedad_incentivo", g_strConexion) & "','" & ItemData(cboIncentivo, cboIncentivo.SelectedIndex) & "','" & txtPeriodo.Tag & "','" & txtCodigo.Text & "','" & Str(txtCantidad.Text) & "','" & Str(dblValor) & "','" & m_strCodigoCuentaPresupuesto & "','" & m_strNombreCuentaPresupuesto & "','" & m_strCodigoCuentaDebitoCausacion & "','" & m_strNombreCuentaDebitoCausacion & "','" & m_strCodigoCuentaCreditoCausacion & "','" & m_strNombreCuentaCreditoCausacion & "','" & m_strCodigoCuentaDebitoCausacionniif & "','" & m_strNombreCuentaDebitoCausacionniif & "','" & m_strCodigoCuentaCreditoCausacionniif & "','" & m_strNombreCuentaCreditoCausacionniif & "')", cn, g_Tran)
        End Select
        ' Close raises frm_FormClosed, which disposes the form; the function still returns True so
        ' the caller sets DialogResult.
        g_Tran.Commit()
        Me.Close()
        Guardar_Novedad_Incentivo = True

    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ActDesObjetos()
        ' txtValorIncentivo's state depends on whether the incentive percentage is zero.
        ActDes(txtValorIncentivo, f_Val(txtPorcentajeIncentivo.Text) = 0, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub cboIncentivo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIncentivo.SelectedIndexChanged
        Dim m_dtIncentivo As DataTable
        On Error GoTo Err_Renamed

        ' Amounts are zeroed first so a cleared selection or a rejected incentive leaves zero
        ' totals.
        txtTotalValorIncentivo.Text = "0"
        txtTotalPorcentajeIncentivo.Text = "0"
        txtValorIncentivo.Text = "0"
        txtPorcentajeIncentivo.Text = "0"
        Call ActDesObjetos()

        ' Setting SelectedIndex to -1 below re-enters this handler, which then only resets the
        ' amounts.
        If cboIncentivo.SelectedIndex <> -1 Then
            m_dtIncentivo = SqlS.f_dtDataTable("SELECT * FROM nom_incentivo WHERE ide_incentivo ='" & ItemData(cboIncentivo, cboIncentivo.SelectedIndex) & "'", g_strConexion)
            If m_dtIncentivo.Rows.Count > 0 Then
                ' Accounts are captured before the salary check, so a rejected incentive still
                ' leaves its accounts in the fields.
                m_strCodigoCuentaPresupuesto = m_dtIncentivo.Rows(0).Item("cod_cuenta_presupuesto")
                m_strNombreCuentaPresupuesto = m_dtIncentivo.Rows(0).Item("nom_cuenta_presupuesto")
                m_strCodigoCuentaDebitoCausacion = m_dtIncentivo.Rows(0).Item("cod_cuenta_debito_causacion")
                m_strNombreCuentaDebitoCausacion = m_dtIncentivo.Rows(0).Item("nom_cuenta_debito_causacion")
                m_strCodigoCuentaCreditoCausacion = m_dtIncentivo.Rows(0).Item("cod_cuenta_credito_causacion")
                m_strNombreCuentaCreditoCausacion = m_dtIncentivo.Rows(0).Item("nom_cuenta_credito_causacion")
                m_strCodigoCuentaDebitoCausacionniif = m_dtIncentivo.Rows(0).Item("cod_cuenta_debito_causacion_niif")
                m_strNombreCuentaDebitoCausacionniif = m_dtIncentivo.Rows(0).Item("nom_cuenta_debito_causacion_niif")
                m_strCodigoCuentaCreditoCausacionniif = m_dtIncentivo.Rows(0).Item("cod_cuenta_credito_causacion_niif")
                m_strNombreCuentaCreditoCausacionniif = m_dtIncentivo.Rows(0).Item("nom_cuenta_credito_causacion_niif")
                ' A salary above sal_hasta rejects the incentive: salary 3,000,000 with sal_hasta
                ' 2,500,000 clears the selection.
                If f_Val(txtSalario.Text) > m_dtIncentivo.Rows(0).Item("sal_hasta") Then
                    MsgBox("La bonificación no puede ser asignado a la persona seleccionada, porque la bonificación no aplica para este salario.", MsgBoxStyle.Information, g_strApp)
                    cboIncentivo.SelectedIndex = -1
                    cboIncentivo.Focus()
                    Exit Sub
                End If

                txtValorIncentivo.Text = Format(m_dtIncentivo.Rows(0).Item("val_incentivo"), "N0")
                txtPorcentajeIncentivo.Text = Format(m_dtIncentivo.Rows(0).Item("por_incentivo"), "N2")
                ' cod_depende picks the formula. With "1", value × quantity goes to the value
                ' total, as 20,000 × 3 = 60,000. With "2", percent of salary × quantity, as 5% of
                ' 2,000,000 × 2 = 200,000. With "3", the hourly rate is used, as 10% of 8,000 × 4
                ' = 3,200.
                If m_dtIncentivo.Rows(0).Item("cod_depende") = "1" Then
                    txtTotalValorIncentivo.Text = Format(m_dtIncentivo.Rows(0).Item("val_incentivo") * f_Val(txtCantidad.Text), "N0")
                ElseIf m_dtIncentivo.Rows(0).Item("cod_depende") = "2" Then
                    txtTotalPorcentajeIncentivo.Text = Format(((f_Val(txtPorcentajeIncentivo.Text) / 100) * f_Val(txtSalario.Text)) * f_Val(txtCantidad.Text), "N0")
                ElseIf m_dtIncentivo.Rows(0).Item("cod_depende") = "3" Then
                    txtTotalPorcentajeIncentivo.Text = Format(((f_Val(txtPorcentajeIncentivo.Text) / 100) * f_Val(txtValorHora.Text)) * f_Val(txtCantidad.Text), "N0")
                End If

            End If

            Call dtCerrar(m_dtIncentivo)
        End If
        ' Called again so the control state reflects the percentage just loaded.
        Call ActDesObjetos()
Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        Dim m_dtSalario As DataTable
        On Error GoTo Err_Renamed

        ' Uses the code filled by the identification lookup and the working year; only exactly one
        ' salary row fills the figures, otherwise both become zero and percentage totals come out
        ' zero.
        m_dtSalario = SqlS.f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & txtCodigo.Text & "'" & " AND año_salario = " & g_intAño, g_strConexion)
        If m_dtSalario.Rows.Count = 1 Then
            txtSalario.Text = Format(f_Val(m_dtSalario.Rows(0).Item("val_salario")), "N0")
            txtValorHora.Text = Format(f_Val(m_dtSalario.Rows(0).Item("val_hora_salario")), "N0")
        Else
            txtSalario.Text = "0"
            txtValorHora.Text = "0"
        End If
        Call dtCerrar(m_dtSalario)
        cboIncentivo.Focus()

Err_Renamed:
        If f_blnError() Then
        End If
    End Sub

    Private Sub txtIdentificacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtDatos As DataTable
        On Error GoTo Err_Renamed

        ' Matches the current position of a person with status 1 or 2 in the selected section;
        ' single quotes are doubled before the text goes into the query.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

        ' Zero or several matches clear name and code, which blocks saving through the txtPersonal
        ' check.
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
        ' g_strEnviar and the Tag tell frmSelTercero the caller and the section; afterwards salary
        ' and hourly rate are reloaded for whatever txtCodigo holds.
        g_strEnviar = UCase("Codigo Tercero Novedad Incentivo")
        frmSelTercero.Tag = ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        txtIdentificacion_Leave(Nothing, Nothing)
        cboIncentivo.Focus()

    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dt As DataTable

        If cboSeccion.SelectedIndex <> -1 Then
            ' The first unclosed period (per_cerrado 'N') of the section is used, and its id goes
            ' into the Tag for duplicate checks and writes.
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
            If dt.Rows.Count > 0 Then
                txtPeriodo.Text = "Desde: " & Format(dt.Rows(0).Item("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(dt.Rows(0).Item("per_hasta"), "dd-MMM-yyyy") & "  ---> " & dt.Rows(0).Item("mes_periodo")
                txtPeriodo.Tag = dt.Rows(0).Item("ide_periodo")
                txtIdentificacion.Focus()
            Else
                ' The Tag keeps its previous id here, but the empty text makes validation refuse
                ' to save.
                txtPeriodo.Text = ""
            End If
        End If
        ' Clearing the identification raises txtIdentificacion_TextChanged, which also clears the
        ' person.
        txtIdentificacion.Text = ""
    End Sub

    ''' <summary>
    ''' Handles leaving both quantity and unit value: value 15,000 and quantity 2 give a value total
    ''' of 30,000.00.
    ''' </summary>
    Private Sub txtCantidad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCantidad.Leave, txtValorIncentivo.Leave
        txtTotalValorIncentivo.Text = Format(f_dblCalcularTotal(), "N2")
        txtValorIncentivo.Text = Format(f_Val(txtValorIncentivo.Text), "N2")
        ' A nonzero percentage reruns the incentive handler, which resets the amounts and
        ' recomputes them by cod_depende, replacing the value-based total.
        If f_Val(txtPorcentajeIncentivo.Text) <> 0 Then Call cboIncentivo_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Function f_dblCalcularTotal() As Double

        ' f_Val of an empty or non-numeric box yields the factor used, so an empty quantity leaves
        ' the total at whatever f_Val returns for it.
        f_dblCalcularTotal = f_Val(txtValorIncentivo.Text) * f_Val(txtCantidad.Text)

    End Function

End Class
