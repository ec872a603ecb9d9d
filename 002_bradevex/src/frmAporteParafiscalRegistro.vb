''' <summary>
''' Captures one parafiscal contribution for a payroll section and writes it to
''' nom_aporte_parafiscal. The record holds a name, either a fixed value or a percentage, a budget
''' account, debit and credit accrual accounts, a bank payment account and a third party. The
''' constructor fills the two combos. Typing a code or an identification runs a lookup that fills
''' the matching name box, and the selector buttons set g_strEnviar before opening other dialogs.
''' Accept runs f_blnDatosCorrectos, asks for confirmation, then calls Guardar_Aporte_Parafiscal,
''' which inserts or updates inside a transaction kept in the shared g_Tran, chosen by the shared
''' g_blnEditando flag.
''' </summary>
Public Class frmAporteParafiscalRegistro
    ''=================================================================================================================
    ''PREPARA UN TEXTO PARA INCLUIRLO EN UNA SENTENCIA SQL
    ''=================================================================================================================
    Private Function f_strTextoSQL(ByVal strTexto As String) As String
        ' Doubles every single quote so the text can sit inside a '...' literal in the SQL strings
        ' built below; for example O'Neil becomes O''Neil, which the database reads back as
        ' O'Neil.
        f_strTextoSQL = Replace(strTexto, "'", "''")
    End Function

    ''=================================================================================================================
    ''VALIDAR LA INFORMACION
    ''=================================================================================================================
    Private Function f_blnDatosCorrectos() As Boolean
        ''=================================================================================================================
        ''VERIFICACION DE LA SECCION
        ''=================================================================================================================
        If cboSeccion.Text = "" Then
            ' The function result starts as False and every failed check leaves through Exit
            ' Function, so only reaching the last line returns True. Checks run in this order and
            ' stop at the first failure, so the user sees one message at a time with focus on the
            ' control to correct.
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If
        ''===================================================================================================================
        ''VERIFICAR NOMBRE DEL PARAFISCAL
        ''===================================================================================================================
        If Trim(txtNombreParafiscal.Text) = "" Then
            MsgBox("Debe ingresar el nombre del parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtNombreParafiscal.Focus()
            Exit Function
        End If
        ''===================================================================================================================
        ''VERIFICAR VALOR DEL PARAFISCAL
        ''===================================================================================================================
        If f_Val((txtValorParafiscal.Text)) = 0 And f_Val((txtPorcentajeParafiscal.Text)) = 0 Then
            ' Both amounts are read through f_Val; if both come out as zero, nothing usable was
            ' entered for either field.
            MsgBox("Debe ingresar un valor o porcentaje para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtValorParafiscal.Focus()
            Exit Function
        End If
        ' Rejects the case where both are above zero, with the same message as the check above.
        ' Example: value 50,000 and percentage 0 passes; value 50,000 and percentage 4 is stopped
        ' here.
        If f_Val((txtValorParafiscal.Text)) > 0 And f_Val((txtPorcentajeParafiscal.Text)) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtValorParafiscal.Focus()
            Exit Function
        End If
        ''===================================================================================================================
        ''VERIFICAR QUE EL CODIGO DE PRESUPUESTO SI SE HAYA DIGITADO
        ''===================================================================================================================
        If txtCuentaPresupuesto.Text = "" Then
            ' Tests the name box, not the code box. The name is filled only when the code lookup
            ' in txtCodigoPresupuesto_TextChanged finds exactly one row, so an unknown or
            ' ambiguous code fails here. Focus goes to the code box so the code can be retyped.
            MsgBox("Debe ingresar una cuenta de presupuesto para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoPresupuesto.Focus()
            Exit Function
        End If
        ''===================================================================================================================
        ''VERIFICAR QUE EL CODIGO DEBITO DE CONTABILIDAD SI SE HAYA DIGITADO
        ''===================================================================================================================
        If txtCuentaDebitoCausacion.Text = "" Then
            ' As with the budget account, the debit name is set only by a single-row match in
            ' txtCodigoDebitoCausacion_TextChanged, so an empty name means the typed code did not
            ' resolve.
            MsgBox("Debe ingresar una cuenta contable para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Exit Function
        End If
        ''===================================================================================================================
        ''VERIFICAR QUE EL CODIGO CREDITO DE CONTABILIDAD SI SE HAYA DIGITADO
        ''===================================================================================================================
        If txtCuentaCreditoCausacion.Text = "" Then
            ' The credit account name depends on txtCodigoCreditoCausacion_TextChanged finding
            ' exactly one matching contabilidad row.
            MsgBox("Debe ingresar una cuenta contable para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If
        ''===================================================================================================================
        ''VERIFICAR QUE EL CODIGO DE BANCO PAGO DE CONTABILIDAD SI SE HAYA DIGITADO
        ''===================================================================================================================
        If txtCuentaBancoPago.Text = "" Then
            ' The bank account name is filled the same way, by txtCodigoBancoPago_TextChanged.
            MsgBox("Debe ingresar una cuenta contable de banco para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoBancoPago.Focus()
            Exit Function
        End If
        ''==================================================================================================================
        ''MODIFICACION 1 AGO 2008
        ''VALIDAR QUE SE HAYA DIGITADO EL TERCERO
        ''==================================================================================================================
        If txtNombre.Text = "" Then
            ' txtNombre is filled only by txtIdentificacion_TextChanged when exactly one tercero
            ' has the typed nit, so this check also rejects an identification with no match or
            ' with several matches.
            MsgBox("Debe ingresar un tercero para el parafiscal.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtNombre.Focus()
            Exit Function
        End If
        ' Reached only after every check above has passed.
        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Saves the form's fields to nom_aporte_parafiscal, then closes the form. Exceptions are not
    ''' handled here; they reach the On Error handler in btnAceptar_Click, which decides whether to
    ''' roll back g_Tran.
    ''' </summary>
    Private Sub Guardar_Aporte_Parafiscal()
        ' g_blnEditando is shared state that must be set before this form is shown: False inserts
        ' a new row, True updates the row selected in frmAporteParafiscal.
        If g_blnEditando = False Then
            ''Veirificar que no se haya ingresado antes el parafiscal
            If f_blnEncontrado("nom_aporte_parafiscal", "nom_parafiscal ='" & f_strTextoSQL(txtNombreParafiscal.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "ide_parafiscal", g_strConexion) = True Then
                ' The duplicate rule is same name in the same section, with the name compared
                ' after quote doubling. Leaving here returns before any transaction is opened, and
                ' the form stays open. This check runs only when inserting; the update branch does
                ' not repeat it.
                MsgBox("El aporte parafiscal ya encuentra registrado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
                txtNombreParafiscal.Focus()
                Exit Sub
            End If
            ''guardamos el registro
            g_Tran = cn.BeginTransaction()
            ' The new key comes from f_strMaximoMas1, called with cn and g_Tran, so it is computed
            ' inside the same transaction as the insert. The year is taken from g_intAño. Every
            ' value, numeric ones included, is written as a quoted literal.
            f_intSQL("INSERT INTO nom_aporte_parafiscal " & _
                        "(ide_parafiscal, " & _
                        "nom_parafiscal, " & _
                        "año_parafiscal, " & _
                        "val_parafiscal, " & _
                        "por_parafiscal, " & _
                        "cod_cuenta_presupuesto, " & _
                        "nom_cuenta_presupuesto, " & _
                        "cod_cuenta_debito_causacion, " & _
                        "nom_cuenta_debito_causacion, " & _
                        "cod_cuenta_credito_causacion, " & _
                        "nom_cuenta_credito_causacion, " & _
                        "cod_cuenta_banco_pago, " & _
                        "nom_cuenta_banco_pago, " & _
                        "cod_tercero, " & _
                        "nit_tercero, " & _
                        "nom_tercero, " & _
                        "cod_depende, " & _
                        "ide_seccion) " & _
                        "VALUES ('" & _
                        f_strMaximoMas1("nom_aporte_parafiscal", "ide_parafiscal", cn, g_Tran) & "','" & _
                        f_strTextoSQL(txtNombreParafiscal.Text) & "','" & _
                        g_intAño & "','" & _
                        Str((txtValorParafiscal.Text)) & "','" & _
                        Str((txtPorcentajeParafiscal.Text)) & "','" & _
                        f_strTextoSQL(txtCodigoPresupuesto.Text) & "','" & _
                        f_strTextoSQL(txtCuentaPresupuesto.Text) & "','" & _
                        f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "','" & _
                        f_strTextoSQL(txtCuentaDebitoCausacion.Text) & "','" & _
                        f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "','" & _
                        f_strTextoSQL(txtCuentaCreditoCausacion.Text) & "','" & _
                        f_strTextoSQL(txtCodigoBancoPago.Text) & "','" & _
                        f_strTextoSQL(txtCuentaBancoPago.Text) & "','" & _
                        f_strTextoSQL(txtCodigo.Text) & "','" & _
                        f_strTextoSQL(txtIdentificacion.Text) & "','" & _
                        f_strTextoSQL(txtNombre.Text) & "','" & _
                        ItemData(cboDepende, cboDepende.SelectedIndex) & "','" & _
                        ItemData(cboSeccion) & "')", cn, g_Tran)
            ' Reached only if f_intSQL returned without raising; otherwise control jumps to Salir
            ' in btnAceptar_Click with the transaction still open.
            g_Tran.Commit()
        ElseIf g_blnEditando = True Then
            ''=============================================================================================================
            ''GUARDAR LOS REGISTROS
            ''=============================================================================================================
            g_Tran = cn.BeginTransaction()
            ' The key in the WHERE clause is read from the current row of
            ' frmAporteParafiscal.dgvAporteParafiscal, so that grid must have a current row.
            ' año_parafiscal is not in the SET list, so the record keeps the year it was created
            ' with.
            f_intSQL("UPDATE nom_aporte_parafiscal SET ide_seccion ='" & ItemData(cboSeccion) & "', " & _
                    "nom_parafiscal ='" & f_strTextoSQL(txtNombreParafiscal.Text) & "', " & _
                    "val_parafiscal ='" & Str((txtValorParafiscal.Text)) & "', " & _
                    "por_parafiscal ='" & Str((txtPorcentajeParafiscal.Text)) & "', " & _
                    "cod_cuenta_presupuesto ='" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "', " & _
                    "nom_cuenta_presupuesto ='" & f_strTextoSQL(txtCuentaPresupuesto.Text) & "', " & _
                    "cod_cuenta_debito_causacion ='" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "', " & _
                    "nom_cuenta_debito_causacion ='" & f_strTextoSQL(txtCuentaDebitoCausacion.Text) & "', " & _
                    "cod_cuenta_credito_causacion ='" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "', " & _
                     "nom_cuenta_credito_causacion ='" & f_strTextoSQL(txtCuentaCreditoCausacion.Text) & "', " & _
                     "cod_cuenta_banco_pago ='" & f_strTextoSQL(txtCodigoBancoPago.Text) & "', " & _
                     "nom_cuenta_banco_pago ='" & f_strTextoSQL(txtCuentaBancoPago.Text) & "', " & _
                     "cod_tercero ='" & f_strTextoSQL(txtCodigo.Text) & "', " & _
                     "nit_tercero ='" & f_strTextoSQL(txtIdentificacion.Text) & "', " & _
                     "nom_tercero ='" & f_strTextoSQL(txtNombre.Text) & "', " & _
                     "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                     "WHERE ide_parafiscal ='" & frmAporteParafiscal.dgvAporteParafiscal.Rows(frmAporteParafiscal.dgvAporteParafiscal.CurrentRow.Index).Cells("ide_parafiscal").Value & "'", cn, g_Tran)
            ' Commits only after the update ran without raising; a failure leaves the rollback to
            ' btnAceptar_Click.
            g_Tran.Commit()
        End If
        ' Runs after either branch commits and triggers FormClosed, which disposes the form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates, asks for confirmation, saves, and marks the dialog OK. A No answer or failed
    ''' validation leaves the form open with nothing written.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ''=================================================================================================================
        ''VERIFICAMOS QUE LOS DATOS SI ESTEN CORRECTOS
        ''=================================================================================================================
        If f_blnDatosCorrectos() = False Then Exit Sub
        ''=================================================================================================================
        ''PREGUNTAMOS SI QUIERE GUARDAR
        ''=================================================================================================================
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The error handler is armed only after validation and confirmation, so it covers just the
        ' save.
        On Error GoTo Salir
        ''=================================================================================================================
        ''GUARDA EL PARAFISCAL
        ''=================================================================================================================
        Guardar_Aporte_Parafiscal()
        DialogResult = Windows.Forms.DialogResult.OK
' Execution falls into Salir on success as well as on error, so f_blnError("") runs on both paths.
' DeshacerTransaccion is called only when it returns True.
Salir:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub frmAporteParafiscalRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing in FormClosed releases the form as soon as it closes, whether through Cancel
        ' or after a save.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Button icons are loaded under On Error Resume Next so a failed resource load does not stop
    ''' the form from opening. On Error GoTo 0 then turns that suppression off for the rest of the
    ''' method.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''================================================================================================================
        On Error Resume Next
        ''==================================================================================================================
        ''CARGA LOS BOTONES
        ''==================================================================================================================
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills both combos right after InitializeComponent, so their items exist before Load runs.
    ''' Sections are limited to rows with ide_clase_nomina = 1.
    ''' </summary>
    Public Sub New()

        ' Llamada requerida por el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "ide_clase_nomina =1", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog is told which field is being chosen only through the shared g_strEnviar, and this
    ''' handler reads no return value from it. Focus then moves on to the debit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte Parafiscal")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leave handlers chain focus in a fixed order: budget code, debit code, credit code, bank
    ''' code, identification, then Accept.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every change to the code, including each keystroke, so the name box tracks partial
    ''' input: it stays empty until the text matches an account exactly.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        Dim dt As DataTable
        On Error GoTo Salir
        ''==================================================================================================================
        ''SI ESTA VACIO SALE DE UNA
        ''==================================================================================================================
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        ''==================================================================================================================
        ''SI NO ENCUENTRA CERRAR EL REGISTRO ANTIGUO Y BUSCAR EL NUEVO
        ''==================================================================================================================
        dt = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' Only exactly one row fills the name. Example: a code equal to one account's cod_cue and
        ' another's cod_equivalente returns two rows, so the name is cleared and validation later
        ' fails.
        If dt.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
' Any error, for example in the query, lands here, and f_blnError's result is ignored. dtCerrar is
' skipped on this path, and the name box keeps whatever it held before.
Salir:
        If f_blnError("") Then
            ''no hace nada solo es que no encuentre el dato que se busca
        End If
    End Sub

    ''' <summary>
    ''' Opens the accounting selector tagged for the debit accrual account, then moves focus to the
    ''' credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Parafiscal")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same selector as the debit button but with a different g_strEnviar tag, which is the only
    ''' thing that tells the two uses apart.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Parafiscal")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorParafiscal_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValorParafiscal.Leave
        ' Rewrites the value as a whole number with group separators, for example 1234567.6
        ' becomes 1,234,568 under en-US settings.
        txtValorParafiscal.Text = Format(f_Val((txtValorParafiscal.Text)), "N0")
    End Sub

    Private Sub txtPorcentajeParafiscal_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorcentajeParafiscal.Leave
        ' Rewrites the percentage with four decimals, for example 4 becomes 4.0000 under en-US
        ' settings.
        txtPorcentajeParafiscal.Text = Format(f_Val((txtPorcentajeParafiscal.Text)), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as the budget code, but against contabilidad and on cod_cue only, with no
    ''' equivalent-code match.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dt As DataTable
        On Error GoTo Salir
        ''==================================================================================================================
        ''SI ESTA VACIO SALE DE UNA
        ''==================================================================================================================
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        ''==================================================================================================================
        ''SI NO ENCUENTRA CERRAR EL REGISTRO ANTIGUO Y BUSCAR EL NUEVO
        ''==================================================================================================================
        dt = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' One matching postable account for the year fills the debit name; none or several clear
        ' it.
        If dt.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
Salir:
        If f_blnError("") Then
            ''no hace nada solo es que no encuentre el dato que se busca
        End If
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub

    ''' <summary>
    ''' Credit code lookup, identical in shape to the debit one but filling
    ''' txtCuentaCreditoCausacion.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dt As DataTable
        On Error GoTo Salir
        ''==================================================================================================================
        ''SI ESTA VACIO SALE DE UNA
        ''==================================================================================================================
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        ''==================================================================================================================
        ''SI NO ENCUENTRA CERRAR EL REGISTRO ANTIGUO Y BUSCAR EL NUEVO
        ''==================================================================================================================
        dt = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
Salir:
        If f_blnError("") Then
            ''no hace nada solo es que no encuentre el dato que se busca
        End If
    End Sub

    ''' <summary>
    ''' Only the amount type chosen in cboDepende is editable. ItemData "1" calls ActDes with True
    ''' for the value box and False for the percentage box. Any other code, including no selection,
    ''' reverses them. This matches the rule in f_blnDatosCorrectos that only one of the two may be
    ''' above zero.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ''==============================================================================================================
        ''SI DEPENDE DEL VALOR ACTIVA EL VALOR, SINO EL PORCENTAJE
        ''==============================================================================================================
        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            ActDes(txtPorcentajeParafiscal, False, Nothing, "Vacio", "Vacio")
            ActDes(txtValorParafiscal, True, Nothing, "Vacio", "Vacio")
            txtValorParafiscal.Focus()
        Else
            ActDes(txtPorcentajeParafiscal, True, Nothing, "Vacio", "Vacio")
            ActDes(txtValorParafiscal, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeParafiscal.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selector for the bank payment account. Focus then skips past the tercero selector straight
    ''' to the identification box.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Parafiscal")
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave
        txtIdentificacion.Focus()
    End Sub

    ''' <summary>
    ''' Bank code lookup, same query as the other accounting codes, filling txtCuentaBancoPago.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged
        Dim dt As DataTable
        On Error GoTo Salir
        ''==================================================================================================================
        ''SI ESTA VACIO SALE DE UNA
        ''==================================================================================================================
        If txtCodigoBancoPago.Text = "" Then Exit Sub
        ''==================================================================================================================
        ''SI NO ENCUENTRA CERRAR EL REGISTRO ANTIGUO Y BUSCAR EL NUEVO
        ''==================================================================================================================
        dt = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
Salir:
        If f_blnError("") Then
            ''no hace nada solo es que no encuentre el dato que se busca
        End If
    End Sub

    ''' <summary>
    ''' Opens the third-party selector tagged through g_strEnviar, then moves focus to Accept.
    ''' </summary>
    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero Parafiscal")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the tercero by exact nit_ter on every change, including when the box is cleared.
    ''' This handler sets no On Error, so a failing query raises to the code that changed the text.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dt As DataTable
        ''sino encuentra nada cerrar la tabla y poner el combo vacio
        dt = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strTextoSQL(txtIdentificacion.Text) & "'", g_strConexion)
        ''si encuentra uno solo coloca nombre y codigo en el formulario
        If dt.Rows.Count = 1 Then
            txtNombre.Text = dt.Rows(0)("nom_ter")
            txtCodigo.Text = dt.Rows(0)("cod_ter")
        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If
        dtCerrar(dt)
    End Sub
End Class
