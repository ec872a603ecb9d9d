''' <summary>
''' Dialog that creates or edits one row of nom_aporte_cesantias for a payroll section, with either
''' a fixed value or a percentage, four account codes and a third party. Each code box looks up its
''' account or third-party name as the user types, and clears that name unless exactly one row
''' matches; f_blnDatosCorrectos then refuses to save while any of those name boxes is empty.
''' btnAceptar validates, asks for confirmation, and calls Guardar_Aporte_Cesantias, which runs an
''' INSERT or an UPDATE inside g_Tran according to the shared flag g_blnEditando and then closes the
''' form. In edit mode the UPDATE takes its key from the current row of
''' frmAporteCesantias.dgvAporteCesantias, so that grid must have a selected row. Leave handlers and
''' selection buttons move focus through the fields in a fixed order ending at btnAceptar.
''' </summary>
Public Class frmAporteCesantiasRegistro


#Region "Declaración Variables Locales"

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '...' SQL literal, e.g. O'Neil
    ''' becomes O''Neil; every user text put into the queries below passes through here.
    ''' </summary>
    Private Function f_strEscaparSQL(ByVal strValor As String) As String

        Return Replace(strValor, "'", "''")

    End Function

    ''' <summary>
    ''' Checks run in order and only the first failure is reported and focused; the function result
    ''' stays False unless the final Else is reached.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
        ElseIf Trim(txtFondoCesantias.Text) = "" Then
            MsgBox("Debe ingresar el nombre del fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtFondoCesantias.Focus()
        ElseIf cboClaseFondoCesantias.Text = "" Then
            MsgBox("Debe seleccionar la clase de fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            cboClaseFondoCesantias.Focus()
        ElseIf pg.f_Val(txtValorFondoCesantias.Text) = 0 And pg.f_Val(txtPorcentajeFondoCesantias.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
        ElseIf pg.f_Val(txtValorFondoCesantias.Text) > 0 And pg.f_Val(txtPorcentajeFondoCesantias.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        ElseIf txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBancoPago.Focus()
        ElseIf txtNombre.Text = "" Then
            MsgBox("Debe ingresar un tercero para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtNombre.Focus()
        Else
            f_blnDatosCorrectos = True
        End If

    End Function

    Private Sub Guardar_Aporte_Cesantias()

        ' g_blnEditando decides between creating a row and updating the one selected in
        ' frmAporteCesantias.
        If g_blnEditando = False Then

            ' Duplicate rule for new rows: the same fund name may not appear twice within one
            ' section. On a match the method returns without starting a transaction or closing the
            ' form.
            If f_blnEncontrado("nom_aporte_cesantias", "nom_aporte_cesantias ='" & f_strEscaparSQL(txtFondoCesantias.Text) & "'" & _
                               " AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", "ide_aporte_cesantias", g_strConexion) = True Then

                MsgBox("El aporte de cesantias ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                txtFondoCesantias.Focus()
                Exit Sub
            End If

            ' Started before the INSERT so that f_strMaximoMas1 reads the next identifier with cn
            ' and g_Tran; if the INSERT fails, btnAceptar's handler gets g_Tran to roll back.
            g_Tran = cn.BeginTransaction

            ' The year column takes g_intAño at creation; the UPDATE below never changes it. Str
            ' writes numbers with a period as the decimal separator whatever the culture, plus a
            ' leading space for non-negative values, e.g. Str(2.5) gives " 2.5".
            f_intSQL("INSERT INTO nom_aporte_cesantias (ide_aporte_cesantias, nom_aporte_cesantias, " & _
                    "año_aporte_cesantias, val_aporte_cesantias, por_aporte_cesantias, cla_aporte_cesantias, " & _
                    "cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, " & _
                    "nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, " & _
                    "cod_cuenta_banco_pago, nom_cuenta_banco_pago, cod_tercero, nit_tercero, nom_tercero, " & _
                    "cod_depende, ide_seccion) " & _
                    "VALUES ('" & f_strMaximoMas1("nom_aporte_cesantias", "ide_aporte_cesantias", cn, g_Tran) & "','" & _
                    f_strEscaparSQL(txtFondoCesantias.Text) & "','" & g_intAño & "','" & Str(pg.f_Val(txtValorFondoCesantias.Text)) & "','" & _
                    Str(pg.f_Val(txtPorcentajeFondoCesantias.Text)) & "','" & f_strEscaparSQL(cboClaseFondoCesantias.Text) & "','" & _
                    f_strEscaparSQL(txtCodigoPresupuesto.Text) & "','" & f_strEscaparSQL(txtCuentaPresupuesto.Text) & "','" & _
                    f_strEscaparSQL(txtCodigoDebitoCausacion.Text) & "','" & f_strEscaparSQL(txtCuentaDebitoCausacion.Text) & "','" & _
                    f_strEscaparSQL(txtCodigoCreditoCausacion.Text) & "','" & f_strEscaparSQL(txtCuentaCreditoCausacion.Text) & "','" & _
                    f_strEscaparSQL(txtCodigoBancoPago.Text) & "','" & f_strEscaparSQL(txtCuentaBancoPago.Text) & "','" & _
                    f_strEscaparSQL(txtCodigo.Text) & "','" & f_strEscaparSQL(txtIdentificacion.Text) & "','" & f_strEscaparSQL(txtNombre.Text) & "','" & _
                    pg.ItemData(cboDepende) & "','" & pg.ItemData(cboSeccion) & "')", cn, g_Tran)

            g_Tran.Commit()

        ElseIf g_blnEditando = True Then

            g_Tran = cn.BeginTransaction

            ' No duplicate-name check is made on edit. Every field except the year is rewritten
            ' from the form, including ide_seccion.
            f_intSQL("UPDATE nom_aporte_cesantias SET ide_seccion ='" & pg.ItemData(cboSeccion) & "', " & _
                     "nom_aporte_cesantias ='" & f_strEscaparSQL(txtFondoCesantias.Text) & "', " & _
                     "val_aporte_cesantias ='" & Str(pg.f_Val(txtValorFondoCesantias.Text)) & "', " & _
                     "por_aporte_cesantias ='" & Str(pg.f_Val(txtPorcentajeFondoCesantias.Text)) & "', " & _
                     "cla_aporte_cesantias ='" & f_strEscaparSQL(cboClaseFondoCesantias.Text) & "', " & _
                     "cod_cuenta_presupuesto ='" & f_strEscaparSQL(txtCodigoPresupuesto.Text) & "', " & _
                     "nom_cuenta_presupuesto ='" & f_strEscaparSQL(txtCuentaPresupuesto.Text) & "', " & _
                     "cod_cuenta_debito_causacion ='" & f_strEscaparSQL(txtCodigoDebitoCausacion.Text) & "', " & _
                     "nom_cuenta_debito_causacion ='" & f_strEscaparSQL(txtCuentaDebitoCausacion.Text) & "', " & _
                     "cod_cuenta_credito_causacion ='" & f_strEscaparSQL(txtCodigoCreditoCausacion.Text) & "', " & _
                     "nom_cuenta_credito_causacion ='" & f_strEscaparSQL(txtCuentaCreditoCausacion.Text) & "', " & _
                     "cod_cuenta_banco_pago ='" & f_strEscaparSQL(txtCodigoBancoPago.Text) & "', " & _
                     "nom_cuenta_banco_pago ='" & f_strEscaparSQL(txtCuentaBancoPago.Text) & "', " & _
                     "cod_tercero ='" & f_strEscaparSQL(txtCodigo.Text) & "', " & _
                     "nit_tercero ='" & f_strEscaparSQL(txtIdentificacion.Text) & "', " & _
                     "nom_tercero ='" & f_strEscaparSQL(txtNombre.Text) & "', " & _
                     "cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                     "WHERE ide_aporte_cesantias ='" & frmAporteCesantias.dgvAporteCesantias.Rows(frmAporteCesantias.dgvAporteCesantias.CurrentRow.Index).Cells("ide_aporte_cesantias").Value & _
                     "'", cn, g_Tran)

            g_Tran.Commit()

        End If

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()

    End Sub

#End Region

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        ' Validation and the confirmation question both come before On Error is armed, so a
        ' rejection or a No simply leaves the dialog open with nothing written.
        If f_blnDatosCorrectos() = False Then : Exit Sub : End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then : Exit Sub : End If

        ' From here any runtime error in the save jumps to L0 instead of propagating to the
        ' caller.
        On Error GoTo L0

        Call Guardar_Aporte_Cesantias()

        Me.DialogResult = DialogResult.OK : Exit Sub
' DeshacerTransaccion(g_Tran) is called only when pg.f_blnError("") returns True.
L0:     If pg.f_blnError("") Then : DeshacerTransaccion(g_Tran) : End If

    End Sub

    Private Sub frmAporteCesantiasRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Images are loaded under Resume Next so a missing resource leaves the buttons without
        ' images rather than stopping the load; GoTo 0 turns normal error handling back on.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Both combos are filled right after InitializeComponent, so they already hold their items
    ''' when whoever opens this form sets the fields for an edit.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        'Llenar Objetos Contenedores
        Call LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        Call LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click

        ' The uppercase tag is placed in g_strEnviar before the modal dialog opens, so it is
        ' already set while frmSelCuePresupuesto runs; afterwards focus moves to the next code box
        ' in the fill order.
        g_strEnviar = UCase("Codigo Presupuesto Aporte Cesantias")
        frmSelCuePresupuesto.ShowDialog() : txtCodigoDebitoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Leave handlers chain focus presupuesto, débito, crédito, banco, identificación, then
    ''' btnAceptar, the same order the selection buttons follow.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave

        txtCodigoDebitoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Runs on every change, including each keystroke, so intermediate text is looked up too and
    ''' the name box is filled or cleared after each character.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged

        On Error GoTo L0

        If txtCodigoPresupuesto.Text = "" Then : Exit Sub : End If

        Dim dtTabla As DataTable

        ' A budget account matches on either cod_cue or cod_equivalente, only for the working year
        ' g_intAño and only where rec_mov = 'S'.
        dtTabla = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov " & _
                                "FROM presupuesto WHERE (cod_cue = '" & f_strEscaparSQL(txtCodigoPresupuesto.Text) & "' OR " & _
                                "cod_equivalente = '" & f_strEscaparSQL(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "'" & _
                                " AND rec_mov = 'S'", g_strConexion)

        ' Exactly one row is required; no match or several matches (e.g. one account's cod_cue
        ' equal to another's cod_equivalente) clears the name, which later blocks the save.
        If dtTabla.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtTabla.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        pg.dtCerrar(dtTabla) : Exit Sub
' Lookup errors go to the same handler pattern as the save.
L0:     If pg.f_blnError("") Then : DeshacerTransaccion(g_Tran) : End If

    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click

        g_strEnviar = UCase("Codigo Debito Causacion Aporte Cesantias")
        frmSelCueContabilidad.ShowDialog() : txtCodigoCreditoCausacion.Focus()

    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click

        g_strEnviar = UCase("Codigo Credito Causacion Aporte Cesantias")
        frmSelCueContabilidad.ShowDialog() : txtCodigoBancoPago.Focus()

    End Sub

    Private Sub txtValorFondoCesantias_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorFondoCesantias.Leave

        ' Reformats with "N0" on leaving, in the current culture, e.g. 1234567 becomes "1,234,567"
        ' where the comma is the group separator.
        txtValorFondoCesantias.Text = Format(pg.f_Val(txtValorFondoCesantias.Text), "N0")

    End Sub

    Private Sub txtPorcentajeFondoCesantias_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeFondoCesantias.Leave

        ' Percentage is shown with four decimals, e.g. 3 becomes "3.0000" where the period is the
        ' decimal separator.
        txtPorcentajeFondoCesantias.Text = Format(pg.f_Val(txtPorcentajeFondoCesantias.Text), "N4")

    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave

        txtCodigoCreditoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Same lookup pattern as the budget code, but accounting accounts match on cod_cue only,
    ''' filtered by anno_con and rec_mov = 'S'.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo L0

        If txtCodigoDebitoCausacion.Text = "" Then : Exit Sub : End If

        Dim dtTabla As DataTable

        dtTabla = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov " & _
                                "FROM contabilidad WHERE cod_cue = '" & f_strEscaparSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "'" & _
                                " AND rec_mov = 'S'", g_strConexion)

        If dtTabla.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtTabla.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If

        pg.dtCerrar(dtTabla) : Exit Sub
L0:     If pg.f_blnError("") Then : DeshacerTransaccion(g_Tran) : End If

    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave

        txtCodigoBancoPago.Focus()

    End Sub

    ''' <summary>
    ''' Identical to the debit lookup except for the boxes it reads and fills.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo L0

        If txtCodigoCreditoCausacion.Text = "" Then : Exit Sub : End If

        Dim dtTabla As DataTable

        dtTabla = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov " & _
                                "FROM contabilidad WHERE cod_cue = '" & f_strEscaparSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "'" & _
                                " AND rec_mov = 'S'", g_strConexion)

        If dtTabla.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtTabla.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If

        pg.dtCerrar(dtTabla) : Exit Sub
L0:     If pg.f_blnError("") Then : DeshacerTransaccion(g_Tran) : End If

    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged

        ' A Depende item whose ItemData is "1" selects the value mode (True for the value box,
        ' False for the percentage box); any other item selects the percentage mode, matching the
        ' one-or-the-other rule in f_blnDatosCorrectos.
        If pg.ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            pg.ActDes(txtPorcentajeFondoCesantias, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorFondoCesantias, True, Nothing, "Vacio", "Vacio")
            txtValorFondoCesantias.Focus()
        Else
            pg.ActDes(txtPorcentajeFondoCesantias, True, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorFondoCesantias, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeFondoCesantias.Focus()
        End If

    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click

        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Cesantias")
        frmSelCueContabilidad.ShowDialog() : txtIdentificacion.Focus()

    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave

        txtIdentificacion.Focus()

    End Sub

    ''' <summary>
    ''' Same contabilidad lookup as the debit and credit codes, filling the bank payment account
    ''' name.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged

        On Error GoTo L0

        If txtCodigoBancoPago.Text = "" Then : Exit Sub : End If

        Dim dtTabla As DataTable

        dtTabla = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov " & _
                                "FROM contabilidad WHERE cod_cue = '" & f_strEscaparSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' " & _
                                "AND rec_mov = 'S'", g_strConexion)

        If dtTabla.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = dtTabla.Rows(0).Item("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If

        pg.dtCerrar(dtTabla) : Exit Sub
L0:     If pg.f_blnError("") Then : DeshacerTransaccion(g_Tran) : End If

    End Sub

    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click

        ' After the third-party dialog returns, focus goes straight to btnAceptar because the
        ' third party is the last field.
        g_strEnviar = UCase("Codigo Tercero Cesantias")
        frmSelTercero.ShowDialog() : btnAceptar.Focus()

    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave

        btnAceptar.Focus()

    End Sub

    ''' <summary>
    ''' No error handler here, so a failure in this lookup is not routed to pg.f_blnError.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged

        Dim dtTabla As DataTable

        ' Third parties are matched only by nit_ter, with no year filter.
        dtTabla = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strEscaparSQL(txtIdentificacion.Text) & "'", g_strConexion)

        ' Name and code are filled or cleared together, so txtCodigo is never left holding the
        ' code of a previous match.
        If dtTabla.Rows.Count = 1 Then
            txtNombre.Text = dtTabla.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtTabla.Rows(0).Item("cod_ter")
        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtTabla)

    End Sub

End Class
