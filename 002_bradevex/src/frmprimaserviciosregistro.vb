''' <summary>
''' Form that captures one service bonus contribution for the current year and writes it to
''' nom_aporte_primaservicios, inserting a new row or updating an existing one depending on
''' g_blnEditando. Typing an account code or a tax ID runs a lookup that fills the matching name
''' box, and validation checks those name boxes, so a record can only be saved with codes that
''' resolved. Selector buttons set g_strEnviar to a fixed upper-case tag before opening a shared
''' selection dialog. Saving runs inside a transaction opened on cn, and in edit mode the key comes
''' from the current row of the grid on frmprimaservicios, so that grid must have a current row.
''' </summary>
Public Class frmprimaserviciosregistro

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, for example
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Stops at the first failing check, shows its message and focuses the related control; Exit
    ''' Function then returns the default False, so True comes only from the final line.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        '************************************************
        'Datos completos
        '************************************************
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        ' Only the name is trimmed, so a name made only of spaces is rejected while the other text
        ' checks compare the raw text.
        If Trim(txtFondoCesantias.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la prima.", MsgBoxStyle.Information, g_strApp)
            txtFondoCesantias.Focus()
            Exit Function
        End If

        If cboClaseFondoCesantias.Text = "" Then
            MsgBox("Debe seleccionar la clase de fondo de giro.", MsgBoxStyle.Information, g_strApp)
            cboClaseFondoCesantias.Focus()
            Exit Function
        End If

        ' Together with the next check this requires exactly one of value or percentage to be
        ' nonzero: value 0 and percentage 0 fails here, value 100000 with percentage 8.33 fails
        ' below, and both show the same message.
        If f_Val(txtValorFondoCesantias.Text) = 0 And f_Val(txtPorcentajeFondoCesantias.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
            Exit Function
        End If

        If f_Val(txtValorFondoCesantias.Text) > 0 And f_Val(txtPorcentajeFondoCesantias.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
            Exit Function
        End If

        ' The name box is checked rather than the code, because the name is only filled when the
        ' code lookup finds exactly one account; an unknown code leaves the name empty and fails
        ' here, with focus sent back to the code box.
        If txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
            Exit Function
        End If

        If txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Exit Function
        End If
        If txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If

        If txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBancoPago.Focus()
            Exit Function
        End If

        ' txtNombre is filled only by the tax ID lookup, so this also rejects an ID with no single
        ' matching third party.
        If txtNombre.Text = "" Then
            MsgBox("Debe ingresar un tercero para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtIdentificacion.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub Guardar_Aporte_Cesantias()
        Dim lnParametro As Boolean = True
        '************************************************
        'Editar o guardar con los nuevos datos
        '************************************************
        Select Case g_blnEditando
            Case False
                'Guardar nuevo registro
                '******************************
                'Validar que no exista BD
                '******************************
                If f_blnEncontrado("nom_aporte_primaservicios", "nom_aporte_primaservicios ='" & SqlTexto(txtFondoCesantias.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "ide_aporte_primaservicios", g_strConexion) = True Then
                    MsgBox("la prima de servicios ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtFondoCesantias.Focus()
                    Exit Sub
                End If

                ' The transaction opens after the duplicate check, so that read is not part of it.
                g_Tran = cn.BeginTransaction
                ' The new key comes from f_strMaximoMas1 on the same connection and transaction as
                ' the insert. Numbers go through Str, which always writes a period as decimal
                ' separator and a leading space for non-negative values, so 8.33 is sent as "
                ' 8.33" whatever the culture.
                f_intSQL("INSERT INTO nom_aporte_primaservicios (ide_aporte_primaservicios, nom_aporte_primaservicios, año_aporte_primaservicios, val_aporte_primaservicios, por_aporte_primaservicios, cla_aporte_primaservicios, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, cod_tercero, nit_tercero, nom_tercero, cod_depende, ide_seccion) " & _
                       "VALUES ('" & _
                       f_strMaximoMas1("nom_aporte_primaservicios", "ide_aporte_primaservicios", cn, g_Tran) & "','" & _
                       SqlTexto(txtFondoCesantias.Text) & "','" & _
                       g_intAño & "','" & _
                       Str(f_Val(txtValorFondoCesantias.Text)) & "','" & _
                       Str(f_Val(txtPorcentajeFondoCesantias.Text)) & "','" & _
                       SqlTexto(cboClaseFondoCesantias.Text) & "','" & _
                       SqlTexto(txtCodigoPresupuesto.Text) & "','" & _
                       SqlTexto(txtCuentaPresupuesto.Text) & "','" & _
                       SqlTexto(txtCodigoDebitoCausacion.Text) & "','" & _
                       SqlTexto(txtCuentaDebitoCausacion.Text) & "','" & _
                       SqlTexto(txtCodigoCreditoCausacion.Text) & "','" & _
                       SqlTexto(txtCuentaCreditoCausacion.Text) & "','" & _
                       SqlTexto(txtCodigoBancoPago.Text) & "','" & _
                       SqlTexto(txtCuentaBancoPago.Text) & "','" & _
                       SqlTexto(txtCodigo.Text) & "','" & _
                       SqlTexto(txtIdentificacion.Text) & "','" & _
                       SqlTexto(txtNombre.Text) & "','" & _
                       ItemData(cboDepende) & "','" & _
                       ItemData(cboSeccion) & "')", cn, g_Tran)
                ' If f_intSQL raises an error, Commit is skipped and control jumps to vError in
                ' btnAceptar_Click, where the transaction may be rolled back.
                g_Tran.Commit()
            Case True
                'Actualizar BD cambios hechos
                g_Tran = cn.BeginTransaction
                ' The update leaves año_aporte_primaservicios unchanged and identifies the row by
                ' the key in the caller's grid at the moment of saving; with no current row,
                ' CurrentRow is Nothing and the statement raises before any SQL is sent.
                f_intSQL("UPDATE nom_aporte_primaservicios SET " & _
                       "ide_seccion ='" & ItemData(cboSeccion) & "', " & _
                       "nom_aporte_primaservicios ='" & SqlTexto(txtFondoCesantias.Text) & "', " & _
                       "val_aporte_primaservicios ='" & Str(f_Val(txtValorFondoCesantias.Text)) & "', " & _
                       "por_aporte_primaservicios ='" & Str(f_Val(txtPorcentajeFondoCesantias.Text)) & "', " & _
                       "cla_aporte_primaservicios ='" & SqlTexto(cboClaseFondoCesantias.Text) & "', " & _
                       "cod_cuenta_presupuesto ='" & SqlTexto(txtCodigoPresupuesto.Text) & "', " & _
                       "nom_cuenta_presupuesto ='" & SqlTexto(txtCuentaPresupuesto.Text) & "', " & _
                       "cod_cuenta_debito_causacion ='" & SqlTexto(txtCodigoDebitoCausacion.Text) & "', " & _
                       "nom_cuenta_debito_causacion ='" & SqlTexto(txtCuentaDebitoCausacion.Text) & "', " & _
                       "cod_cuenta_credito_causacion ='" & SqlTexto(txtCodigoCreditoCausacion.Text) & "', " & _
                       "nom_cuenta_credito_causacion ='" & SqlTexto(txtCuentaCreditoCausacion.Text) & "', " & _
                       "cod_cuenta_banco_pago ='" & SqlTexto(txtCodigoBancoPago.Text) & "', " & _
                       "nom_cuenta_banco_pago ='" & SqlTexto(txtCuentaBancoPago.Text) & "', " & _
                       "cod_tercero ='" & SqlTexto(txtCodigo.Text) & "', " & _
                       "nit_tercero ='" & SqlTexto(txtIdentificacion.Text) & "', " & _
                       "nom_tercero ='" & SqlTexto(txtNombre.Text) & "', " & _
                       "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                       "WHERE ide_aporte_primaservicios ='" & frmprimaservicios.dgvAporteCesantias.Rows(frmprimaservicios.dgvAporteCesantias.CurrentRow.Index).Cells("ide_aporte_primaservicios").Value & "'", cn, g_Tran)
                g_Tran.Commit()
        End Select
        ' Reached only after a commit, so the caller can treat DialogResult OK as a stored record.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validation and the yes/no question come before the error handler is armed, so cancelling at
    ''' either point never touches the transaction.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        '****************************************
        'Preguntar si desea guardar el registro
        '****************************************
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo vError
        Call Guardar_Aporte_Cesantias()

' Execution also falls through to this label after a successful save, so whether
' DeshacerTransaccion runs depends only on what f_blnError returns.
vError:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close means the instance cannot be shown again and a new form must be created
    ''' for each use.
    ''' </summary>
    Private Sub frmprimaserviciosRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure loading the button images is ignored so the form still opens.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()

        InitializeComponent()
        ' Both combo boxes are filled in the constructor, before Load, so their items are ready
        ' when the caller sets values for editing.
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1) 'Secciones

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The tag in g_strEnviar is set before the modal selector opens, and focus moves on once it
    ''' closes.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte primaservicios")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Each code box's Leave handler sends focus to the next box in a fixed chain: budget, debit,
    ''' credit, bank, tax ID, then the Accept button.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so a lookup is made for each partial code as well.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged
        Dim dtDatos As DataTable

        On Error GoTo vError

        ' An emptied code clears the account name already shown and returns here.
        If txtCodigoPresupuesto.Text = "" Then txtCuentaPresupuesto.Text = "" : Exit Sub
        'Bucar cuenta de presupuesto
        dtDatos = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & SqlTexto(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & _
                                SqlTexto(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' Only a single match fills the name; none, or several rows such as one account's code
        ' equal to another's equivalent code, leave it empty and block saving.
        If dtDatos.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dtDatos)
        Exit Sub
' On a failed query the error is reported and the name box keeps its previous text.
vError:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte primaservicios")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte primaservicios")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorFondoCesantias_Leave(sender As Object, e As EventArgs) Handles txtValorFondoCesantias.Leave
        ' Rewrites the value as a whole number with culture group separators, for example
        ' 1234567.6 becomes 1,234,568 in an English culture.
        txtValorFondoCesantias.Text = Format(f_Val(txtValorFondoCesantias.Text), "N0")
    End Sub

    Private Sub txtPorcentajeFondoCesantias_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeFondoCesantias.Leave
        ' Keeps four decimals, for example 8.3 becomes 8.3000.
        txtPorcentajeFondoCesantias.Text = Format(f_Val(txtPorcentajeFondoCesantias.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup pattern as the budget code but against contabilidad, matching cod_cue only.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dtDatos As DataTable

        On Error GoTo vError

        If txtCodigoDebitoCausacion.Text = "" Then txtCuentaDebitoCausacion.Text = "" : Exit Sub
        'Bucar cuenta de contabilidad
        dtDatos = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & SqlTexto(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtDatos.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        dtCerrar(dtDatos)
        Exit Sub
vError:
        f_blnError("")
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dtDatos As DataTable

        On Error GoTo vError

        If txtCodigoCreditoCausacion.Text = "" Then txtCuentaCreditoCausacion.Text = "" : Exit Sub
        'Bucar cuenta de contabilidad
        dtDatos = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & SqlTexto(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtDatos.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        dtCerrar(dtDatos)
        Exit Sub
vError:
        f_blnError("")
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Code "1" takes the value branch; any other code, including whatever ItemData gives for
        ' no selection, takes the percentage branch. This matches the rule in validation that only
        ' one of the two amounts may be nonzero.
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1" 'Por valores
                ActDes(txtPorcentajeFondoCesantias, False, Nothing, "Vacio", "Vacio")
                ActDes(txtValorFondoCesantias, True, Nothing, "Vacio", "Vacio")
                txtValorFondoCesantias.Focus()
            Case Else 'Por porcentajes
                ActDes(txtPorcentajeFondoCesantias, True, Nothing, "Vacio", "Vacio")
                ActDes(txtValorFondoCesantias, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeFondoCesantias.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same accounting selector as the debit and credit buttons, told apart only by the
    ''' tag in g_strEnviar.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte primaservicios")
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.Leave
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.TextChanged
        Dim dtDatos As DataTable

        On Error GoTo vError

        If txtCodigoBancoPago.Text = "" Then txtCuentaBancoPago.Text = "" : Exit Sub
        'Bucar cuenta de contabilidad
        dtDatos = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & SqlTexto(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtDatos.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If
        dtCerrar(dtDatos)
        Exit Sub
vError:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarPersonal_Click(sender As Object, e As EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero primaservicios")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As EventArgs) Handles txtIdentificacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the third party by exact tax ID on every change; one match fills both name and
    ''' code, and any other count clears both, so cod_tercero and nom_tercero are always saved as a
    ''' pair.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtDatos As DataTable
        ' Unlike the account lookups, no error handler is set here, so a failed query surfaces
        ' from the event.
        dtDatos = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & SqlTexto(txtIdentificacion.Text) & "'", g_strConexion)
        If dtDatos.Rows.Count = 1 Then
            txtNombre.Text = dtDatos.Rows(0)("nom_ter")
            txtCodigo.Text = dtDatos.Rows(0)("cod_ter")
        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If
        dtCerrar(dtDatos)
    End Sub

End Class
