''' <summary>
''' Captures one professional-risk employer contribution for a payroll section and the working year
''' g_intAño. When g_blnEditando is False it inserts a new row into nom_aporte_patronal_arp;
''' otherwise it updates the row selected in the grid of frmAportePatronalRiegos. The constructor
''' fills the section, entity and dependency combos, and Load reads the parent contribution id from
''' nom_aporte_patronal. Typing an account code runs a lookup that fills the matching name box, and
''' validation checks those name boxes before btnAceptar_Click saves inside the transaction held in
''' g_Tran. Leave handlers pass focus from field to field toward the accept button.
''' </summary>
Public Class frmAportePatronalRiegosRegistro
    ''' <summary>
    ''' Parent contribution id read in Load from the RIESGOS PROFESIONALES row and written to
    ''' ide_patronal on insert.
    ''' </summary>
    Dim m_intIdeAportePatronal As Integer
    Dim m_strNombreAportePatronal As String
    ''' <summary>
    ''' Doubles each apostrophe so a value can sit inside a single-quoted SQL literal without ending
    ''' it, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
    ''' <summary>
    ''' Checks the fields in order and stops at the first gap, showing a message and focusing the
    ''' control to fix. Only the Else branch returns True; every other branch falls through to the
    ''' function's default value, False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
        ElseIf cboEntidad.Text = "" Then
            MsgBox("Debe seleccionar la entidad de riesgos.", MsgBoxStyle.Information, g_strApp)
            cboEntidad.Focus()
        ElseIf f_Val(txtValorAporte.Text) = 0 And f_Val(txtPorcentajeAporte.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtValorAporte.Focus()
        ElseIf f_Val(txtValorAporte.Text) > 0 And f_Val(txtPorcentajeAporte.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtValorAporte.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        ElseIf txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBancoPago.Focus()
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Writes the form to nom_aporte_patronal_arp in its own transaction and commits it before the
    ''' form closes. This method has no handler, so any error goes up to btnAceptar_Click, which
    ''' decides whether to roll back g_Tran.
    ''' </summary>
    Private Sub Guardar_Aporte_Patronal()

        If g_blnEditando = False Then
            ' A new row is rejected when the same entity name, section and year already exist.
            ' This check runs before the transaction is opened.
            If f_blnEncontrado("nom_aporte_patronal_arp", "nom_patronal_arp ='" & TextoSQL(cboEntidad.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND año_patronal_arp = " & g_intAño, "ide_patronal_arp", g_strConexion) Then
                MsgBox("El aporte patronal ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                cboEntidad.Focus()
                Exit Sub
            End If

            ' The next id from f_strMaximoMas1 is read with the same g_Tran, so it comes from
            ' inside the transaction that inserts it. Str writes numbers with a period as the
            ' decimal separator whatever the regional settings, e.g. 0.5 becomes " .5".
            g_Tran = cn.BeginTransaction
            'Ingresar aporte patronal
            f_intSQL("INSERT INTO nom_aporte_patronal_arp " & _
                    "(ide_patronal_arp, nom_patronal_arp, año_patronal_arp, val_patronal_arp, por_patronal_arp, " & _
                    "cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " & _
                    "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, " & _
                    "ide_patronal, ide_entidad, cod_depende, ide_seccion) " & _
                    "VALUES ('" & f_strMaximoMas1("nom_aporte_patronal_arp", "ide_patronal_arp", cn, g_Tran) & "','" & TextoSQL(cboEntidad.Text) & "','" & g_intAño & "','" & _
                    Str(f_Val(txtValorAporte.Text)) & "','" & Str(f_Val(txtPorcentajeAporte.Text)) & "','" & _
                    TextoSQL(txtCodigoPresupuesto.Text) & "','" & TextoSQL(txtCuentaPresupuesto.Text) & "','" & TextoSQL(txtCodigoDebitoCausacion.Text) & "','" & TextoSQL(txtCuentaDebitoCausacion.Text) & "','" & _
                    TextoSQL(txtCodigoCreditoCausacion.Text) & "','" & TextoSQL(txtCuentaCreditoCausacion.Text) & "','" & TextoSQL(txtCodigoBancoPago.Text) & "','" & TextoSQL(txtCuentaBancoPago.Text) & "','" & _
                    m_intIdeAportePatronal & "','" & ItemData(cboEntidad, cboEntidad.SelectedIndex) & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) & "','" & ItemData(cboSeccion) & "')", _
                    cn, g_Tran)
            g_Tran.Commit()
        ElseIf g_blnEditando = True Then
            g_Tran = cn.BeginTransaction
            ' The update leaves the year, the entity id and the parent id as they were inserted;
            ' only the section, names, amounts, accounts and dependency are rewritten. The row key
            ' comes from the current row of the list form's grid, so that form must still be open
            ' with a row selected.
            Dim m_strSQL As String = "UPDATE nom_aporte_patronal_arp SET ide_seccion ='" & ItemData(cboSeccion) & "', " & _
                   "nom_patronal_arp ='" & TextoSQL(cboEntidad.Text) & "', " & _
                   "val_patronal_arp ='" & Str(f_Val(txtValorAporte.Text)) & "', por_patronal_arp ='" & Str(f_Val(txtPorcentajeAporte.Text)) & "', " & _
                   "cod_cuenta_presupuesto ='" & TextoSQL(txtCodigoPresupuesto.Text) & "', nom_cuenta_presupuesto ='" & TextoSQL(txtCuentaPresupuesto.Text) & "', " & _
                   "cod_cuenta_debito_causacion ='" & TextoSQL(txtCodigoDebitoCausacion.Text) & "', nom_cuenta_debito_causacion ='" & TextoSQL(txtCuentaDebitoCausacion.Text) & "', " & _
                   "cod_cuenta_credito_causacion ='" & TextoSQL(txtCodigoCreditoCausacion.Text) & "', nom_cuenta_credito_causacion ='" & TextoSQL(txtCuentaCreditoCausacion.Text) & "', " & _
                   "cod_cuenta_banco_pago ='" & TextoSQL(txtCodigoBancoPago.Text) & "', nom_cuenta_banco_pago ='" & TextoSQL(txtCuentaBancoPago.Text) & "', " & _
                   "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                   "WHERE ide_patronal_arp ='" & frmAportePatronalRiegos.dgvAportePatronal.Rows(frmAportePatronalRiegos.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal_arp").Value & "'"
            f_intSQL(m_strSQL, cn, g_Tran)
            g_Tran.Commit()
        End If

        Me.Close()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Nothing is saved unless validation passes and the user answers Yes.
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Error1
        Guardar_Aporte_Patronal()
' Execution also reaches Error1 when saving succeeds, so f_blnError decides whether
' DeshacerTransaccion runs on the transaction that Guardar_Aporte_Patronal opened.
Error1:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub frmAportePatronalRiegosRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Once disposed, this instance cannot be shown again, so each record needs a freshly
        ' constructed form.
        Me.Dispose()
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading the button images are skipped so they do not stop the data read
        ' that follows.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
        On Error GoTo Error1
        ' If no RIESGOS PROFESIONALES row exists, Rows(0) raises an error that jumps to Error1,
        ' and m_intIdeAportePatronal stays 0 for any later insert.
        Dim dtAportePatronal As DataTable = f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE nom_patronal ='RIESGOS PROFESIONALES'", g_strConexion)
        m_intIdeAportePatronal = dtAportePatronal.Rows(0).Item("ide_patronal")
        m_strNombreAportePatronal = dtAportePatronal.Rows(0).Item("nom_patronal")
        dtCerrar(dtAportePatronal)
        Exit Sub
Error1:
        If f_blnError("") Then Exit Sub
    End Sub
    ''' <summary>
    ''' The combos are filled here, before Load runs. Each LlenarObjeto call names a table, its
    ''' display column, its id column, the sort column and the target combo.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        LlenarObjeto("nom_entidad_aporte_arp", "nom_tercero", "ide_entidad", "", "nom_tercero", cboEntidad, g_strConexion, -1)
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' g_strEnviar carries an uppercase tag naming this field. It is set before ShowDialog,
        ' which blocks until the selector closes, and focus then moves on to the debit code.
        g_strEnviar = UCase("Codigo Presupuesto Aporte Patronal Riesgos")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving any code box jumps straight to the next one, giving the order budget, debit, credit,
    ''' bank, accept.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo Error1
        ' An empty code exits early, so clearing the code leaves whatever name the box already
        ' held.
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        ' Runs on every keystroke. A budget code may match either cod_cue or cod_equivalente,
        ' limited to the working year and to accounts with rec_mov 'S'.
        Dim dtPresupuesto As DataTable = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov" & _
        " FROM presupuesto WHERE (cod_cue = '" & TextoSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & TextoSQL(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "'" & _
        " AND rec_mov = 'S'", g_strConexion)
        ' The name is filled only when exactly one row matches. Zero rows clear it, and so do two,
        ' which happens when the code is one account's cod_cue and another's cod_equivalente; an
        ' empty name then stops validation.
        If dtPresupuesto.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtPresupuesto.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dtPresupuesto)
        Exit Sub
Error1:
        If f_blnError("") Then Exit Sub
    End Sub
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        ' Follows the same pattern as the budget selector but opens the accounting selector for
        ' the causation debit account, then moves focus to the credit code.
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Riesgos")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Riesgos")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAporte.Leave
        ' N0 rounds to a whole number with group separators, e.g. 1234.6 shows as 1,235 under a
        ' culture that groups with commas.
        txtValorAporte.Text = Format(f_Val(txtValorAporte.Text), "N0")
    End Sub
    Private Sub txtPorcentajeAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeAporte.Leave
        ' N4 keeps four decimals, e.g. 0.5 shows as 0.5000.
        txtPorcentajeAporte.Text = Format(f_Val(txtPorcentajeAporte.Text), "N4")
    End Sub
    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' Accounting lookups match cod_cue only, for the working year and rec_mov 'S'. As with the
    ''' budget code, the name is filled only on a single match; the credit and bank handlers below
    ''' repeat this logic for their own boxes.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo Error1
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        Dim dtContabilidad As DataTable = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov" & _
        " FROM contabilidad WHERE cod_cue = '" & TextoSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "'" & _
        " AND rec_mov = 'S'", g_strConexion)
        If dtContabilidad.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtContabilidad.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        dtCerrar(dtContabilidad)
        Exit Sub
Error1:
        If f_blnError("") Then Exit Sub
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo Error1
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        Dim dtContabilidad As DataTable = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov" & _
        " FROM contabilidad WHERE cod_cue = '" & TextoSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "'" & _
        " AND rec_mov = 'S'", g_strConexion)
        If dtContabilidad.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtContabilidad.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        dtCerrar(dtContabilidad)
        Exit Sub
Error1:
        If f_blnError("") Then Exit Sub
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' When the dependency id is "1", ActDes gets False for the percentage box and True for the
        ' value box, and the value box takes focus. Any other id reverses both, which steers the
        ' user toward the exactly-one rule in f_blnDatosCorrectos.
        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            ActDes(txtPorcentajeAporte, False, Nothing, "Vacio", "Vacio")
            ActDes(txtValorAporte, True, Nothing, "Vacio", "Vacio")
            txtValorAporte.Focus()
        Else
            ActDes(txtPorcentajeAporte, True, Nothing, "Vacio", "Vacio")
            ActDes(txtValorAporte, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeAporte.Focus()
        End If
    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        ' Opens the accounting selector for the bank payment account; focus then goes to the
        ' accept button because this is the last field.
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Riesgos")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged
        On Error GoTo Error1
        If txtCodigoBancoPago.Text = "" Then Exit Sub
        Dim dtContabilidad As DataTable = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov" & _
        " FROM contabilidad WHERE cod_cue = '" & TextoSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "'" & _
        " AND rec_mov = 'S'", g_strConexion)
        ' Same one-match rule as the other lookups; a cleared bank name makes validation stop at
        ' the bank code.
        If dtContabilidad.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = dtContabilidad.Rows(0).Item("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If
        dtCerrar(dtContabilidad)
        Exit Sub
Error1:
        If f_blnError("") Then Exit Sub
    End Sub

    ''' <summary>
    ''' Last link of the focus chain, leading to the accept button.
    ''' </summary>
    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave
        btnAceptar.Focus()
    End Sub
End Class
