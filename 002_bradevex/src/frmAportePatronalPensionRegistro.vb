' Lets the user register or edit one employer pension contribution row in
' nom_aporte_patronal_pension, then closes with DialogResult OK. The constructor fills the three
' combos and frm_Load reads the PENSION row of nom_aporte_patronal into m_intIdeAportePatronal.
' Typing a code fires a lookup that fills or clears the matching account-name box; the selector
' buttons and Leave handlers move focus along presupuesto, débito, crédito, banco and then
' btnAceptar. btnAceptar validates with f_blnDatosCorrectos, asks for confirmation and calls
' Guardar_Aporte_Patronal. That method inserts or updates inside g_Tran depending on
' g_blnEditando, and an edit reads its key from the current row of
' frmAportePatronalPension.dgvAportePatronal.
Partial Public Class frmAportePatronalPensionRegistro

#Region "Variables"
    ''' <summary>
    ''' Set in frm_Load from ide_patronal of the PENSION row and written to ide_patronal on insert;
    ''' it stays 0 if that lookup fails.
    ''' </summary>
    Dim m_intIdeAportePatronal As Integer
    Dim m_strNombreAportePatronal As String
#End Region

#Region "Funciones y Procedimientos Privados"
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; for example a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run in order and only the first failure is reported and focused; when any branch
    ''' shows a message the function ends without a Return and yields False, so True comes only from
    ''' the final Else.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
        ElseIf cboEntidad.Text = "" Then
            MsgBox("Debe seleccionar la entidad de pensión.", MsgBoxStyle.Information, g_strApp)
            cboEntidad.Focus()
        ElseIf pg.f_Val(txtValorAporte.Text) = 0 And pg.f_Val(txtPorcentajeAporte.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", MsgBoxStyle.Information, g_strApp)
            txtValorAporte.Focus()
        ElseIf pg.f_Val(txtValorAporte.Text) > 0 And pg.f_Val(txtPorcentajeAporte.Text) > 0 Then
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
    ''' g_blnEditando picks insert or update; both write inside g_Tran and commit, and any error
    ''' propagates to btnAceptar_Click, which decides on the rollback.
    ''' </summary>
    Private Sub Guardar_Aporte_Patronal()
        Select Case g_blnEditando
            Case False 'Entonces estoy insertando
                ' Duplicate key is entity name plus section plus year; on a match the method exits
                ' before BeginTransaction, so g_Tran is not touched and the form stays open.
                If SqlS.f_blnEncontrado("nom_aporte_patronal_pension", "nom_patronal_pension ='" & f_strTextoSQL(cboEntidad.Text) & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & _
                                        "' AND " & "año_patronal_pension = " & g_intAño, "ide_patronal_pension", g_strConexion) Then
                    MsgBox("El aporte patronal ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    cboEntidad.Focus()
                    Exit Sub
                Else

                    g_Tran = cn.BeginTransaction

                    ' The new id comes from f_strMaximoMas1 run on cn inside g_Tran, the same
                    ' connection and transaction as the insert. Str formats numbers with a period
                    ' as decimal separator whatever the culture, so 2.5 is written as " 2.5".
                    SqlS.f_intSQL("INSERT INTO nom_aporte_patronal_pension " & _
                                  "(ide_patronal_pension, nom_patronal_pension, año_patronal_pension, val_patronal_pension, por_patronal_pension, " & _
                                   "cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " & _
                                   "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, ide_patronal, " & _
                                   "ide_entidad, cod_depende, ide_seccion) " & _
                                  "VALUES ('" & SqlS.f_strMaximoMas1("nom_aporte_patronal_pension", "ide_patronal_pension", cn, g_Tran) & "','" & _
                                                f_strTextoSQL(cboEntidad.Text) & "','" & _
                                                g_intAño & "','" & _
                                                Str(pg.f_Val(txtValorAporte.Text)) & "','" & _
                                                Str(pg.f_Val(txtPorcentajeAporte.Text)) & "','" & _
                                                f_strTextoSQL(txtCodigoPresupuesto.Text) & "','" & f_strTextoSQL(txtCuentaPresupuesto.Text) & "','" & _
                                                f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "','" & f_strTextoSQL(txtCuentaDebitoCausacion.Text) & "','" & _
                                                f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "','" & f_strTextoSQL(txtCuentaCreditoCausacion.Text) & "','" & _
                                                f_strTextoSQL(txtCodigoBancoPago.Text) & "','" & f_strTextoSQL(txtCuentaBancoPago.Text) & "','" & _
                                                m_intIdeAportePatronal & "','" & _
                                                pg.ItemData(cboEntidad, cboEntidad.SelectedIndex) & "','" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "','" & pg.ItemData(cboSeccion) & "')", cn, g_Tran)
                    g_Tran.Commit()
                End If
            Case True 'Entonces estoy editando
                g_Tran = cn.BeginTransaction

                ' The row is chosen by ide_patronal_pension of the grid's current row on
                ' frmAportePatronalPension, so that grid must still have a current row. This
                ' update does not set año_patronal_pension, ide_entidad or ide_patronal.
                SqlS.f_intSQL("UPDATE nom_aporte_patronal_pension SET ide_seccion ='" & pg.ItemData(cboSeccion) & "', " & _
                                                                "nom_patronal_pension ='" & f_strTextoSQL(cboEntidad.Text) & "', " & _
                                                                "val_patronal_pension ='" & Str(pg.f_Val(txtValorAporte.Text)) & "', " & _
                                                                "por_patronal_pension ='" & Str(pg.f_Val(txtPorcentajeAporte.Text)) & "', " & _
                                                                "cod_cuenta_presupuesto ='" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "', " & _
                                                                "nom_cuenta_presupuesto ='" & f_strTextoSQL(txtCuentaPresupuesto.Text) & "', " & _
                                                                "cod_cuenta_debito_causacion ='" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "', " & _
                                                                "nom_cuenta_debito_causacion ='" & f_strTextoSQL(txtCuentaDebitoCausacion.Text) & "', " & _
                                                                "cod_cuenta_credito_causacion ='" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "', " & _
                                                                "nom_cuenta_credito_causacion ='" & f_strTextoSQL(txtCuentaCreditoCausacion.Text) & "', " & _
                                                                "cod_cuenta_banco_pago ='" & f_strTextoSQL(txtCodigoBancoPago.Text) & "', " & _
                                                                "nom_cuenta_banco_pago ='" & f_strTextoSQL(txtCuentaBancoPago.Text) & "', " & _
                                                                "cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                                "WHERE ide_patronal_pension ='" & frmAportePatronalPension.dgvAportePatronal.Rows(frmAportePatronalPension.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal_pension").Value & "'", cn, g_Tran)
                g_Tran.Commit()

        End Select

        ' Reached only after a commit; the duplicate case returned earlier.
        Me.Close()
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Runs only when validation passes and the user answers Yes.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.Yes Then
                ' An error inside Guardar_Aporte_Patronal jumps to the label below; on success
                ' control also falls through to it, so pg.f_blnError is called on both paths and
                ' its result alone decides whether DeshacerTransaccion runs on g_Tran.
                On Error GoTo Err_btnAceptar
                Guardar_Aporte_Patronal()

Err_btnAceptar:
                If pg.f_blnError Then
                    SqlS.DeshacerTransaccion(g_Tran)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposes the instance as soon as it closes.
    ''' </summary>
    Private Sub frmAportePatronalPensionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after the constructor has filled the combos.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dtTabla As DataTable

        ' Missing button images are ignored so the data load below still runs.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

        On Error GoTo Err_frmAportePatronalPensionRegistro_Load

        ' Takes the first row found; if no PENSION row exists, Rows(0) raises, control jumps to
        ' the handler and m_intIdeAportePatronal stays 0.
        dtTabla = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE nom_patronal ='PENSION' ", g_strConexion)
        m_intIdeAportePatronal = dtTabla.Rows(0).Item("ide_patronal")
        m_strNombreAportePatronal = dtTabla.Rows(0).Item("nom_patronal")
        pg.dtCerrar(dtTabla)
        Exit Sub

Err_frmAportePatronalPensionRegistro_Load:
        pg.f_blnError()
    End Sub
#End Region

    ''' <summary>
    ''' The three combos are filled here, before frm_Load, from nom_auxilio_deduccion_depende,
    ''' nom_entidad_aporte_pension and nom_nomina_seccion.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_entidad_aporte_pension", "nom_tercero", "ide_entidad", "", "nom_tercero", cboEntidad, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' g_strEnviar is set before ShowDialog so frmSelCuePresupuesto can read it; after the modal
    ''' dialog returns, focus moves to the débito code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte Patronal Pension")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leave handlers chain focus presupuesto, débito, crédito, banco, btnAceptar.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Matches the typed code against cod_cue or cod_equivalente for year g_intAño, restricted to
    ''' rec_mov = 'S'. Exactly one row fills txtCuentaPresupuesto; zero rows or several, for example
    ''' a code equal to one row's cod_cue and another's cod_equivalente, clear it, which later fails
    ''' validation. An empty code exits early and leaves the old name in place.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        Dim dtTablaLugarPago As DataTable

        On Error GoTo Err_txtCodigoPresupuesto_TextChanged
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        dtTablaLugarPago = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov" & _
                             " FROM presupuesto" & _
                             " WHERE (cod_cue = '" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtTablaLugarPago.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtTablaLugarPago.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        pg.dtCerrar(dtTablaLugarPago)
        Exit Sub

Err_txtCodigoPresupuesto_TextChanged:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Same hand-off as the presupuesto button, with a different g_strEnviar tag and
    ''' frmSelCueContabilidad; focus then moves to the crédito code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Pension")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' As the débito button, but tagged for the crédito account; focus then moves to the banco
    ''' code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Pension")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    ''' <summary>
    ''' Reformats as a whole number with grouping; N0 rounds, so 1234.6 shows as 1,235 in an en-US
    ''' culture.
    ''' </summary>
    Private Sub txtValorAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAporte.Leave
        txtValorAporte.Text = Format(pg.f_Val(txtValorAporte.Text), "N0")
    End Sub

    ''' <summary>
    ''' Shows four decimals; 2.5 becomes 2.5000.
    ''' </summary>
    Private Sub txtPorcentajeAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeAporte.Leave
        txtPorcentajeAporte.Text = Format(pg.f_Val(txtPorcentajeAporte.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Unlike the presupuesto lookup this matches cod_cue only, for year anno_con = g_intAño and
    ''' rec_mov = 'S'; exactly one row fills the débito name, otherwise it is cleared.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dtTablaCuentaContabilidad As DataTable

        On Error GoTo Err_txtCodigoDebitoCausacion_TextChanged
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        dtTablaCuentaContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov" & _
                             " FROM contabilidad" & _
                             " WHERE cod_cue = '" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtTablaCuentaContabilidad.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtTablaCuentaContabilidad.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        pg.dtCerrar(dtTablaCuentaContabilidad)
        Exit Sub

Err_txtCodigoDebitoCausacion_TextChanged:
        pg.f_blnError()
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub

    ''' <summary>
    ''' Same single-row rule as the débito lookup, filling or clearing txtCuentaCreditoCausacion.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dtTablaCuentaContabilidad As DataTable

        On Error GoTo Err_txtCodigoCreditoCausacion_TextChanged
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        dtTablaCuentaContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov" & _
                             " FROM contabilidad" & _
                             " WHERE cod_cue = '" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtTablaCuentaContabilidad.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtTablaCuentaContabilidad.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        pg.dtCerrar(dtTablaCuentaContabilidad)

        Exit Sub

Err_txtCodigoCreditoCausacion_TextChanged:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Item data "1" enables txtValorAporte and disables txtPorcentajeAporte; every other value
    ''' does the reverse. Either way only one box is left for input, which matches the
    ''' value-or-percentage rule in f_blnDatosCorrectos.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        Select Case pg.ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1" 'Valor.
                pg.ActDes(txtPorcentajeAporte, False, Nothing, "Vacio", "Vacio")
                pg.ActDes(txtValorAporte, True, Nothing, "Vacio", "Vacio")
                txtValorAporte.Focus()
            Case Else
                pg.ActDes(txtPorcentajeAporte, True, Nothing, "Vacio", "Vacio")
                pg.ActDes(txtValorAporte, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeAporte.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Last account selector; focus goes straight to btnAceptar once the dialog closes.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Same single-row contabilidad lookup, filling or clearing txtCuentaBancoPago.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged
        Dim dtTablaCuentaContabilidad As DataTable

        On Error GoTo Err_txtCodigoBancoPago_TextChanged
        If txtCodigoBancoPago.Text = "" Then Exit Sub
        dtTablaCuentaContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov" & _
                             " FROM contabilidad" & _
                             " WHERE cod_cue = '" & f_strTextoSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtTablaCuentaContabilidad.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = dtTablaCuentaContabilidad.Rows(0).Item("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If
        pg.dtCerrar(dtTablaCuentaContabilidad)
        Exit Sub

Err_txtCodigoBancoPago_TextChanged:
        pg.f_blnError()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave
        btnAceptar.Focus()
    End Sub
End Class
