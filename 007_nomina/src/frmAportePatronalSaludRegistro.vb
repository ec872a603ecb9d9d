' Windows Forms dialog that creates or edits one row of nom_aporte_patronal_salud, the employer
' health contribution for a payroll section and health entity. The constructor fills the section,
' entity and dependency combos, and Load reads the 'SALUD' row of nom_aporte_patronal, whose id
' goes into ide_patronal on insert. Typing a budget or accounting code runs a lookup for the
' current year g_intAño that fills the account name and, for accounting codes, the NIIF code and
' name. Accept validates the form, asks for confirmation, then inserts or updates inside a
' transaction on the shared connection cn, chosen by the global g_blnEditando.
Imports SySObjects
Imports FirebirdSql.Data.FirebirdClient

Public Class frmAportePatronalSaludRegistro
    ''' <summary>
    ''' Set in Load from the first nom_aporte_patronal row named 'SALUD'. Only the insert writes it,
    ''' into ide_patronal; the update leaves that column as it was.
    ''' </summary>
    Private m_intIdeAportePatronal As Integer
    ''' <summary>
    ''' Filled from the same 'SALUD' row as the id above.
    ''' </summary>
    Private m_strNombreAportePatronal As String

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message, focuses
    ''' the field and returns False through the function's default value. The NIIF accounts are not
    ''' checked, so a record can be saved with them empty.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", vbInformation, g_strApp)
            cboSeccion.Focus()
        ElseIf cboEntidad.Text = "" Then
            MsgBox("Debe seleccionar la entidad de salud.", vbInformation, g_strApp)
            cboEntidad.Focus()
        ElseIf f_Val(txtValorAporte.Text) = 0 And f_Val(txtPorcentajeAporte.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", vbInformation, g_strApp)
            txtValorAporte.Focus()
        ElseIf f_Val(txtValorAporte.Text) > 0 And f_Val(txtPorcentajeAporte.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", vbInformation, g_strApp)
            txtValorAporte.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el aporte.", vbInformation, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el aporte.", vbInformation, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el aporte.", vbInformation, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        ElseIf txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para el aporte.", vbInformation, g_strApp)
            txtCodigoBancoPago.Focus()
        Else : Return True
        End If
    End Function

    ''' <summary>
    ''' Select Case True runs the first case whose expression is True, so g_blnEditando alone
    ''' decides between update and insert. Any SQL error is raised to the On Error handler in
    ''' btnAceptar_Click, which undoes g_Tran.
    ''' </summary>
    Private Sub Guardar_Aporte_Patronal()
        Select Case True
            Case g_blnEditando
                ' The transaction is committed right after the single statement. On failure it
                ' stays open until the caller's handler undoes it.
                g_Tran = cn.BeginTransaction
                ' Str writes the numbers with a period as the decimal separator whatever the
                ' current culture. The row to change is found through the ide_patronal_salud cell
                ' of the current row of the grid on frmAportePatronalSalud, so that grid must have
                ' a current row while editing. Year, entity id and ide_patronal are not rewritten.
                f_intSQL("UPDATE nom_aporte_patronal_salud SET " _
                        & "ide_seccion ='" & ItemData(cboSeccion) _
                        & "', nom_patronal_salud ='" & f_strComilla(cboEntidad.Text) _
                        & "', val_patronal_salud ='" & Str(f_Val(txtValorAporte.Text)) _
                        & "', por_patronal_salud ='" & Str(f_Val(txtPorcentajeAporte.Text)) _
                        & "', cod_cuenta_presupuesto ='" & f_strComilla(Me.txtCodigoPresupuesto.Text) _
                        & "', nom_cuenta_presupuesto ='" & f_strComilla(Me.txtCuentaPresupuesto.Text) _
                        & "', cod_cuenta_debito_causacion ='" & f_strComilla(Me.txtCodigoDebitoCausacion.Text) _
                        & "', nom_cuenta_debito_causacion ='" & f_strComilla(Me.txtCuentaDebitoCausacion.Text) _
                        & "', cod_cuenta_credito_causacion ='" & f_strComilla(Me.txtCodigoCreditoCausacion.Text) _
                        & "', nom_cuenta_credito_causacion ='" & f_strComilla(Me.txtCuentaCreditoCausacion.Text) _
                        & "', cod_cuenta_banco_pago ='" & f_strComilla(Me.txtCodigoBancoPago.Text) _
                        & "', nom_cuenta_banco_pago ='" & f_strComilla(Me.txtCuentaBancoPago.Text) _
                        & "', cod_cuenta_debito_causacion_niif ='" & f_strComilla(Me.txtCodigoDebitoCausacionniif.Text) _
                        & "', nom_cuenta_debito_causacion_niif ='" & f_strComilla(Me.txtCuentaDebitoCausacionniif.Text) _
                        & "', cod_cuenta_credito_causacion_niif ='" & f_strComilla(Me.txtCodigoCreditoCausacionniif.Text) _
                        & "', nom_cuenta_credito_causacion_niif ='" & f_strComilla(Me.txtCuentaCreditoCausacionniif.Text) _
                        & "', cod_cuenta_banco_pago_niif ='" & f_strComilla(Me.txtCodigoBancoPagoniif.Text) _
                        & "', nom_cuenta_banco_pago_niif ='" & f_strComilla(Me.txtCuentaBancoPagoniif.Text) _
                        & "', cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) _
                        & "' WHERE ide_patronal_salud ='" & frmAportePatronalSalud.dgvAportePatronal.Rows(frmAportePatronalSalud.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal_salud").Value & "'", cn, g_Tran)
                g_Tran.Commit()
            Case Else
                'Validar datos repetidos
                If f_blnEncontrado("nom_aporte_patronal_salud", "nom_patronal_salud ='" & f_strComilla(cboEntidad.Text) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND año_patronal_salud = " & g_intAño, "ide_patronal_salud", g_strConexion) Then
                    MsgBox("El aporte patronal ya encuentra registrado.", vbInformation, g_strApp)
                    cboEntidad.Focus()
                    ' Leaving here skips Close and DialogResult, so the dialog stays open for
                    ' another entity to be picked.
                    Exit Sub
                Else
                    g_Tran = cn.BeginTransaction
                    ' The new key comes from f_strMaximoMas1, called on the same connection and
                    ' transaction as the insert. The stored year is g_intAño, ide_entidad comes
                    ' from the entity combo's item data, and ide_patronal comes from the value
                    ' read in Load.
                    f_intSQL("INSERT INTO nom_aporte_patronal_salud (ide_patronal_salud, nom_patronal_salud, año_patronal_salud, val_patronal_salud, por_patronal_salud, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, cod_cuenta_banco_pago_niif, nom_cuenta_banco_pago_niif, ide_patronal, ide_entidad, cod_depende, ide_seccion) VALUES ('" _
                            & f_strMaximoMas1("nom_aporte_patronal_salud", "ide_patronal_salud", cn, g_Tran) _
                            & "','" & f_strComilla(cboEntidad.Text) _
                            & "','" & g_intAño _
                            & "','" & Str(f_Val(txtValorAporte.Text)) _
                            & "','" & Str(f_Val(txtPorcentajeAporte.Text)) _
                            & "','" & f_strComilla(Me.txtCodigoPresupuesto.Text) _
                            & "','" & f_strComilla(Me.txtCuentaPresupuesto.Text) _
                            & "','" & f_strComilla(Me.txtCodigoDebitoCausacion.Text) _
                            & "','" & f_strComilla(Me.txtCuentaDebitoCausacion.Text) _
                            & "','" & f_strComilla(Me.txtCodigoCreditoCausacion.Text) _
                            & "','" & f_strComilla(Me.txtCuentaCreditoCausacion.Text) _
                            & "','" & f_strComilla(Me.txtCodigoBancoPago.Text) _
                            & "','" & f_strComilla(Me.txtCuentaBancoPago.Text) _
                            & "','" & f_strComilla(Me.txtCodigoDebitoCausacionniif.Text) _
                            & "','" & f_strComilla(Me.txtCuentaDebitoCausacionniif.Text) _
                            & "','" & f_strComilla(Me.txtCodigoCreditoCausacionniif.Text) _
                            & "','" & f_strComilla(Me.txtCuentaCreditoCausacionniif.Text) _
                            & "','" & f_strComilla(Me.txtCodigoBancoPagoniif.Text) _
                            & "','" & f_strComilla(Me.txtCuentaBancoPagoniif.Text) _
                            & "','" & m_intIdeAportePatronal _
                            & "','" & ItemData(cboEntidad, cboEntidad.SelectedIndex) _
                            & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) _
                            & "','" & ItemData(cboSeccion) & "')", cn, g_Tran)
                    g_Tran.Commit()

                End If
        End Select
        ' Closing raises FormClosed, which disposes this form.
        Me.Close()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Saving happens only after validation passes and the user answers Yes.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub
            ' The Mostrar label is reached both after an error and after a normal return from
            ' Guardar_Aporte_Patronal. The rollback therefore depends on f_blnError returning True
            ' only when an error is pending.
            On Error GoTo Mostrar
            Guardar_Aporte_Patronal()

Mostrar:
            ' DeshacerTransaccion receives the g_Tran opened by the save, so the transaction that
            ' failed is the one undone.
            If f_blnError("") Then DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmAportePatronalSaludRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means an instance cannot be shown again after it is closed, including
        ' after a save.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing button image is ignored. On Error GoTo 0 clears that setting before the real
        ' handler is installed, so later errors do not pass silently.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
        On Error GoTo Mostrar

        ' When g_strNormaniif is "N", the NIIF codes cannot be entered or picked by
        ' hand.
        If g_strNormaniif = "N" Then
            ' Only manual entry and picking are blocked. The debit, credit and bank lookups below
            ' still write the NIIF codes and names taken from the traditional account.
            ActDes(txtCodigoCreditoCausacionniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoDebitoCausacionniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoBancoPagoniif, False, Nothing, "Vacio", "Vacio")

            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
            btnSeleccionarCuentaniif.Enabled = False
        End If

        Dim dtParaf As DataTable
        ' Only the first 'SALUD' row is used. If there is none, Rows(0) raises, control jumps to
        ' Mostrar, and the id stays 0 for later inserts.
        dtParaf = f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE nom_patronal ='SALUD' ", g_strConexion)
        m_intIdeAportePatronal = dtParaf.Rows(0).Item("ide_patronal")
        m_strNombreAportePatronal = dtParaf.Rows(0).Item("nom_patronal")
        dtCerrar(dtParaf)

        Exit Sub

Mostrar:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' InitializeComponent must run first because LlenarObjeto fills combos that it creates. The
    ''' lists are loaded once per instance, at construction.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)

        LlenarObjeto("nom_entidad_aporte_salud", "nom_tercero", "ide_entidad", "", "nom_tercero", cboEntidad, g_strConexion, -1)

        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' The upper-cased tag in g_strEnviar is the only thing this handler sets before showing
        ' the budget selector, so it must be assigned before ShowDialog. Focus then follows the
        ' order budget, debit, credit, bank, Accept.
        g_strEnviar = UCase("Codigo Presupuesto Aporte Patronal Salud")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Each Leave handler moves focus to the next code box in that order, so leaving a code box
    ''' skips the value, percentage and name fields.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo Mostrar
        ' An empty code clears the name and returns before any query runs.
        If txtCodigoPresupuesto.Text = "" Then txtCuentaPresupuesto.Text = "" : Exit Sub
        Dim dtParaf As DataTable
        ' A match on either cod_cue or cod_equivalente counts, restricted to the working year and
        ' rec_mov 'S'. Exactly one row must come back. If the text matches the cod_cue of one
        ' account and the cod_equivalente of another, two rows return, the name is cleared, and
        ' validation then refuses the save.
        dtParaf = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strComilla(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strComilla(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                txtCuentaPresupuesto.Text = dtParaf.Rows(0).Item("nom_cue")
            Case Else
                txtCuentaPresupuesto.Text = ""
        End Select
        dtCerrar(dtParaf)
        Exit Sub
Mostrar:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Salud")
        ' The current code is passed to the selector in m_strCodigo before it opens.
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Salud")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAporte.Leave
        ' Reformats with the current culture's group separator and no decimals, for example
        ' 1234567.8 becomes 1,234,568 in an English culture. Validation and saving read the text
        ' back through f_Val.
        txtValorAporte.Text = Format(f_Val(txtValorAporte.Text), "N0")
    End Sub

    Private Sub txtPorcentajeAporte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeAporte.Leave
        ' Keeps four decimals, for example 8.5 becomes 8.5000.
        txtPorcentajeAporte.Text = Format(f_Val(txtPorcentajeAporte.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo Mostrar

        ' Clearing the traditional code also clears both NIIF boxes. The NIIF code's own
        ' TextChanged then exits early because its text is empty.
        If txtCodigoDebitoCausacion.Text = "" Then txtCuentaDebitoCausacion.Text = "" : txtCodigoDebitoCausacionniif.Text = "" : txtCuentaDebitoCausacionniif.Text = "" : Exit Sub

        'en el evento TextChanged, se ejecuta un query al escribirse en la caja de Texto.
        On Error GoTo Mostrar
        Dim dtParaf As DataTable
        ' Only traditional accounts (tradicional 'S') that accept movements in the working year
        ' qualify.
        dtParaf = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComilla(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                ' Setting the NIIF code fires its TextChanged lookup by cod_cue_niif. The next
                ' line then overwrites the NIIF name with the one from this row, so this row's
                ' name is what remains.
                txtCodigoDebitoCausacionniif.Text = dtParaf.Rows(0).Item("cod_cue_niif")
                txtCuentaDebitoCausacionniif.Text = dtParaf.Rows(0).Item("nom_cue_niif")
                txtCuentaDebitoCausacion.Text = dtParaf.Rows(0).Item("nom_cue")
            Case Else
                ' Zero or several matches clear the name, which makes validation block the save
                ' until a unique code is entered.
                txtCuentaDebitoCausacion.Text = ""
                txtCodigoDebitoCausacionniif.Text = ""
                txtCuentaDebitoCausacionniif.Text = ""
        End Select
        dtCerrar(dtParaf)

        Exit Sub

Mostrar:
        f_blnError("")
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo Mostrar

        If txtCodigoCreditoCausacion.Text = "" Then txtCuentaCreditoCausacion.Text = "" : txtCodigoCreditoCausacionniif.Text = "" : txtCuentaCreditoCausacionniif.Text = "" : Exit Sub

        Dim dtParaf As DataTable
        dtParaf = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif  FROM contabilidad WHERE cod_cue = '" & f_strComilla(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                txtCodigoCreditoCausacionniif.Text = dtParaf.Rows(0).Item("cod_cue_niif")
                txtCuentaCreditoCausacionniif.Text = dtParaf.Rows(0).Item("nom_cue_niif")
                txtCuentaCreditoCausacion.Text = dtParaf.Rows(0).Item("nom_cue")
            Case Else
                txtCuentaCreditoCausacion.Text = ""
                txtCodigoCreditoCausacionniif.Text = ""
                txtCuentaCreditoCausacionniif.Text = ""
        End Select
        dtCerrar(dtParaf)
        Exit Sub
Mostrar:
        f_blnError("")
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Item data "1" allows a fixed value and disables the percentage; any other entry,
        ' including no selection, does the reverse. Together with the validation, only the enabled
        ' field should end up non-zero.
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                ActDes(txtPorcentajeAporte, False, Nothing, "Vacio", "Vacio")
                ActDes(txtValorAporte, True, Nothing, "Vacio", "Vacio")
                txtValorAporte.Focus()
            Case Else
                ActDes(txtPorcentajeAporte, True, Nothing, "Vacio", "Vacio")
                ActDes(txtValorAporte, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeAporte.Focus()
        End Select
    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        ' Last step of the traditional chain. After picking, focus goes to Accept.
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPago.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged
        On Error GoTo Mostrar
        ' As with debit, an empty bank code clears the bank name and both NIIF bank boxes.
        If txtCodigoBancoPago.Text = "" Then txtCuentaBancoPago.Text = "" : txtCodigoBancoPagoniif.Text = "" : txtCuentaBancoPagoniif.Text = "" : Exit Sub
        Dim dtParaf As DataTable
        ' Same filters as the debit lookup: traditional, movement-accepting accounts of the
        ' working year. A single match also fills the NIIF bank pair.
        dtParaf = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComilla(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                txtCodigoBancoPagoniif.Text = dtParaf.Rows(0).Item("cod_cue_niif")
                txtCuentaBancoPagoniif.Text = dtParaf.Rows(0).Item("nom_cue_niif")
                txtCuentaBancoPago.Text = dtParaf.Rows(0).Item("nom_cue")
            Case Else
                txtCuentaBancoPago.Text = ""
                txtCodigoBancoPagoniif.Text = ""
                txtCuentaBancoPagoniif.Text = ""
        End Select
        dtCerrar(dtParaf)
        Exit Sub
Mostrar:
        f_blnError("")
    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoDebitoCausacionniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo Mostrar
        ' An empty NIIF code returns without clearing the NIIF name. The traditional handlers
        ' clear both boxes together.
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub
        Dim dtParaf As DataTable
        ' Matches on cod_cue_niif for the working year without the tradicional filter, so any
        ' movement-accepting account with that NIIF code can match.
        dtParaf = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strComilla(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                txtCuentaDebitoCausacionniif.Text = dtParaf.Rows(0).Item("nom_cue_niif")
            Case Else
                txtCuentaDebitoCausacionniif.Text = ""
        End Select
        dtCerrar(dtParaf)
        Exit Sub
Mostrar:
        f_blnError("")
    End Sub

    Private Sub txtCodigoCreditoCausacionniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo Mostrar
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub
        Dim dtParaf As DataTable
        ' Same lookup as the NIIF debit code, applied to the credit account.
        dtParaf = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strComilla(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                txtCuentaCreditoCausacionniif.Text = dtParaf.Rows(0).Item("nom_cue_niif")
            Case Else
                txtCuentaCreditoCausacionniif.Text = ""
        End Select
        dtCerrar(dtParaf)
        Exit Sub
Mostrar:
        f_blnError("")
    End Sub

    Private Sub txtCodigoBancoPagoniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPagoniif.TextChanged
        On Error GoTo Mostrar
        If txtCodigoBancoPagoniif.Text = "" Then Exit Sub
        Dim dtParaf As DataTable
        ' Same lookup again for the NIIF bank account. Zero or several matches blank the name.
        dtParaf = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strComilla(txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        Select Case dtParaf.Rows.Count
            Case 1
                txtCuentaBancoPagoniif.Text = dtParaf.Rows(0).Item("nom_cue_niif")
            Case Else
                txtCuentaBancoPagoniif.Text = ""
        End Select
        dtCerrar(dtParaf)
        Exit Sub
Mostrar:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebitoniif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Salud niif")
        ' Before opening the shared selector, its rbtsi choice is checked and rbtno is disabled,
        ' so the user cannot switch away from rbtsi while picking a NIIF code.
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCreditoniif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Salud niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPagoniif.Focus()
    End Sub

    Private Sub btnSeleccionarCuentaniif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuentaniif.Click
        ' Last step of the NIIF chain, ending on Accept like the traditional one.
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPagoniif.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so text stays inside one SQL string literal, for example O'Neil
    ''' becomes O''Neil. An empty string comes back empty.
    ''' </summary>
    Private Function f_strComilla(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

End Class
