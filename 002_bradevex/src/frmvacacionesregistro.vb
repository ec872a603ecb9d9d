''' <summary>
''' Captures or edits one vacation-contribution row in nom_aporte_vacaciones for a payroll section:
''' name, fixed value or percentage, class, budget and accounting accounts, and a third party.
''' Typing a code into an account or identification box runs a lookup that fills the matching name
''' box, and the validation checks those name boxes, so a code that resolves to no single row blocks
''' saving. Account and third-party picks go through shared selection dialogs that receive only the
''' tag written to g_strEnviar. Accept runs validation, confirmation, then an insert or an update
''' inside g_Tran. Which statement runs depends on g_blnEditando.
''' </summary>
Public Class frmvacacionesregistro

    ''' <summary>
    ''' Doubles every single quote so user text stays inside the quoted SQL literals built below;
    ''' for example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks the fields in screen order and stops at the first failure, showing a message and
    ''' focusing the offending control. Only the final Else returns True; every failing branch falls
    ''' off the end and returns the Boolean default, False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
        ElseIf Trim(txtFondoCesantias.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la prima.", MsgBoxStyle.Information, g_strApp)
            txtFondoCesantias.Focus()
        ElseIf cboClaseFondoCesantias.Text = "" Then
            MsgBox("Debe seleccionar la clase de fondo de giro.", MsgBoxStyle.Information, g_strApp)
            cboClaseFondoCesantias.Focus()
        ElseIf f_Val(txtValorFondoCesantias.Text) = 0 And f_Val(txtPorcentajeFondoCesantias.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
        ElseIf f_Val(txtValorFondoCesantias.Text) > 0 And f_Val(txtPorcentajeFondoCesantias.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        ElseIf txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBancoPago.Focus()
        ElseIf txtNombre.Text = "" Then
            MsgBox("Debe ingresar un tercero para la prima de servicios.", MsgBoxStyle.Information, g_strApp)
            txtNombre.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes the form to nom_aporte_vacaciones and then closes the form. Errors are not handled
    ''' here; they propagate to btnAceptar_Click, which decides about rolling back g_Tran.
    ''' </summary>
    Private Sub Guardar_Aporte_Cesantias()
        Dim blnNuevo As Boolean = True
        ' blnNuevo is True and never changes, so the second Case matches exactly when
        ' g_blnEditando is True. That makes False mean insert and True mean update.
        Select Case g_blnEditando
            Case False
                ' The duplicate test applies only to inserts and matches the same name within the
                ' same section; on a match the form stays open with focus on the name.
                If f_blnEncontrado("nom_aporte_vacaciones", "nom_aporte_vacaciones ='" & SqlTexto(txtFondoCesantias.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "ide_aporte_vacaciones", g_strConexion) Then
                    MsgBox("las vacaciones ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtFondoCesantias.Focus()
                    Exit Sub
                Else

                    ' The transaction is opened on cn and stored in the shared g_Tran, so the
                    ' error path in btnAceptar_Click can reach it.
                    g_Tran = cn.BeginTransaction

                    ' The id comes from f_strMaximoMas1, run on the same connection and
                    ' transaction as the insert. Str is used for the amounts because it always
                    ' writes a period as the decimal separator, whatever the regional settings.
                    ' The year is g_intAño.
                    Call f_intSQL("INSERT INTO nom_aporte_vacaciones (ide_aporte_vacaciones, nom_aporte_vacaciones, año_aporte_vacaciones, val_aporte_vacaciones, por_aporte_vacaciones, cla_aporte_vacaciones, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, cod_tercero, nit_tercero, nom_tercero, cod_depende, ide_seccion) VALUES ('" & f_strMaximoMas1("nom_aporte_vacaciones", "ide_aporte_vacaciones", cn, g_Tran) & "','" & SqlTexto(txtFondoCesantias.Text) & "','" & g_intAño & "','" & Str(f_Val(txtValorFondoCesantias.Text)) & "','" & Str(f_Val(txtPorcentajeFondoCesantias.Text)) & "','" & SqlTexto(cboClaseFondoCesantias.Text) & "','" & SqlTexto(txtCodigoPresupuesto.Text) & "','" & SqlTexto(txtCuentaPresupuesto.Text) & "','" & SqlTexto(txtCodigoDebitoCausacion.Text) & "','" & SqlTexto(txtCuentaDebitoCausacion.Text) & "','" & SqlTexto(txtCodigoCreditoCausacion.Text) & "','" & SqlTexto(txtCuentaCreditoCausacion.Text) & "','" & SqlTexto(txtCodigoBancoPago.Text) & "','" & SqlTexto(txtCuentaBancoPago.Text) & "','" & SqlTexto(txtCodigo.Text) & "','" & SqlTexto(txtIdentificacion.Text) & "','" & SqlTexto(txtNombre.Text) & "','" & ItemData(cboDepende) & "','" & ItemData(cboSeccion) & "')", cn, g_Tran)

                    g_Tran.Commit()
                End If
            Case blnNuevo
                g_Tran = cn.BeginTransaction
                ' The update leaves the year unchanged. It targets the row selected in
                ' frmvacaciones.dgvAporteCesantias, read from its ide_aporte_primaservicios cell,
                ' so that grid must have a current row when this runs.
                Call f_intSQL("UPDATE nom_aporte_vacaciones SET ide_seccion ='" & ItemData(cboSeccion) & "', " & "nom_aporte_vacaciones ='" & SqlTexto(txtFondoCesantias.Text) & "', " & "val_aporte_vacaciones ='" & Str(f_Val(txtValorFondoCesantias.Text)) & "', " & "por_aporte_vacaciones ='" & Str(f_Val(txtPorcentajeFondoCesantias.Text)) & "', " & "cla_aporte_vacaciones ='" & SqlTexto(cboClaseFondoCesantias.Text) & "', " & "cod_cuenta_presupuesto ='" & SqlTexto(txtCodigoPresupuesto.Text) & "', " & "nom_cuenta_presupuesto ='" & SqlTexto(txtCuentaPresupuesto.Text) & "', " & "cod_cuenta_debito_causacion ='" & SqlTexto(txtCodigoDebitoCausacion.Text) & "', " & "nom_cuenta_debito_causacion ='" & SqlTexto(txtCuentaDebitoCausacion.Text) & "', " & "cod_cuenta_credito_causacion ='" & SqlTexto(txtCodigoCreditoCausacion.Text) & "', " & "nom_cuenta_credito_causacion ='" & SqlTexto(txtCuentaCreditoCausacion.Text) & "', " & "cod_cuenta_banco_pago ='" & SqlTexto(txtCodigoBancoPago.Text) & "', " & "nom_cuenta_banco_pago ='" & SqlTexto(txtCuentaBancoPago.Text) & "', " & "cod_tercero ='" & SqlTexto(txtCodigo.Text) & "', " & "nit_tercero ='" & SqlTexto(txtIdentificacion.Text) & "', " & "nom_tercero ='" & SqlTexto(txtNombre.Text) & "', " & "cod_depende ='" & ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) & "' " & "WHERE ide_aporte_vacaciones ='" & frmvacaciones.dgvAporteCesantias.Rows.Item(frmvacaciones.dgvAporteCesantias.CurrentRow.Index).Cells("ide_aporte_primaservicios").Value & "'", cn, g_Tran)
                g_Tran.Commit()
        End Select
        ' Reached after either branch commits; the duplicate case left earlier through Exit Sub.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validation and the Yes/No confirmation run before the error handler is armed, so cancelling
    ''' changes nothing.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo SalirError

        Call Guardar_Aporte_Cesantias()
        Me.DialogResult = Windows.Forms.DialogResult.OK

' Success also falls through into this label, so whether DeshacerTransaccion runs on g_Tran
' depends only on what f_blnError returns.
SalirError:

        If f_blnError("") Then
            Call DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Disposing on close means each use needs a fresh instance of the form.
    ''' </summary>
    Private Sub frmvacacionesregistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image loading is wrapped in Resume Next so a missing resource leaves the buttons without
        ' images instead of stopping the load.
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Both combos are filled here, before Load, so cboSeccion and cboDepende already hold their
    ''' items, and ItemData reads their keys, by the time any handler runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Call InitializeComponent()

        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)

        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The upper-cased tag in g_strEnviar is all this form passes to the selection dialog; after
    ''' the modal dialog closes, focus moves to the next code box.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte vacaciones")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' The Leave handlers chain focus: budget, debit, credit, bank, identification, then Accept.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every text change. It looks up a budget account for g_intAño with rec_mov = 'S',
    ''' matching the text against either cod_cue or cod_equivalente.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo SalirError
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & SqlTexto(Me.txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & SqlTexto(Me.txtCodigoPresupuesto.Text) & "') " & "AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' Only a single match fills the name. If the text matches one account by cod_cue and
        ' another by cod_equivalente, the two rows clear the name, and validation then rejects it.
        If dtDatos.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        dtCerrar(dtDatos)

        Exit Sub

SalirError:

        f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte vacaciones")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte vacaciones")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorFondoCesantias_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorFondoCesantias.Leave
        ' Reformats the value with no decimals and with group separators; for example, 1234.6
        ' shows as 1,235 under an English culture, and f_Val parses it again when saving.
        txtValorFondoCesantias.Text = Format(f_Val(txtValorFondoCesantias.Text), "N0")
    End Sub

    Private Sub txtPorcentajeFondoCesantias_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeFondoCesantias.Leave
        ' Shows four decimals; for example, 12.5 becomes 12.5000.
        txtPorcentajeFondoCesantias.Text = Format(f_Val(txtPorcentajeFondoCesantias.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same single-match rule as the budget lookup, but against the contabilidad table by cod_cue
    ''' only. The credit and bank lookups below repeat this pattern for their own boxes.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo SalirError
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & SqlTexto(Me.txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtDatos.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If

        dtCerrar(dtDatos)

        Exit Sub

SalirError:

        f_blnError("")
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo SalirError
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & SqlTexto(Me.txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtDatos.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If

        dtCerrar(dtDatos)

        Exit Sub

SalirError:

        f_blnError("")
    End Sub

    ''' <summary>
    ''' Key "1" in cboDepende calls ActDes with True for the value box and False for the percentage
    ''' box, then focuses the value box. Every other key swaps those arguments and focuses the
    ''' percentage box.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                ActDes(txtPorcentajeFondoCesantias, False, Nothing, "Vacio", "Vacio")
                ActDes(txtValorFondoCesantias, True, Nothing, "Vacio", "Vacio")
                txtValorFondoCesantias.Focus()
            Case Else
                ActDes(txtPorcentajeFondoCesantias, True, Nothing, "Vacio", "Vacio")
                ActDes(txtValorFondoCesantias, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeFondoCesantias.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The tag names the bank-payment account so the shared accounting selection dialog can tell
    ''' this request from the debit and credit ones.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte vacaciones")
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged
        On Error GoTo SalirError
        If txtCodigoBancoPago.Text = "" Then Exit Sub
        Dim dtDatos As DataTable
        dtDatos = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & SqlTexto(Me.txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtDatos.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = dtDatos.Rows(0)("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If

        dtCerrar(dtDatos)

        Exit Sub

SalirError:

        f_blnError("")
    End Sub

    ''' <summary>
    ''' After the third-party dialog closes, focus goes straight to Accept, the last step of the
    ''' focus chain.
    ''' </summary>
    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero vacaciones")
        frmSelTercero.ShowDialog()
        Me.btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Has no error handler and queries tercero on each keystroke by exact nit_ter. Exactly one row
    ''' fills both txtNombre and txtCodigo; any other count clears both, and the empty name then
    ''' fails validation.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtdatos As DataTable = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & SqlTexto(txtIdentificacion.Text) & "'", g_strConexion)
        If dtdatos.Rows.Count = 1 Then
            txtNombre.Text = dtdatos.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtdatos.Rows(0).Item("cod_ter")

        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""

        End If

        dtCerrar(dtdatos)
    End Sub

End Class
