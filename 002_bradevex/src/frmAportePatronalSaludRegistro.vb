' Dialog form that creates or edits one row of nom_aporte_patronal_salud for a payroll section, an
' entity and the current year g_intAño. The constructor fills the section, entity and dependence
' combos, and Load reads the parent 'SALUD' row of nom_aporte_patronal whose id each insert
' stores. Typing a budget or accounting code looks up that account's name in the current year, and
' the name boxes are what validation checks. Accept runs validation, asks for confirmation and
' saves inside g_Tran, rolling back through DeshacerTransaccion if an error occurs. Edit mode
' comes from the global g_blnEditando, and the row to update is taken from the calling grid's
' current row.
Imports System.Data.DataTable
Imports System.Data.SqlClient
Public Class frmAportePatronalSaludRegistro

  ''' <summary>
  ''' Id of the parent 'SALUD' row, read in Load and written into ide_patronal on insert; it stays 0
  ''' if Load fails.
  ''' </summary>
  Private m_intIdeAportePatronal As Integer
  Private m_strNombreAportePatronal As String

  ''' <summary>
  ''' Doubles each single quote so text can sit inside a quoted SQL literal, for example O'Neil
  ''' becomes O''Neil.
  ''' </summary>
  Private Function f_strComillas(ByVal strValor As String) As String

    Return Replace(strValor, "'", "''")

  End Function

   ''' <summary>
   ''' Returns True only when every check passes; each failing branch shows a message, focuses a
   ''' field and leaves by Exit Function, which returns the default False.
   ''' </summary>
   Private Function f_blnDatosCorrectos() As Boolean

    If cboSeccion.Text = "" Then
      MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
      cboSeccion.Focus()
      Exit Function
    ElseIf cboEntidad.Text = "" Then
      MsgBox("Debe seleccionar la entidad de salud.", MsgBoxStyle.Information, g_strApp)
      cboEntidad.Focus()
      Exit Function
    ElseIf pg.f_Val(txtValorAporte.Text) = 0 And pg.f_Val(txtPorcentajeAporte.Text) = 0 Then
      MsgBox("Debe ingresar un valor o porcentaje para el aporte.", MsgBoxStyle.Information, g_strApp)
      txtValorAporte.Focus()
      Exit Function
    ElseIf pg.f_Val(txtValorAporte.Text) > 0 And pg.f_Val(txtPorcentajeAporte.Text) > 0 Then
      MsgBox("Debe ingresar un valor o porcentaje para el aporte.", MsgBoxStyle.Information, g_strApp)
      txtValorAporte.Focus()
      Exit Function
    ElseIf txtCuentaPresupuesto.Text = "" Then
      MsgBox("Debe ingresar una cuenta de presupuesto para el aporte.", MsgBoxStyle.Information, g_strApp)
      txtCodigoPresupuesto.Focus()
      Exit Function
    ElseIf txtCuentaDebitoCausacion.Text = "" Then
      MsgBox("Debe ingresar una cuenta contable para el aporte.", MsgBoxStyle.Information, g_strApp)
      txtCodigoDebitoCausacion.Focus()
      Exit Function
    ElseIf txtCuentaCreditoCausacion.Text = "" Then
      MsgBox("Debe ingresar una cuenta contable para el aporte.", MsgBoxStyle.Information, g_strApp)
      txtCodigoCreditoCausacion.Focus()
      Exit Function
    ElseIf txtCuentaBancoPago.Text = "" Then
      MsgBox("Debe ingresar una cuenta contable de banco para el aporte.", MsgBoxStyle.Information, g_strApp)
      txtCodigoBancoPago.Focus()
      Exit Function
    Else
      Return True
    End If

  End Function

  ''' <summary>
  ''' Inserts a new row or updates the selected one; callers must have passed f_blnDatosCorrectos
  ''' first, and any SQL error propagates to btnAceptar_Click, which rolls g_Tran back.
  ''' </summary>
  Private Sub Guardar_Aporte_Patronal()

    If g_blnEditando = False Then
      ' Duplicate rule for new rows: the same entity name, section and year may exist only once;
      ' this check runs before the transaction opens, so nothing needs undoing.
      If f_blnEncontrado("nom_aporte_patronal_salud", "nom_patronal_salud ='" & f_strComillas(cboEntidad.Text) & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & _
                         "' AND año_patronal_salud = " & g_intAño, "ide_patronal_salud", g_strConexion) = True Then
        MsgBox("El aporte patronal ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
        cboEntidad.Focus()
        Exit Sub
      End If

      ' The transaction opens before the INSERT so f_strMaximoMas1 computes the next id on the
      ' same connection and transaction as the insert.
      g_Tran = cn.BeginTransaction()

      f_intSQL("INSERT INTO nom_aporte_patronal_salud (ide_patronal_salud, nom_patronal_salud, año_patronal_salud, " & _
             "val_patronal_salud, por_patronal_salud, " & _
             "cod_cuenta_presupuesto, nom_cuenta_presupuesto, " & _
             "cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " & _
             "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, " & _
             "cod_cuenta_banco_pago, nom_cuenta_banco_pago, " & _
             "ide_patronal, ide_entidad, cod_depende, ide_seccion) " & _
             "VALUES (" & _
             "'" & f_strMaximoMas1("nom_aporte_patronal_salud", "ide_patronal_salud", cn, g_Tran) & "'," & _
             "'" & f_strComillas(cboEntidad.Text) & "'," & _
             "'" & g_intAño & "'," & _
             "'" & Str(pg.f_Val(txtValorAporte.Text)) & "'," & _
             "'" & Str(pg.f_Val(txtPorcentajeAporte.Text)) & "'," & _
             "'" & f_strComillas(txtCodigoPresupuesto.Text) & "'," & _
             "'" & f_strComillas(txtCuentaPresupuesto.Text) & "'," & _
             "'" & f_strComillas(txtCodigoDebitoCausacion.Text) & "'," & _
             "'" & f_strComillas(txtCuentaDebitoCausacion.Text) & "'," & _
             "'" & f_strComillas(txtCodigoCreditoCausacion.Text) & "'," & _
             "'" & f_strComillas(txtCuentaCreditoCausacion.Text) & "'," & _
             "'" & f_strComillas(txtCodigoBancoPago.Text) & "'," & _
             "'" & f_strComillas(txtCuentaBancoPago.Text) & "'," & _
             "'" & m_intIdeAportePatronal & "'," & _
             "'" & pg.ItemData(cboEntidad, cboEntidad.SelectedIndex) & "'," & _
             "'" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "'," & _
             "'" & pg.ItemData(cboSeccion) & "')", _
             cn, g_Tran)
      g_Tran.Commit()

    ElseIf g_blnEditando = True Then

      ' Year and the parent ide_patronal are not in the SET list, so an edit keeps the values
      ' stored at insert time.
      g_Tran = cn.BeginTransaction()
      f_intSQL("UPDATE nom_aporte_patronal_salud " & _
             "SET ide_seccion ='" & pg.ItemData(cboSeccion) & "', " & _
             "nom_patronal_salud ='" & f_strComillas(cboEntidad.Text) & "', " & _
             "val_patronal_salud ='" & Str(pg.f_Val(txtValorAporte.Text)) & "', " & _
             "por_patronal_salud ='" & Str(pg.f_Val(txtPorcentajeAporte.Text)) & "', " & _
             "cod_cuenta_presupuesto ='" & f_strComillas(txtCodigoPresupuesto.Text) & "', " & _
             "nom_cuenta_presupuesto ='" & f_strComillas(txtCuentaPresupuesto.Text) & "', " & _
             "cod_cuenta_debito_causacion ='" & f_strComillas(txtCodigoDebitoCausacion.Text) & "', " & _
             "nom_cuenta_debito_causacion ='" & f_strComillas(txtCuentaDebitoCausacion.Text) & "', " & _
             "cod_cuenta_credito_causacion ='" & f_strComillas(txtCodigoCreditoCausacion.Text) & "', " & _
             "nom_cuenta_credito_causacion ='" & f_strComillas(txtCuentaCreditoCausacion.Text) & "', " & _
             "cod_cuenta_banco_pago ='" & f_strComillas(txtCodigoBancoPago.Text) & "', " & _
             "nom_cuenta_banco_pago ='" & f_strComillas(txtCuentaBancoPago.Text) & "', " & _
             "cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
             "WHERE ide_patronal_salud ='" & frmAportePatronalSalud.dgvAportePatronal.Rows(frmAportePatronalSalud.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal_salud").Value & "'", _
             cn, g_Tran)
      g_Tran.Commit()

    End If

    ' Setting OK before closing tells a ShowDialog caller that a save happened; Cancel closes
    ' without setting it.
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()

  End Sub

  Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

    If f_blnDatosCorrectos() = False Then
      Exit Sub
    End If

    If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
      Exit Sub
    End If

    ' The handler is armed only after both checks, so the two message boxes run outside it.
    On Error GoTo L0

    Guardar_Aporte_Patronal()

' Execution reaches this label both after a normal save and after an error; only when
' pg.f_blnError returns True is the transaction undone.
L0:

    If pg.f_blnError("") = True Then
      DeshacerTransaccion(g_Tran)
    End If

  End Sub

  Private Sub frmAportePatronalSaludRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    ' The form disposes itself on close, so a closed instance is not reused.
    Me.Dispose()

  End Sub

  Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    ' Missing button images are ignored so the rest of Load still runs.
    On Error Resume Next
    btnAceptar.Image = My.Resources.Recursos.guardar16
    btnCancelar.Image = My.Resources.Recursos.cancelar16
    On Error GoTo 0

    On Error GoTo L0

    Dim dtAPNomina As DataTable

    ' If no 'SALUD' row exists, Rows(0) raises an error, control jumps to L0, and
    ' m_intIdeAportePatronal stays 0.
    dtAPNomina = f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE nom_patronal ='SALUD' ", g_strConexion)
    m_intIdeAportePatronal = dtAPNomina.Rows(0).Item("ide_patronal")
    m_strNombreAportePatronal = dtAPNomina.Rows(0).Item("nom_patronal")

    pg.dtCerrar(dtAPNomina)

    Exit Sub

L0:

    pg.f_blnError("")

  End Sub

  ''' <summary>
  ''' The combos are filled here, before Load runs, so they already hold their items when the form
  ''' is shown.
  ''' </summary>
  Public Sub New()

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
    LlenarObjeto("nom_entidad_aporte_salud", "nom_tercero", "ide_entidad", "", "nom_tercero", cboEntidad, g_strConexion, -1)
    LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

  End Sub

  Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

    Me.Close()

  End Sub

  Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click

    ' The uppercase tag goes into the shared g_strEnviar before the modal selector opens, because
    ' ShowDialog blocks this handler until the selector closes.
    g_strEnviar = UCase("Codigo Presupuesto Aporte Patronal Salud")
    frmSelCuePresupuesto.ShowDialog()
    txtCodigoDebitoCausacion.Focus()

  End Sub

  Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave

    ' Leave handlers chain focus through the code boxes: budget, debit, credit, bank, then Accept.
    txtCodigoDebitoCausacion.Focus()

  End Sub

  Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged

    On Error GoTo L0

    Dim dtPresupuesto As DataTable

    ' An emptied code box skips the lookup and leaves the previous account name in place.
    If txtCodigoPresupuesto.Text <> "" Then
      ' Accepts either the main code or its equivalent code, limited to the working year and to
      ' rows whose rec_mov is 'S'.
      dtPresupuesto = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE " & _
                                    "(cod_cue = '" & f_strComillas(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strComillas(txtCodigoPresupuesto.Text) & "') " & _
                                    "AND anno_pre ='" & Variables.g_intAño & "' AND rec_mov = 'S'", g_strConexion)
      ' Only a single match fills the name; zero matches, or a code matching two rows, clears it,
      ' and validation then blocks the save.
      If dtPresupuesto.Rows.Count = 1 Then
        txtCuentaPresupuesto.Text = dtPresupuesto.Rows(0).Item("nom_cue")
      Else
        txtCuentaPresupuesto.Text = ""
      End If
      pg.dtCerrar(dtPresupuesto)
    End If

    Exit Sub

L0:

    pg.f_blnError("")

  End Sub

  Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click

    g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Salud")
    frmSelCueContabilidad.ShowDialog()
    txtCodigoCreditoCausacion.Focus()

  End Sub

  Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click

    g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Salud")
    frmSelCueContabilidad.ShowDialog()
    txtCodigoBancoPago.Focus()

  End Sub

  Private Sub txtValorAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAporte.Leave

    ' Re-shows the value as a whole number with group separators, for example 1234567 becomes
    ' 1,234,567 under a culture that groups with commas.
    txtValorAporte.Text = Format(pg.f_Val(txtValorAporte.Text), "N0")

  End Sub

  Private Sub txtPorcentajeAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeAporte.Leave

    ' Shows four decimals, so 2.5 becomes 2.5000; the save step reads the text back through
    ' pg.f_Val.
    txtPorcentajeAporte.Text = Format(pg.f_Val(txtPorcentajeAporte.Text), "N4")

  End Sub

  Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave

    txtCodigoCreditoCausacion.Focus()

  End Sub

  Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

    On Error GoTo L0

    Dim dtNomina As DataTable

    If txtCodigoDebitoCausacion.Text <> "" Then
      ' Same lookup rule as the budget code, but against the contabilidad table and cod_cue only,
      ' without an equivalent code.
      dtNomina = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE " & _
                                "cod_cue = '" & f_strComillas(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", g_strConexion)
      If dtNomina.Rows.Count = 1 Then
        txtCuentaDebitoCausacion.Text = dtNomina.Rows(0).Item("nom_cue")
      Else
        txtCuentaDebitoCausacion.Text = ""
      End If
      pg.dtCerrar(dtNomina)
    End If

    Exit Sub

L0:

    pg.f_blnError("")

  End Sub

  Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave

    txtCodigoBancoPago.Focus()

  End Sub

  Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

    On Error GoTo L0

    Dim dtNomina As DataTable

    If txtCodigoCreditoCausacion.Text <> "" Then
      ' The credit code uses the same single-match rule; its name box stays empty until the code
      ' matches exactly one account.
      dtNomina = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE " & _
                                "cod_cue = '" & f_strComillas(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", g_strConexion)
      If dtNomina.Rows.Count = 1 Then
        txtCuentaCreditoCausacion.Text = dtNomina.Rows(0).Item("nom_cue")
      Else
        txtCuentaCreditoCausacion.Text = ""
      End If
      pg.dtCerrar(dtNomina)
    End If

    Exit Sub

L0:

    pg.f_blnError("")

  End Sub

  Private Sub cboDepende_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged

    ' Dependence item "1" enables only the fixed value and any other item enables only the
    ' percentage, which matches the rule in validation that exactly one of the two may be nonzero.
    If pg.ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
      pg.ActDes(txtPorcentajeAporte, False, Nothing, "Vacio", "Vacio")
      pg.ActDes(txtValorAporte, True, Nothing, "Vacio", "Vacio")
      txtValorAporte.Focus()
    Else
      pg.ActDes(txtPorcentajeAporte, True, Nothing, "Vacio", "Vacio")
      pg.ActDes(txtValorAporte, False, Nothing, "Vacio", "Vacio")
      txtPorcentajeAporte.Focus()
    End If

  End Sub

  Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click

    ' The bank account uses the accounting selector with its own tag, then focus moves straight to
    ' Accept.
    g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud")
    frmSelCueContabilidad.ShowDialog()
    btnAceptar.Focus()

  End Sub

  Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged

    On Error GoTo L0

    Dim dtNomina As DataTable

    If txtCodigoBancoPago.Text <> "" Then
      ' The bank code uses the same current-year accounting lookup as the debit and credit codes.
      dtNomina = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE " & _
                                "cod_cue = '" & f_strComillas(txtCodigoBancoPago.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", g_strConexion)
      If dtNomina.Rows.Count = 1 Then
        txtCuentaBancoPago.Text = dtNomina.Rows(0).Item("nom_cue")
      Else
        txtCuentaBancoPago.Text = ""
      End If
      pg.dtCerrar(dtNomina)
    End If

    Exit Sub

L0:

    pg.f_blnError("")

  End Sub

  Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave

    ' Leaving the bank code ends the focus chain on the Accept button.
    btnAceptar.Focus()

  End Sub

End Class
