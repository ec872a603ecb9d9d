''' <summary>
''' Captures or edits one employer pension contribution for the current year (g_intAño): payroll
''' section, pension entity, either a fixed value or a percentage, and the budget, causation debit,
''' causation credit and bank payment accounts in local and NIIF versions. The constructor fills the
''' three combo boxes, and Load reads the PENSION row of nom_aporte_patronal, whose id is stored
''' with every new record. Typing or picking an account code fires a TextChanged lookup that fills
''' the account name. A local code's lookup also writes the NIIF code, which in turn fires the NIIF
''' lookup. Accept runs f_blnDatosCorrectos, asks for confirmation, then Guardar_Aporte_Patronal
''' updates or inserts inside a transaction on cn held in g_Tran, and closes the form when it
''' succeeds.
''' </summary>
Public Class frmAportePatronalPensionRegistro
#Region "Variables generales"
    ''' <summary>
    ''' Id of the PENSION row of nom_aporte_patronal, set in Load and written as ide_patronal on
    ''' insert. If Load finds no row, Rows(0) raises, the error handler runs and the field keeps its
    ''' default of 0.
    ''' </summary>
    Private m_intIdeAportePatronal As Integer
    ''' <summary>
    ''' nom_patronal of the same row that Load reads m_intIdeAportePatronal from.
    ''' </summary>
    Private m_strNombreAportePatronal As String
    ''' <summary>
    ''' Becomes True only after either save branch commits. The duplicate check's early exit leaves
    ''' it False, and btnAceptar_Click reads it to decide the DialogResult.
    ''' </summary>
    Private m_blnGuardado As Boolean
#End Region
#Region "Funciones"
    ''' <summary>
    ''' Stops at the first failed check, shows its message, focuses the control to fix and returns
    ''' False, the function's default. It returns True only when every check passes. NIIF accounts
    ''' and cboDepende are not checked.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
        ElseIf cboEntidad.Text = "" Then
            MsgBox("Debe seleccionar la entidad de pensión.", MsgBoxStyle.Information, g_strApp)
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
            f_blnDatosCorrectos = True
        End If

    End Function
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '...' literal in the SQL built here;
    ''' for example, D'Agua becomes D''Agua.
    ''' </summary>
    Private Function f_strTextoSql(ByVal strValor As String) As String

        Return Replace(strValor, "'", "''")

    End Function
    ''' <summary>
    ''' Neither branch handles its own errors. A failure inside the transaction propagates to
    ''' btnAceptar_Click, whose handler rolls g_Tran back. The form closes only when a branch
    ''' completes.
    ''' </summary>
    Private Sub Guardar_Aporte_Patronal()

        Select Case g_blnEditando
            Case True

                ' The update runs on the shared connection cn in a transaction kept in the global
                ' g_Tran, so the caller's handler can roll it back.
                g_Tran = cn.BeginTransaction

                ' Numbers go through Str, which always uses a period as decimal separator and adds
                ' a leading space to non-negative values; for example, 12.5 is written as " 12.5".
                ' The row to update is the current row of the grid in frmAportePatronalPension, so
                ' that form must have a current row. Year, ide_patronal and ide_entidad are not in
                ' the SET list and keep their stored values.
                SqlS.f_intSQL("UPDATE nom_aporte_patronal_pension SET ide_seccion ='" & ItemData(cboSeccion) & "', nom_patronal_pension ='" & f_strTextoSql(cboEntidad.Text) & "', " & _
                                "val_patronal_pension ='" & Str(f_Val(txtValorAporte.Text)) & "', por_patronal_pension ='" & Str(f_Val(txtPorcentajeAporte.Text)) & "', " & _
                                "cod_cuenta_presupuesto ='" & f_strTextoSql(txtCodigoPresupuesto.Text) & "', nom_cuenta_presupuesto ='" & f_strTextoSql(txtCuentaPresupuesto.Text) & "', " & _
                                "cod_cuenta_debito_causacion ='" & f_strTextoSql(txtCodigoDebitoCausacion.Text) & "', nom_cuenta_debito_causacion ='" & f_strTextoSql(txtCuentaDebitoCausacion.Text) & "', " & _
                                "cod_cuenta_credito_causacion ='" & f_strTextoSql(txtCodigoCreditoCausacion.Text) & "', nom_cuenta_credito_causacion ='" & f_strTextoSql(txtCuentaCreditoCausacion.Text) & "', " & _
                                "cod_cuenta_banco_pago ='" & f_strTextoSql(txtCodigoBancoPago.Text) & "', nom_cuenta_banco_pago ='" & f_strTextoSql(txtCuentaBancoPago.Text) & "', " & _
                                "cod_cuenta_debito_causacion_niif ='" & f_strTextoSql(txtCodigoDebitoCausacionniif.Text) & "', nom_cuenta_debito_causacion_niif ='" & f_strTextoSql(txtCuentaDebitoCausacionniif.Text) & "', " & _
                                "cod_cuenta_credito_causacion_niif ='" & f_strTextoSql(txtCodigoCreditoCausacionniif.Text) & "', nom_cuenta_credito_causacion_niif ='" & f_strTextoSql(txtCuentaCreditoCausacionniif.Text) & "', " & _
                                "cod_cuenta_banco_pago_niif ='" & f_strTextoSql(txtCodigoBancoPagoniif.Text) & "', nom_cuenta_banco_pago_niif ='" & f_strTextoSql(txtCuentaBancoPagoniif.Text) & "', " & _
                                "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' WHERE ide_patronal_pension ='" & frmAportePatronalPension.dgvAportePatronal.Item("ide_patronal_pension", frmAportePatronalPension.dgvAportePatronal.CurrentRow.Index).Value & "'", cn, g_Tran)

                ' Commit is reached only if the UPDATE raised no error; otherwise control is
                ' already in the caller's handler.
                g_Tran.Commit()

            Case False

                ' Duplicates are matched by entity name, section and current year through
                ' g_strConexion, before any transaction is opened, so this exit needs no rollback
                ' and leaves the form open.
                If SqlS.f_blnEncontrado("nom_aporte_patronal_pension", "nom_patronal_pension ='" & f_strTextoSql(cboEntidad.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND año_patronal_pension = " & g_intAño, "ide_patronal_pension", g_strConexion) = True Then
                    MsgBox("El aporte patronal ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    cboEntidad.Focus()
                    Exit Sub
                End If

                ' The transaction opens only after the duplicate check passes.
                g_Tran = cn.BeginTransaction

                ' The new key comes from SqlS.f_strMaximoMas1 over ide_patronal_pension, called
                ' with cn and g_Tran so it runs inside this transaction. The entity's combo text
                ' goes to nom_patronal_pension and its item data to ide_entidad.
                SqlS.f_intSQL("INSERT INTO nom_aporte_patronal_pension (ide_patronal_pension, nom_patronal_pension, año_patronal_pension, " & _
                              "val_patronal_pension, por_patronal_pension, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, " & _
                              "nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, " & _
                              "cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, " & _
                              "cod_cuenta_banco_pago_niif, nom_cuenta_banco_pago_niif, ide_patronal, ide_entidad, cod_depende, ide_seccion) " & _
                              "VALUES ('" & SqlS.f_strMaximoMas1("nom_aporte_patronal_pension", "ide_patronal_pension", cn, g_Tran) & "','" & f_strTextoSql(cboEntidad.Text) & "','" & CStr(g_intAño) & "','" & Str(f_Val(txtValorAporte.Text)) & "','" & Str(f_Val(txtPorcentajeAporte.Text)) & "','" & f_strTextoSql(txtCodigoPresupuesto.Text) & "','" & f_strTextoSql(txtCuentaPresupuesto.Text) & "','" & f_strTextoSql(txtCodigoDebitoCausacion.Text) & "','" & f_strTextoSql(txtCuentaDebitoCausacion.Text) & "','" & f_strTextoSql(txtCodigoCreditoCausacion.Text) & "','" & f_strTextoSql(txtCuentaCreditoCausacion.Text) & "','" & f_strTextoSql(txtCodigoBancoPago.Text) & "','" & f_strTextoSql(txtCuentaBancoPago.Text) & "','" & f_strTextoSql(txtCodigoDebitoCausacionniif.Text) & "','" & f_strTextoSql(txtCuentaDebitoCausacionniif.Text) & "','" & f_strTextoSql(txtCodigoCreditoCausacionniif.Text) & "','" & f_strTextoSql(txtCuentaCreditoCausacionniif.Text) & "','" & f_strTextoSql(txtCodigoBancoPagoniif.Text) & "','" & f_strTextoSql(txtCuentaBancoPagoniif.Text) & "','" & m_intIdeAportePatronal & "','" & ItemData(cboEntidad, cboEntidad.SelectedIndex) & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) & "','" & ItemData(cboSeccion) & "')", cn, g_Tran)

                g_Tran.Commit()

        End Select

        ' Set before Close so that btnAceptar_Click can still read it after this method returns.
        m_blnGuardado = True
        ' Closing raises FormClosed, which disposes the form.
        Me.Close()

    End Sub
#End Region
#Region "Eventos"
    ''' <summary>
    ''' Choosing No on the confirmation does nothing and leaves the form open. The On Error only
    ''' covers the save path.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
                'Salir sin hacer nada
            Else
                On Error GoTo Problema
                ' Any error raised while saving jumps straight to Problema and skips the
                ' DialogResult line.
                Guardar_Aporte_Patronal()
                ' DialogResult is OK only after a committed save; a duplicate exit leaves it
                ' unset.
                If m_blnGuardado Then Me.DialogResult = Windows.Forms.DialogResult.OK
' Control reaches this label both after a normal save and after an error, so f_blnError decides
' whether g_Tran is rolled back.
Problema:
                If f_blnError("") = True Then
                    SqlS.DeshacerTransaccion(g_Tran)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Disposing on close means this instance cannot be shown again once it closes.
    ''' </summary>
    Private Sub frmAportePatronalPensionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Load enables or disables the NIIF controls, sets button images, and reads the PENSION
    ''' contribution row. Each part has its own error handler.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With g_strNormaniif equal to "N", the NIIF code boxes and the NIIF
        ' pickers are turned off. The local-account lookups still fill them.
        If g_strNormaniif = "N" Then
            ActDes(txtCodigoCreditoCausacionniif, False)
            ActDes(txtCodigoDebitoCausacionniif, False)
            ActDes(txtCodigoBancoPagoniif, False)
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
            btnSeleccionarCuentaniif.Enabled = False
        End If

        ' A failure to load the images goes to Controlado. On Error GoTo 0 then ends that handler
        ' before the query part.
        On Error GoTo Controlado
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

        Dim dt As DataTable

        On Error GoTo Problema
        ' If several rows are named PENSION, the first one is used; with none, Rows(0) raises and
        ' goes to Problema.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE nom_patronal ='PENSION' ", g_strConexion)

        m_intIdeAportePatronal = dt.Rows(0)("ide_patronal")
        m_strNombreAportePatronal = dt.Rows(0)("nom_patronal")

        dtCerrar(dt)

        Exit Sub
' Problema and AvisoaSimio share one report and exit, so the Controlado report below is not
' reached from here.
Problema:
AvisoaSimio:
        f_blnError("Llenando tablas.")
        Exit Sub
' Reached only from a failure while setting the button images.
Controlado:
AvisoaUsuario:
        f_blnError("Cargando formulario.")
    End Sub

#End Region

    ''' <summary>
    ''' The combo boxes are filled here, before Load runs, so their items exist when the form first
    ''' shows.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        ' The entity combo's text is what is saved and checked for duplicates, while its item data
        ' is stored as ide_entidad.
        SqlS.LlenarObjeto("nom_entidad_aporte_pension", "nom_tercero", "ide_entidad", "", "nom_tercero", cboEntidad, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    ''' <summary>
    ''' Closing here leaves m_blnGuardado False and sets no DialogResult.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' g_strEnviar tells the shared selection form which field its choice is meant for. Focus then
    ''' moves to the debit code whatever was picked.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click

        g_strEnviar = UCase("Codigo Presupuesto Aporte Patronal Pension")

        frmSelCuePresupuesto.ShowDialog()

        txtCodigoDebitoCausacion.Focus()

    End Sub
    ''' <summary>
    ''' Leaving each code box hops to the next one, giving a fixed order: budget, debit, credit,
    ''' bank, then Aceptar.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave

        txtCodigoDebitoCausacion.Focus()

    End Sub
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged

        Dim dtCodigoPresupuesto As DataTable

        On Error GoTo Problema
        ' An emptied code clears the account name and returns before the lookup.
        If txtCodigoPresupuesto.Text = "" Then txtCuentaPresupuesto.Text = "" : Exit Sub
        ' The code may match either cod_cue or cod_equivalente. Only accounts for the current year
        ' with rec_mov = 'S' count.
        dtCodigoPresupuesto = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strTextoSql(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strTextoSql(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & CStr(g_intAño) & "' AND rec_mov = 'S'", g_strConexion)

        ' Only an exact single match fills the name. Zero rows, or two rows where one matches by
        ' cod_cue and another by cod_equivalente, clear it, and validation then rejects the save.
        If dtCodigoPresupuesto.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtCodigoPresupuesto.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        dtCerrar(dtCodigoPresupuesto)

        Exit Sub
' Problema and AvisoaSimio share the report; the remaining labels just end the sub.
Problema:
AvisoaSimio:
        f_blnError("Buscando codigo presupuestal.")
Controlado:
AvisoaUsuario:
    End Sub
    ''' <summary>
    ''' The current code is passed through m_strCodigo so the selection form can start from it.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click

        g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Pension")

        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text

        frmSelCueContabilidad.ShowDialog()

        txtCodigoCreditoCausacion.Focus()

    End Sub
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click

        g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Pension")

        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text

        frmSelCueContabilidad.ShowDialog()

        txtCodigoBancoPago.Focus()

    End Sub
    ''' <summary>
    ''' N0 rounds to a whole number with the current culture's group separator; for example,
    ''' 1234567.6 becomes 1,234,568. Because f_Val reads this text again at save time, the rounded
    ''' value is what gets stored.
    ''' </summary>
    Private Sub txtValorAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAporte.Leave

        txtValorAporte.Text = Format(f_Val(txtValorAporte.Text), "N0")

    End Sub
    ''' <summary>
    ''' N4 keeps four decimals; for example, 12.5 becomes 12.5000.
    ''' </summary>
    Private Sub txtPorcentajeAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeAporte.Leave

        txtPorcentajeAporte.Text = Format(f_Val(txtPorcentajeAporte.Text), "N4")

    End Sub
    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave

        txtCodigoCreditoCausacion.Focus()

    End Sub
    ''' <summary>
    ''' Clearing the code also clears the local name and both NIIF fields, keeping the four boxes
    ''' consistent.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo Problema

        If txtCodigoDebitoCausacion.Text = "" Then txtCuentaDebitoCausacion.Text = "" : txtCodigoDebitoCausacionniif.Text = "" : txtCuentaDebitoCausacionniif.Text = "" : Exit Sub

        ' From here on, lookup errors jump to Problema and are reported through f_blnError, as in
        ' the credit and bank handlers.
        On Error GoTo Problema
        'buscar cuenta contable
        Dim dtCodigoContable As DataTable
        ' Only traditional, movement-enabled accounts for the current year match (tradicional =
        ' 'S', rec_mov = 'S').
        dtCodigoContable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strTextoSql(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & CStr(g_intAño) & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtCodigoContable.Rows.Count = 1 Then
            ' Assigning the NIIF code fires txtCodigoDebitoCausacionniif_TextChanged, which looks
            ' up the NIIF name again. A null NIIF column cannot convert to text and jumps to
            ' Problema.
            txtCodigoDebitoCausacionniif.Text = dtCodigoContable.Rows(0).Item("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = dtCodigoContable.Rows(0).Item("nom_cue_niif")
            txtCuentaDebitoCausacion.Text = dtCodigoContable.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If

        dtCerrar(dtCodigoContable)

        Exit Sub
Problema:
AvisoaSimio:
        f_blnError("Buscando cuenta contable.")
Controlado:
AvisoaUsuario:

    End Sub
    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave

        txtCodigoBancoPago.Focus()

    End Sub
    ''' <summary>
    ''' Mirrors the debit handler for the credit account: same filters and the same single-row rule,
    ''' and the NIIF code it writes triggers the NIIF credit lookup.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo Problema
        If txtCodigoCreditoCausacion.Text = "" Then txtCuentaCreditoCausacion.Text = "" : txtCodigoCreditoCausacionniif.Text = "" : txtCuentaCreditoCausacionniif.Text = "" : Exit Sub

        Dim dtCodigoContable As DataTable
        dtCodigoContable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif  FROM contabilidad WHERE cod_cue = '" & f_strTextoSql(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & CStr(g_intAño) & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtCodigoContable.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = dtCodigoContable.Rows(0).Item("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dtCodigoContable.Rows(0).Item("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = dtCodigoContable.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If

        dtCerrar(dtCodigoContable)

        Exit Sub
Problema:
AvisoaSimio:
        f_blnError("Buscando cuenta contable.")
Controlado:
AvisoaUsuario:
    End Sub
    ''' <summary>
    ''' Item data "1" enables the fixed value and disables the percentage; any other item, or no
    ''' selection, does the reverse. Disabling a box does not clear its text, so a leftover number
    ''' still counts in the value-or-percentage checks.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged

        Dim strTemp As String = ItemData(cboDepende, cboDepende.SelectedIndex)

        If strTemp = "1" Then
            ActDes(txtPorcentajeAporte, False)
            ActDes(txtValorAporte, True)
            txtValorAporte.Focus()
        Else
            ActDes(txtPorcentajeAporte, True)
            ActDes(txtValorAporte, False)
            txtPorcentajeAporte.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Bank account picker; as with the other pickers, the chosen code reaches txtCodigoBancoPago
    ''' only through the selection form.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click

        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension")

        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPago.Text

        frmSelCueContabilidad.ShowDialog()

        btnAceptar.Focus()

    End Sub
    ''' <summary>
    ''' Same lookup as the debit and credit handlers, for the bank payment account. A single match
    ''' fills the bank name and both NIIF bank fields.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged

        On Error GoTo Problema
        If txtCodigoBancoPago.Text = "" Then txtCuentaBancoPago.Text = "" : txtCodigoBancoPagoniif.Text = "" : txtCuentaBancoPagoniif.Text = "" : Exit Sub

        'buscar cuenta contable
        Dim dtCodigoContable As DataTable
        dtCodigoContable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strTextoSql(txtCodigoBancoPago.Text) & "' AND anno_con ='" & CStr(g_intAño) & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtCodigoContable.Rows.Count = 1 Then
            txtCodigoBancoPagoniif.Text = dtCodigoContable.Rows(0).Item("cod_cue_niif")
            txtCuentaBancoPagoniif.Text = dtCodigoContable.Rows(0).Item("nom_cue_niif")
            txtCuentaBancoPago.Text = dtCodigoContable.Rows(0).Item("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
            txtCodigoBancoPagoniif.Text = ""
            txtCuentaBancoPagoniif.Text = ""
        End If

        dtCerrar(dtCodigoContable)

        Exit Sub
Problema:
AvisoaSimio:
        f_blnError("Buscando cuenta contable.")
Controlado:
AvisoaUsuario:
    End Sub
    ''' <summary>
    ''' Final stop of the focus chain before saving.
    ''' </summary>
    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave

        btnAceptar.Focus()

    End Sub
    ''' <summary>
    ''' Looks up by cod_cue_niif without the tradicional filter. An empty code returns without
    ''' clearing the name, because the local handler already clears both NIIF fields.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged

        On Error GoTo Problema
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub

        'buscar cuenta contable
        Dim dtCodigoContable As DataTable
        dtCodigoContable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSql(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & CStr(g_intAño) & "' AND rec_mov = 'S'", g_strConexion)

        ' Exactly one matching NIIF account sets the name; otherwise the name is emptied.
        If dtCodigoContable.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dtCodigoContable.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If

        dtCerrar(dtCodigoContable)

        Exit Sub
Problema:
AvisoaSimio:
        f_blnError("Buscando cuenta contable.")
Controlado:
AvisoaUsuario:
    End Sub
    ''' <summary>
    ''' NIIF credit lookup, working like the NIIF debit one.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged

        On Error GoTo Problema
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub

        Dim dtCodigoContable As DataTable
        dtCodigoContable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSql(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & CStr(g_intAño) & "' AND rec_mov = 'S'", g_strConexion)

        If dtCodigoContable.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dtCodigoContable.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If

        dtCerrar(dtCodigoContable)

        Exit Sub
Problema:
AvisoaSimio:
        f_blnError("Buscando cuenta contable.")
Controlado:
AvisoaUsuario:
    End Sub
    ''' <summary>
    ''' NIIF bank lookup, working like the NIIF debit one.
    ''' </summary>
    Private Sub txtCodigoBancoPagoniif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPagoniif.TextChanged

        On Error GoTo Problema
        If txtCodigoBancoPagoniif.Text = "" Then Exit Sub

        'buscar cuenta contable
        Dim dtCodigoContable As DataTable

        dtCodigoContable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSql(txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & CStr(g_intAño) & "' AND rec_mov = 'S'", g_strConexion)

        If dtCodigoContable.Rows.Count = 1 Then
            txtCuentaBancoPagoniif.Text = dtCodigoContable.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaBancoPagoniif.Text = ""
        End If

        dtCerrar(dtCodigoContable)

        Exit Sub
Problema:
AvisoaSimio:
        f_blnError("Buscando cuenta contable.")
Controlado:
AvisoaUsuario:
    End Sub
    ''' <summary>
    ''' Before showing the shared selection form, the NIIF pickers check rbtsi and disable rbtno on
    ''' it. The local pickers do not set these two controls.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click

        g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Pension niif")

        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text

        frmSelCueContabilidad.ShowDialog()

        txtCodigoCreditoCausacionniif.Focus()

    End Sub
    ''' <summary>
    ''' Same setup as the NIIF debit picker, in a different order; every property is set before
    ''' ShowDialog, so the result is the same.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click

        g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Pension niif")

        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text

        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False

        frmSelCueContabilidad.ShowDialog()

        txtCodigoBancoPagoniif.Focus()


    End Sub
    ''' <summary>
    ''' NIIF bank picker; focus returns to Aceptar afterwards, ending the NIIF chain.
    ''' </summary>
    Private Sub btnSeleccionarCuentaniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuentaniif.Click

        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension niif")

        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPagoniif.Text

        frmSelCueContabilidad.ShowDialog()

        btnAceptar.Focus()

    End Sub
End Class
