' Provides a modal dialog that creates or edits one service-bonus contribution record in
' nom_aporte_primaservicios for the working year g_intAño. Typing or picking a budget code, the
' three traditional account codes or a third-party identification runs a lookup that fills the
' matching name boxes. The traditional account lookups also fill the NIIF code boxes, which then
' run their own lookups. On Accept, f_blnDatosCorrectos checks the form and then
' Guardar_Aporte_Cesantias runs an INSERT or an UPDATE inside g_Tran, chosen by the shared flag
' g_blnEditando. It sets m_blnGuardado and closes the form only when a row was written.
Imports SySObjects.SySTextBox

Public Class frmprimaserviciosregistro

#Region "Propiedades y metodos privados"
    ''' <summary>
    ''' Becomes True only after a successful insert or update, so btnAceptar_Click can set
    ''' DialogResult.OK. It stays False when a duplicate name blocks the save.
    ''' </summary>
    Private m_blnGuardado As Boolean
    ''' <summary>
    ''' Doubles every single quote so the text can sit inside the quoted literals of the SQL built
    ''' in this form. For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal strTexto As String) As String
        Return Replace(strTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, which shows a message and focuses
    ''' the offending control. A failure falls out of the function without a Return, so the Boolean
    ''' default False is returned. The name boxes tested here are filled only by the lookups below,
    ''' so an empty name means the typed code did not match exactly one row.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Me.cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
        ElseIf Trim(Me.txtFondoCesantias.Text) = "" Then

            MsgBox("Debe ingresar el nombre de la prima.", MsgBoxStyle.Information, g_strApp)
            Me.txtFondoCesantias.Focus()

        ElseIf Me.cboClaseFondoCesantias.Text = "" Then

            MsgBox("Debe seleccionar la clase de fondo de giro.", MsgBoxStyle.Information, g_strApp)
            Me.cboClaseFondoCesantias.Focus()
        ElseIf pg.f_Val(Me.txtValorFondoCesantias.Text) = 0 And pg.f_Val(Me.txtPorcentajeFondoCesantias.Text) = 0 Then

            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtValorFondoCesantias.Focus()
        ElseIf pg.f_Val(Me.txtValorFondoCesantias.Text) > 0 And pg.f_Val(Me.txtPorcentajeFondoCesantias.Text) > 0 Then

            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtValorFondoCesantias.Focus()

        ElseIf Me.txtCuentaPresupuesto.Text = "" Then

            MsgBox("Debe ingresar una cuenta de presupuesto para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtCodigoPresupuesto.Focus()
            
        ElseIf Me.txtCuentaDebitoCausacion.Text = "" Then

            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtCodigoDebitoCausacion.Focus()
        ElseIf Me.txtCuentaCreditoCausacion.Text = "" Then

            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtCodigoCreditoCausacion.Focus()
        ElseIf Me.txtCuentaBancoPago.Text = "" Then

            MsgBox("Debe ingresar una cuenta contable de banco para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtCodigoBancoPago.Focus()

        ElseIf Me.txtNombre.Text = "" Then

            MsgBox("Debe ingresar un tercero para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            Me.txtNombre.Focus()


        Else
            Return True

        End If

    End Function

    ''' <summary>
    ''' Saves the form. A new record is inserted only if no row has the same name in the same
    ''' section. In edit mode the row chosen in frmprimaservicios's grid is overwritten.
    ''' </summary>
    Private Sub Guardar_Aporte_Cesantias()

        If g_blnEditando <> True Then

            ' Duplicates are judged by name plus section, so the same name can exist once in each
            ' section. When a duplicate is found, nothing is written and the form stays open.
            If Not SqlS.f_blnEncontrado("nom_aporte_primaservicios", "nom_aporte_primaservicios ='" & f_strTextoSQL(Me.txtFondoCesantias.Text) & "' AND ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "'", "ide_aporte_primaservicios", g_strConexion) Then

                g_Tran = cn.BeginTransaction

                ' The new id is computed by f_strMaximoMas1 with the same g_Tran as the insert, so
                ' both run in one transaction. Str writes the value and percentage with a period
                ' as decimal separator whatever the culture. The year column is set only here; the
                ' update further down leaves it unchanged.
                SqlS.f_intSQL("INSERT INTO nom_aporte_primaservicios " & _
                              "(ide_aporte_primaservicios, " & _
                              "nom_aporte_primaservicios, " & _
                              "año_aporte_primaservicios, " & _
                              "val_aporte_primaservicios, " & _
                              "por_aporte_primaservicios, " & _
                              "cla_aporte_primaservicios, " & _
                              "cod_cuenta_presupuesto, " & _
                              "nom_cuenta_presupuesto, " & _
                              "cod_cuenta_debito_causacion, " & _
                              "nom_cuenta_debito_causacion, " & _
                              "cod_cuenta_credito_causacion, " & _
                              "nom_cuenta_credito_causacion, " & _
                              "cod_cuenta_banco_pago, " & _
                              "nom_cuenta_banco_pago, " & _
                              "cod_cuenta_debito_causacion_niif, " & _
                              "nom_cuenta_debito_causacion_niif, " & _
                              "cod_cuenta_credito_causacion_niif, " & _
                              "nom_cuenta_credito_causacion_niif, " & _
                              "cod_cuenta_banco_pago_niif, " & _
                              "nom_cuenta_banco_pago_niif, " & _
                              "cod_tercero, " & _
                              "nit_tercero, " & _
                              "nom_tercero, " & _
                              "cod_depende, " & _
                              "ide_seccion) " & _
                              "VALUES ('" & _
                              SqlS.f_strMaximoMas1("nom_aporte_primaservicios", "ide_aporte_primaservicios", cn, g_Tran) & "','" & _
                              f_strTextoSQL(Me.txtFondoCesantias.Text) & "','" & _
                              g_intAño & "','" & _
                              Str(pg.f_Val(Me.txtValorFondoCesantias.Text)) & "','" & _
                              Str(pg.f_Val(Me.txtPorcentajeFondoCesantias.Text)) & "','" & _
                              f_strTextoSQL(Me.cboClaseFondoCesantias.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoPresupuesto.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaPresupuesto.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoDebitoCausacion.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaDebitoCausacion.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoCreditoCausacion.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaCreditoCausacion.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoBancoPago.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaBancoPago.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoDebitoCausacionniif.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaDebitoCausacionniif.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoCreditoCausacionniif.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaCreditoCausacionniif.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigoBancoPagoniif.Text) & "','" & _
                              f_strTextoSQL(Me.txtCuentaBancoPagoniif.Text) & "','" & _
                              f_strTextoSQL(Me.txtCodigo.Text) & "','" & _
                              f_strTextoSQL(Me.txtIdentificacion.Text) & "','" & _
                              f_strTextoSQL(Me.txtNombre.Text) & "','" & _
                              pg.ItemData(Me.cboDepende) & "','" & _
                    pg.ItemData(Me.cboSeccion) & "')", cn, g_Tran)

                g_Tran.Commit()

            Else
                ' Leaves before m_blnGuardado is set, so the caller does not get DialogResult.OK.
                MsgBox("la prima de servicios ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                txtFondoCesantias.Focus()
                Exit Sub
            End If

        Else

            If g_blnEditando = True Then


                g_Tran = cn.BeginTransaction

                ' The row to update is taken from the current row of
                ' frmprimaservicios.dgvAporteCesantias, so that grid must still have a current row
                ' while this dialog is open. All editable columns are rewritten, including the
                ' section.
                SqlS.f_intSQL("UPDATE nom_aporte_primaservicios SET " & _
                              "ide_seccion ='" & pg.ItemData(Me.cboSeccion) & "', " & _
                              "nom_aporte_primaservicios ='" & f_strTextoSQL(Me.txtFondoCesantias.Text) & "', " & _
                              "val_aporte_primaservicios ='" & Str(pg.f_Val(Me.txtValorFondoCesantias.Text)) & "', " & _
                              "por_aporte_primaservicios ='" & Str(pg.f_Val(Me.txtPorcentajeFondoCesantias.Text)) & "', " & _
                              "cla_aporte_primaservicios ='" & f_strTextoSQL(Me.cboClaseFondoCesantias.Text) & "', " & _
                              "cod_cuenta_presupuesto ='" & f_strTextoSQL(Me.txtCodigoPresupuesto.Text) & "', " & _
                              "nom_cuenta_presupuesto ='" & f_strTextoSQL(Me.txtCuentaPresupuesto.Text) & "', " & _
                              "cod_cuenta_debito_causacion ='" & f_strTextoSQL(Me.txtCodigoDebitoCausacion.Text) & "', " & _
                              "nom_cuenta_debito_causacion ='" & f_strTextoSQL(Me.txtCuentaDebitoCausacion.Text) & "', " & _
                              "cod_cuenta_credito_causacion ='" & f_strTextoSQL(Me.txtCodigoCreditoCausacion.Text) & "', " & _
                              "nom_cuenta_credito_causacion ='" & f_strTextoSQL(Me.txtCuentaCreditoCausacion.Text) & "', " & _
                              "cod_cuenta_banco_pago ='" & f_strTextoSQL(Me.txtCodigoBancoPago.Text) & "', " & _
                              "nom_cuenta_banco_pago ='" & f_strTextoSQL(Me.txtCuentaBancoPago.Text) & "', " & _
                              "cod_cuenta_debito_causacion_niif ='" & f_strTextoSQL(Me.txtCodigoDebitoCausacionniif.Text) & "', " & _
                              "nom_cuenta_debito_causacion_niif ='" & f_strTextoSQL(Me.txtCuentaDebitoCausacionniif.Text) & "', " & _
                              "cod_cuenta_credito_causacion_niif ='" & f_strTextoSQL(Me.txtCodigoCreditoCausacionniif.Text) & "', " & _
                              "nom_cuenta_credito_causacion_niif ='" & f_strTextoSQL(Me.txtCuentaCreditoCausacionniif.Text) & "', " & _
                              "cod_cuenta_banco_pago_niif ='" & f_strTextoSQL(Me.txtCodigoBancoPagoniif.Text) & "', " & _
                              "nom_cuenta_banco_pago_niif ='" & f_strTextoSQL(Me.txtCuentaBancoPagoniif.Text) & "', " & _
                              "cod_tercero ='" & f_strTextoSQL(Me.txtCodigo.Text) & "', " & _
                              "nit_tercero ='" & f_strTextoSQL(Me.txtIdentificacion.Text) & "', " & _
                              "nom_tercero ='" & f_strTextoSQL(Me.txtNombre.Text) & "', " & _
                              "cod_depende ='" & pg.ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) & "'" & _
                              " WHERE ide_aporte_primaservicios ='" & frmprimaservicios.dgvAporteCesantias.Rows(frmprimaservicios.dgvAporteCesantias.CurrentRow.Index).Cells("ide_aporte_primaservicios").Value & "'", cn, g_Tran)

                g_Tran.Commit()

            End If

        End If

        ' Reached after either a committed insert or a committed update.
        m_blnGuardado = True
        Me.Close()

    End Sub
#End Region

#Region "Botones"

    ''' <summary>
    ''' Proceeds with any answer other than No. The handler is armed only around the save, and
    ''' control falls through to label E on success as well. Whether g_Tran is rolled back depends
    ''' only on the Boolean returned by pg.f_blnError.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
                On Error GoTo E
                Guardar_Aporte_Cesantias()
                If m_blnGuardado Then Me.DialogResult = DialogResult.OK
E:
                If pg.f_blnError("") Then
                    SqlS.DeshacerTransaccion(g_Tran)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Disposes on close, so each opening of this dialog needs a new instance.
    ''' </summary>
    Private Sub frmprimaserviciosRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Errors while loading the button images are ignored, so a missing resource leaves the buttons
    ''' without images instead of stopping the load.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Fills the "depende" and section combos before the form is shown. Their item data later feed
    ''' cod_depende and ide_seccion in the save and in the duplicate check.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", Me.cboDepende, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", Me.cboSeccion, g_strConexion, -1)
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The uppercase tag is stored in g_strEnviar before the modal selector opens. Focus then moves
    ''' on to the debit code, the next field in the entry sequence.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte primaservicios")
        frmSelCuePresupuesto.ShowDialog()
        Me.txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' The Leave handlers move focus in a fixed chain: budget, debit, credit, bank, identification,
    ''' then Accept.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
        Me.txtCodigoDebitoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke. The name box is filled only when exactly one posting budget row
    ''' (rec_mov = 'S') of g_intAño matches. Any error, for example a null nom_cue, goes to the
    ''' handler at E.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged

        On Error GoTo E
        ' When the code is emptied, the lookup is skipped and the name is cleared.
        If Me.txtCodigoPresupuesto.Text <> "" Then

            ' A code can match on cod_cue or cod_equivalente. If it equals one row's cod_cue and
            ' another row's cod_equivalente, two rows come back and the name is cleared.
            Dim dtPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strTextoSQL(Me.txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strTextoSQL(Me.txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

            If dtPresupuesto.Rows.Count = 1 Then

                Me.txtCuentaPresupuesto.Text = dtPresupuesto.Rows(0)("nom_cue")

            Else
                Me.txtCuentaPresupuesto.Text = ""
            End If

            pg.dtCerrar(dtPresupuesto)

        Else
            Me.txtCuentaPresupuesto.Text = ""
        End If
        Exit Sub
E:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Passes the current debit code to the selector through m_strCodigo before opening it. Focus
    ''' then goes to the credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte primaservicios")
        frmSelCueContabilidad.m_strCodigo = Me.txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        Me.txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern as the debit selector, but for the credit account. Focus then goes to the bank
    ''' code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte primaservicios")
        frmSelCueContabilidad.m_strCodigo = Me.txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        Me.txtCodigoBancoPago.Focus()
    End Sub

    ''' <summary>
    ''' Reformats the value as a whole number with group separators. For example, 1234567.8 becomes
    ''' 1,234,568 under a culture that uses commas for grouping.
    ''' </summary>
    Private Sub txtValorFondoCesantias_Leave(sender As Object, e As EventArgs) Handles txtValorFondoCesantias.Leave
        Me.txtValorFondoCesantias.Text = Format(pg.f_Val(Me.txtValorFondoCesantias.Text), "N0")
    End Sub

    ''' <summary>
    ''' Keeps four decimal places. For example, 8.33 becomes 8.3300.
    ''' </summary>
    Private Sub txtPorcentajeFondoCesantias_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeFondoCesantias.Leave
        Me.txtPorcentajeFondoCesantias.Text = Format(pg.f_Val(Me.txtPorcentajeFondoCesantias.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.Leave
        Me.txtCodigoCreditoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' Only traditional posting accounts of the working year are accepted (tradicional = 'S' and
    ''' rec_mov = 'S'). Exactly one match fills the name and also the NIIF code and name. Zero or
    ''' several matches clear all three.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo E
        If Me.txtCodigoDebitoCausacion.Text <> "" Then

            Dim dtContabilidad As DataTable
            dtContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, nom_cue_niif, cod_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(Me.txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

            If dtContabilidad.Rows.Count = 1 Then
                Me.txtCuentaDebitoCausacion.Text = dtContabilidad.Rows(0)("nom_cue")
                ' Setting the NIIF code here raises txtCodigoDebitoCausacionniif_TextChanged,
                ' which looks the NIIF name up again from that code.
                Me.txtCodigoDebitoCausacionniif.Text = dtContabilidad.Rows(0)("cod_cue_niif")
                Me.txtCuentaDebitoCausacionniif.Text = dtContabilidad.Rows(0)("nom_cue_niif")
            Else

                Me.txtCuentaDebitoCausacion.Text = ""
                Me.txtCuentaDebitoCausacionniif.Text = ""
                Me.txtCodigoDebitoCausacionniif.Text = ""

            End If

            pg.dtCerrar(dtContabilidad)

        Else
            ' Emptying the code clears only the traditional name. The NIIF code and name keep
            ' whatever they last held.
            Me.txtCuentaDebitoCausacion.Text = ""
        End If

        Exit Sub
E:
        pg.f_blnError("")

    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.Leave
        Me.txtCodigoBancoPago.Focus()
    End Sub
    ''' <summary>
    ''' Same lookup as the debit account, filling the credit name and its NIIF pair. A null NIIF
    ''' column cannot convert to String, so it goes to the handler at E.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo E
        If Me.txtCodigoCreditoCausacion.Text <> "" Then

            Dim dtContabilidad As DataTable
            dtContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif " & _
                                                " FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(Me.txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

            If dtContabilidad.Rows.Count = 1 Then
                Me.txtCodigoCreditoCausacionniif.Text = dtContabilidad.Rows(0)("cod_cue_niif")
                Me.txtCuentaCreditoCausacionniif.Text = dtContabilidad.Rows(0)("nom_cue_niif")
                Me.txtCuentaCreditoCausacion.Text = dtContabilidad.Rows(0)("nom_cue")
            Else

                Me.txtCuentaCreditoCausacion.Text = ""
                Me.txtCodigoCreditoCausacionniif.Text = ""
                Me.txtCuentaCreditoCausacionniif.Text = ""

            End If

            pg.dtCerrar(dtContabilidad)

        Else
            ' As with the debit code, the NIIF boxes are not cleared when the credit code is
            ' emptied.
            Me.txtCuentaCreditoCausacion.Text = ""
        End If

        Exit Sub
E:
        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Decides which amount box is usable. When the selected item's data is "1", the value box gets
    ''' True and the percentage box False, and focus goes to the value box. Any other item reverses
    ''' this. This matches the rule in f_blnDatosCorrectos that only one amount may be nonzero.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        If pg.ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) = "1" Then
            pg.ActDes(Me.txtPorcentajeFondoCesantias, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(Me.txtValorFondoCesantias, True, Nothing, "Vacio", "Vacio")
            Me.txtValorFondoCesantias.Focus()
        Else
            pg.ActDes(Me.txtPorcentajeFondoCesantias, True, Nothing, "Vacio", "Vacio")
            pg.ActDes(Me.txtValorFondoCesantias, False, Nothing, "Vacio", "Vacio")
            Me.txtPorcentajeFondoCesantias.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Opens the account selector for the bank payment account with its current code. Focus then
    ''' goes to the third-party identification.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte primaservicios")
        frmSelCueContabilidad.m_strCodigo = Me.txtCodigoBancoPago.Text
        frmSelCueContabilidad.ShowDialog()
        Me.txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.Leave
        Me.txtIdentificacion.Focus()
    End Sub

    ''' <summary>
    ''' Same single-match rule as the other traditional lookups, filling the bank name and its NIIF
    ''' code and name. Emptying the code clears only the traditional bank name.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.TextChanged

        On Error GoTo E

        If Me.txtCodigoBancoPago.Text <> "" Then

            Dim dtContabilidad As DataTable
            dtContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(Me.txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

            If dtContabilidad.Rows.Count = 1 Then
                Me.txtCodigoBancoPagoniif.Text = dtContabilidad.Rows(0)("cod_cue_niif")
                Me.txtCuentaBancoPagoniif.Text = dtContabilidad.Rows(0)("nom_cue_niif")
                Me.txtCuentaBancoPago.Text = dtContabilidad.Rows(0)("nom_cue")
            Else
                Me.txtCuentaBancoPago.Text = ""
                Me.txtCodigoBancoPagoniif.Text = ""
                Me.txtCuentaBancoPagoniif.Text = ""
            End If

            pg.dtCerrar(dtContabilidad)

        Else
            Me.txtCuentaBancoPago.Text = ""
        End If

        Exit Sub
E:
        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Opens the third-party selector. Focus then goes to Accept, because third party is the last
    ''' field in the sequence.
    ''' </summary>
    Private Sub btnSeleccionarPersonal_Click(sender As Object, e As EventArgs) Handles btnSeleccionarPersonal.Click

        g_strEnviar = UCase("Codigo Tercero primaservicios")
        frmSelTercero.ShowDialog()
        Me.btnAceptar.Focus()

    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As EventArgs) Handles txtIdentificacion.Leave
        Me.btnAceptar.Focus()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke without an error handler and without an empty-text check. Exactly
    ''' one tercero with that nit_ter fills the name and code; any other count clears both, which
    ''' later fails the third-party check in f_blnDatosCorrectos.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacion.TextChanged

        Dim dtTercero As DataTable = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strTextoSQL(Me.txtIdentificacion.Text) & "'", g_strConexion)

        If dtTercero.Rows.Count = 1 Then

            Me.txtNombre.Text = dtTercero.Rows(0)("nom_ter")
            Me.txtCodigo.Text = dtTercero.Rows(0)("cod_ter")
        Else

            Me.txtNombre.Text = ""
            Me.txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtTercero)

    End Sub
    ''' <summary>
    ''' Looks the NIIF name up by cod_cue_niif among posting accounts of the year, without the
    ''' tradicional filter used for traditional codes. An empty code leaves the name as it was.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged

        On Error GoTo E

        If Me.txtCodigoDebitoCausacionniif.Text <> "" Then

            Dim dtContabilidad As DataTable
            dtContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, nom_cue_niif, niif FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSQL(Me.txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

            If dtContabilidad.Rows.Count = 1 Then
                Me.txtCuentaDebitoCausacionniif.Text = dtContabilidad.Rows(0)("nom_cue_niif")
            Else
                Me.txtCuentaDebitoCausacionniif.Text = ""
            End If

            pg.dtCerrar(dtContabilidad)

        End If

        Exit Sub
E:
        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Opens the selector for the NIIF bank account. Like the traditional bank selector, it then
    ''' sends focus to the identification box.
    ''' </summary>
    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte primaservicios niif")
        frmSelCueContabilidad.m_strCodigo = Me.txtCodigoBancoPagoniif.Text
        frmSelCueContabilidad.ShowDialog()
        Me.txtIdentificacion.Focus()
    End Sub

    ''' <summary>
    ''' Same single-match rule as the NIIF debit lookup, applied to the credit NIIF code.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged

        On Error GoTo E

        If Me.txtCodigoCreditoCausacionniif.Text <> "" Then

            Dim dtContabilidad As DataTable
            dtContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSQL(Me.txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

            If dtContabilidad.Rows.Count = 1 Then
                Me.txtCuentaCreditoCausacionniif.Text = dtContabilidad.Rows(0)("nom_cue_niif")
            Else

                Me.txtCuentaCreditoCausacionniif.Text = ""
            End If

            pg.dtCerrar(dtContabilidad)

        End If

        Exit Sub
E:
        pg.f_blnError("")

    End Sub


    ''' <summary>
    ''' Opens the selector for the NIIF debit account with its current code. Focus then goes to the
    ''' NIIF credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte primaservicios niif")
        frmSelCueContabilidad.m_strCodigo = Me.txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        Me.txtCodigoCreditoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Opens the selector for the NIIF credit account. Focus then goes to the NIIF bank code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte primaservicios niif")
        frmSelCueContabilidad.m_strCodigo = Me.txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        Me.txtCodigoBancoPagoniif.Focus()
    End Sub

    ''' <summary>
    ''' Fills the NIIF bank name only when exactly one posting row of the year has this NIIF code.
    ''' Otherwise the name is cleared.
    ''' </summary>
    Private Sub txtCodigoBancoPagoniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPagoniif.TextChanged

        On Error GoTo E
        If Me.txtCodigoBancoPagoniif.Text <> "" Then

            Dim dtContabilidad As DataTable
            dtContabilidad = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSQL(Me.txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

            If dtContabilidad.Rows.Count = 1 Then
                Me.txtCuentaBancoPagoniif.Text = dtContabilidad.Rows(0)("nom_cue_niif")
            Else
                Me.txtCuentaBancoPagoniif.Text = ""
            End If

            pg.dtCerrar(dtContabilidad)

        End If

        Exit Sub
E:
        pg.f_blnError("")
    End Sub
#End Region
End Class
