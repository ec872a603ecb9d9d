''' <summary>
''' Validates and saves one vacation contribution row into nom_aporte_vacaciones. The row holds a
''' section, a name, a fixed value or a percentage, budget and accounting accounts in traditional
''' and NIIF form, and a third party. Typing or picking a code fires that box's TextChanged handler,
''' which queries the year's accounts, budget or tercero table and fills the matching name boxes,
''' and those name boxes are what validation checks. On accept, f_blnDatosCorrectos gates
''' Guardar_Aporte_Cesantias, which uses the shared g_blnEditando flag to choose between an UPDATE
''' of the row selected in frmvacaciones' grid and an INSERT with a new key, each in its own
''' transaction on the shared connection cn. Leave handlers move focus along a fixed path: budget,
''' debit, credit, bank, identification, accept.
''' </summary>
Public Class frmvacacionesregistro

    ''' <summary>
    ''' Checks run in field order and stop at the first failure, which shows a message and focuses
    ''' the offending box. Exit Function leaves the Boolean at its default False, so only reaching
    ''' the end returns True. Name boxes such as txtCuentaPresupuesto are checked rather than code
    ''' boxes, so a code only counts once its lookup has found exactly one matching account.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", vbInformation, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If
        If Trim(txtFondoCesantias.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la prima.", vbInformation, g_strApp)
            txtFondoCesantias.Focus()
            Exit Function
        End If
        If cboClaseFondoCesantias.Text = "" Then
            MsgBox("Debe seleccionar la clase de fondo de giro.", vbInformation, g_strApp)
            cboClaseFondoCesantias.Focus()
            Exit Function
        End If
        ' Together with the next check this demands exactly one positive amount. Value 50,000 with
        ' percentage 0 passes. Both at 0 is rejected here, and value 50,000 with percentage 2.5 is
        ' rejected below.
        If f_Val(txtValorFondoCesantias.Text) = 0 And f_Val(Str(txtPorcentajeFondoCesantias.Text)) = 0 Then 'Si no hay valor de parámetro
            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", vbInformation, g_strApp)
            txtValorFondoCesantias.Focus()
            Exit Function
        End If
        If f_Val(txtValorFondoCesantias.Text) > 0 And f_Val(txtPorcentajeFondoCesantias.Text) > 0 Then 'Si hay valor de parámetro
            MsgBox("Debe ingresar un valor o porcentaje para la prima de servicios.", vbInformation, g_strApp)
            txtValorFondoCesantias.Focus()
            Exit Function
        End If
        ' Focus goes to the code box because the name box is filled by the code's lookup, not
        ' typed by the user.
        If txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la prima de servicios.", vbInformation, g_strApp)
            txtCodigoPresupuesto.Focus()
            Exit Function
        End If
        If txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", vbInformation, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Exit Function
        End If
        If txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la prima de servicios.", vbInformation, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If
        If txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para la prima de servicios.", vbInformation, g_strApp)
            txtCodigoBancoPago.Focus()
            Exit Function
        End If
        ' txtNombre is filled only by the identification lookup, so this fails whenever the typed
        ' identification does not match exactly one tercero.
        If txtNombre.Text = "" Then
            MsgBox("Debe ingresar un tercero para la prima de servicios.", vbInformation, g_strApp)
            txtNombre.Focus()
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' The two Select Case blocks on g_blnEditando are exclusive, so exactly one of the UPDATE or
    ''' INSERT paths runs. Errors raised inside are not handled here; they jump back to the handler
    ''' in btnAceptar_Click, which rolls back g_Tran.
    ''' </summary>
    Private Sub Guardar_Aporte_Cesantias()
        Select Case g_blnEditando
            Case True
                ' The UPDATE's key is read from the current row of frmvacaciones' grid, so that
                ' grid must still have a current row. A null CurrentRow raises an error after the
                ' transaction has begun, and the caller's handler then rolls it back.
                g_Tran = cn.BeginTransaction
                'Actualiza parámetro
                SqlS.f_intSQL("UPDATE nom_aporte_vacaciones SET ide_seccion ='" & ItemData(cboSeccion) & "', nom_aporte_vacaciones ='" & f_strSQL(txtFondoCesantias.Text) & "', val_aporte_vacaciones ='" & Str(txtValorFondoCesantias.Text) & "', por_aporte_vacaciones ='" & Str(txtPorcentajeFondoCesantias.Text) & "', cla_aporte_vacaciones ='" & f_strSQL(cboClaseFondoCesantias.Text) & "', cod_cuenta_presupuesto ='" & f_strSQL(txtCodigoPresupuesto.Text) & "', nom_cuenta_presupuesto ='" & f_strSQL(txtCuentaPresupuesto.Text) & "', cod_cuenta_debito_causacion ='" & f_strSQL(txtCodigoDebitoCausacion.Text) & "', nom_cuenta_debito_causacion ='" & f_strSQL(txtCuentaDebitoCausacion.Text) & "', cod_cuenta_credito_causacion ='" & f_strSQL(txtCodigoCreditoCausacion.Text) & "', nom_cuenta_credito_causacion ='" & f_strSQL(txtCuentaCreditoCausacion.Text) & "', cod_cuenta_debito_causacion_niif ='" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "', nom_cuenta_debito_causacion_niif ='" & f_strSQL(txtCuentaDebitoCausacionniif.Text) & "', cod_cuenta_credito_causacion_niif ='" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "', nom_cuenta_credito_causacion_niif ='" & f_strSQL(txtCuentaCreditoCausacionniif.Text) & "', cod_cuenta_banco_pago_niif ='" & f_strSQL(txtCodigoBancoPagoniif.Text) & "', nom_cuenta_banco_pago_niif ='" & f_strSQL(txtCuentaBancoPagoniif.Text) & "', cod_tercero ='" & f_strSQL(txtCodigo.Text) & "', nit_tercero ='" & f_strSQL(txtIdentificacion.Text) & "', nom_tercero ='" & f_strSQL(txtNombre.Text) & "', cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' WHERE ide_aporte_vacaciones ='" & frmvacaciones.dgvAporteCesantias.Rows(frmvacaciones.dgvAporteCesantias.CurrentRow.Index).Cells("ide_aporte_primaservicios").Value & "'", cn, g_Tran)
                g_Tran.Commit()
        End Select
        Select Case g_blnEditando 'Inserta el nuevo
            Case False
                ' The duplicate check runs before the transaction and on g_strConexion rather than
                ' cn. A name already present in the same section blocks the insert, while the same
                ' name in another section is allowed. Exit Sub skips both the insert and the Close
                ' call.
                If f_blnEncontrado("nom_aporte_vacaciones", "nom_aporte_vacaciones ='" & f_strSQL(txtFondoCesantias.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "ide_aporte_vacaciones", g_strConexion) Then
                    MsgBox("las vacaciones ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtFondoCesantias.Focus()
                    Exit Sub
                End If
                ' f_strMaximoMas1 computes the new key on cn inside g_Tran, the same transaction
                ' that then inserts the row. The year column takes g_intAño, which the UPDATE path
                ' never changes.
                g_Tran = cn.BeginTransaction

                'Inserta nuevo parámetro
                SqlS.f_intSQL("INSERT INTO nom_aporte_vacaciones (ide_aporte_vacaciones, nom_aporte_vacaciones, año_aporte_vacaciones, val_aporte_vacaciones, por_aporte_vacaciones, cla_aporte_vacaciones, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, cod_cuenta_banco_pago_niif, nom_cuenta_banco_pago_niif, cod_tercero, nit_tercero, nom_tercero, cod_depende, ide_seccion) VALUES " & _
                                           "('" & f_strMaximoMas1("nom_aporte_vacaciones", "ide_aporte_vacaciones", cn, g_Tran) & "','" & f_strSQL(txtFondoCesantias.Text) & "','" & g_intAño & "','" & Str(txtValorFondoCesantias.Text) & "','" & Str(txtPorcentajeFondoCesantias.Text) & "','" & f_strSQL(cboClaseFondoCesantias.Text) & "','" & f_strSQL(txtCodigoPresupuesto.Text) & "','" & f_strSQL(txtCuentaPresupuesto.Text) & "','" & f_strSQL(txtCodigoDebitoCausacion.Text) & "','" & f_strSQL(txtCuentaDebitoCausacion.Text) & "','" & f_strSQL(txtCodigoCreditoCausacion.Text) & "','" & f_strSQL(txtCuentaCreditoCausacion.Text) & "','" & f_strSQL(txtCodigoBancoPago.Text) & "','" & f_strSQL(txtCuentaBancoPago.Text) & "','" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "','" & f_strSQL(txtCuentaDebitoCausacionniif.Text) & "','" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "','" & f_strSQL(txtCuentaCreditoCausacionniif.Text) & "','" & f_strSQL(txtCodigoBancoPagoniif.Text) & "','" & f_strSQL(txtCuentaBancoPagoniif.Text) & "','" & f_strSQL(txtCodigo.Text) & "','" & f_strSQL(txtIdentificacion.Text) & "','" & f_strSQL(txtNombre.Text) & "','" & ItemData(cboDepende) & "','" & ItemData(cboSeccion) & "')", cn, g_Tran)

                g_Tran.Commit()
        End Select

        ' Reached after either branch commits. Close fires FormClosed, which disposes the form.
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Validation and the confirmation prompt run before error trapping starts, so a failure
        ' there simply returns without touching g_Tran.
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", vbYesNo + vbQuestion, g_strApp) = vbNo Then Exit Sub
        On Error GoTo L0
        Guardar_Aporte_Cesantias() 'Datos de aporte
        Me.DialogResult = DialogResult.OK
' Control reaches L0 both after a successful save and after any error in Guardar_Aporte_Cesantias.
' DeshacerTransaccion runs only when f_blnError returns True, and on error DialogResult is never
' set to OK.
L0:
        If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close means this instance cannot be shown again, so each use needs a new
    ''' frmvacacionesregistro.
    ''' </summary>
    Private Sub frmvacacionesregistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The button images are cosmetic, so a missing resource is ignored instead of stopping the
        ' load. On Error GoTo 0 then restores normal error raising.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The combos are filled in the constructor, after InitializeComponent creates them, so
        ' they already hold their items before the form is shown.
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is read back from frmSelCuePresupuesto here; only the uppercase tag in the shared
    ''' g_strEnviar is set first. Any code that reaches txtCodigoPresupuesto is resolved by its
    ''' TextChanged handler.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte vacaciones")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Focus moves forward even when the box is left by mouse or Shift+Tab, so backward navigation
    ''' from here still lands on the debit code.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub


    ''' <summary>
    ''' Empty text exits before querying, so clearing the code keeps the budget name found earlier.
    ''' A name is shown only when exactly one movement account (rec_mov = 'S') of year g_intAño
    ''' matches by cod_cue or cod_equivalente. For example, a code matching cod_cue in one row and
    ''' cod_equivalente in another gives two rows and clears the name.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo L0
        If txtCodigoPresupuesto.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strSQL(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' The current debit code goes into the dialog's m_strCodigo before it opens. The chosen code
    ''' is then looked up by txtCodigoDebitoCausacion_TextChanged.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte vacaciones")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern for the credit account; afterwards focus moves on to the bank code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte vacaciones")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorFondoCesantias_Leave(sender As Object, e As EventArgs) Handles txtValorFondoCesantias.Leave
        ' Reformats on leave with N0, which rounds the parsed value to a whole number and adds
        ' current-culture group separators. For example, 1234567.6 becomes 1,234,568 where the
        ' comma groups digits. This formatted text is what later gets validated and saved.
        txtValorFondoCesantias.Text = Format(f_Val(txtValorFondoCesantias.Text), "N0")
    End Sub

    Private Sub txtPorcentajeFondoCesantias_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeFondoCesantias.Leave
        ' N4 keeps four decimals, so 2.5 becomes 2.5000, with the decimal mark set by the culture.
        txtPorcentajeFondoCesantias.Text = Format(f_Val(txtPorcentajeFondoCesantias.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Empty text exits early and leaves the earlier names in place. Exactly one traditional
    ''' movement account of the year fills the NIIF code, the NIIF name and the traditional name;
    ''' zero or several rows clear all three.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo L0
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            ' Setting the NIIF code fires txtCodigoDebitoCausacionniif_TextChanged, whose own
            ' lookup fills the NIIF name. The next line then overwrites that name with
            ' nom_cue_niif from this row.
            txtCodigoDebitoCausacionniif.Text = dt.Rows(0)("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = dt.Rows(0)("nom_cue_niif")
            txtCuentaDebitoCausacion.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub



    ''' <summary>
    ''' Same lookup as the debit code, but it writes the credit boxes. Setting the NIIF code here
    ''' also triggers the credit NIIF lookup before the NIIF name is overwritten from this row.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo L0
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif  FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = dt.Rows(0)("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dt.Rows(0)("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub


    ''' <summary>
    ''' Item data "1" (Fijo) passes True to ActDes for the fixed value box; any other dependency
    ''' passes True for the percentage box instead, and focus moves to that box. This pairs with the
    ''' rule in f_blnDatosCorrectos that exactly one of the two amounts is positive.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1" 'Fijo

                ActDes(txtPorcentajeFondoCesantias, False)
                ActDes(txtValorFondoCesantias, True)
                txtValorFondoCesantias.Focus()

            Case Else

                ActDes(txtPorcentajeFondoCesantias, True)
                ActDes(txtValorFondoCesantias, False)
                txtPorcentajeFondoCesantias.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' After the bank account dialog, focus skips the NIIF boxes and goes to the identification.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte vacaciones")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPago.Text
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.Leave
        txtIdentificacion.Focus()
    End Sub


    ''' <summary>
    ''' Same lookup as the debit code, for the bank payment account and its NIIF pair. Only the
    ''' traditional name, txtCuentaBancoPago, is validated before saving.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.TextChanged
        On Error GoTo L0
        If txtCodigoBancoPago.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCodigoBancoPagoniif.Text = dt.Rows(0)("cod_cue_niif")
            txtCuentaBancoPagoniif.Text = dt.Rows(0)("nom_cue_niif")
            txtCuentaBancoPago.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
            txtCodigoBancoPagoniif.Text = ""
            txtCuentaBancoPagoniif.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' The tercero dialog is opened with just the g_strEnviar tag. Name and code are filled by
    ''' txtIdentificacion_TextChanged when the identification changes.
    ''' </summary>
    Private Sub btnSeleccionarPersonal_Click(sender As Object, e As EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero vacaciones")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As EventArgs) Handles txtIdentificacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Unlike the account lookups, there is no empty-text exit or error handler here. Every change,
    ''' including clearing the box, queries tercero by nit_ter. Anything other than exactly one
    ''' match clears name and code, which then fails validation on txtNombre.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacion.TextChanged
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strSQL(txtIdentificacion.Text) & "'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtNombre.Text = dt.Rows(0)("nom_ter")
            txtCodigo.Text = dt.Rows(0)("cod_ter")
        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If
        dtCerrar(dt)
    End Sub

    ''' <summary>
    ''' The NIIF pickers check rbtsi and disable rbtno on the shared selection form before showing
    ''' it. These settings are not undone here after the dialog closes.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte vacaciones niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte vacaciones niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPagoniif.Focus()
    End Sub

    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte vacaciones niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPagoniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub

    ''' <summary>
    ''' NIIF lookups match cod_cue_niif with no tradicional filter and fill only the NIIF name.
    ''' Exactly one row is required; several rows sharing the NIIF code clear the name. These
    ''' handlers also run when a traditional lookup writes the NIIF code.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo L0
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dt.Rows(0)("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Credit counterpart of the NIIF lookup above.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo L0
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif  FROM contabilidad WHERE cod_cue_niif = '" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dt.Rows(0)("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Bank counterpart of the NIIF lookup. Its code and name are saved but not checked by
    ''' f_blnDatosCorrectos.
    ''' </summary>
    Private Sub txtCodigoBancoPagoniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPagoniif.TextChanged
        On Error GoTo L0
        If txtCodigoBancoPagoniif.Text = "" Then Exit Sub

        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strSQL(txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaBancoPagoniif.Text = dt.Rows(0)("nom_cue_niif")
        Else
            txtCuentaBancoPagoniif.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    'Duplica las comillas simples de un texto que va dentro de una consulta
    Private Function f_strSQL(ByVal valor As String) As String
        ' Applied to every text value placed between quotes in this form's SQL. For example,
        ' D'Ahorro becomes D''Ahorro, so the apostrophe stays inside the literal. Values produced
        ' by Str and ItemData are concatenated without passing through it.
        Return Replace(valor, "'", "''")
    End Function
End Class
