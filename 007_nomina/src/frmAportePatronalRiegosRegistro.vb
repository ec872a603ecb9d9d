''' <summary>
''' Records the company's occupational-risk contribution ('RIESGOS PROFESIONALES') for one payroll
''' section and risk entity. It either inserts a row into nom_aporte_patronal_arp or updates the row
''' selected in frmAportePatronalRiegos.dgvAportePatronal, depending on Variables.g_blnEditando. The
''' constructor fills the three combos, and Load finds the parent contribution id that an insert
''' needs. Each account-code box looks up its account name for Variables.g_intAño as the user types,
''' and the traditional codes also fill their NIIF pair. Accept validates, asks for confirmation and
''' saves inside the shared transaction Variables.g_Tran, which its error path hands to
''' SqlS.DeshacerTransaccion.
''' </summary>
Public Class frmAportePatronalRiegosRegistro
    ''' <summary>
    ''' Parent contribution id, read in Load and written as ide_patronal on insert. If the Load
    ''' query raises before the assignment, it keeps its previous value, which is 0 on a fresh form.
    ''' </summary>
    Private m_intIdeAportePatronal As Integer
    ''' <summary>
    ''' Filled in Load from the same row as m_intIdeAportePatronal.
    ''' </summary>
    Private m_strNombreAportePatronal As String

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a '...' SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Every text value in this form's SQL goes through it.
    ''' </summary>
    Private Function f_strSQL(ByVal p_strValor As String) As String
        Return Replace(p_strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run top to bottom, and only the first failure shows its message and gets focus. Any
    ''' failure falls out of the If without a Return, so the function gives Boolean's default False.
    ''' Only True lets btnAceptar_Click go on.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", vbInformation, Variables.g_strApp)
            cboSeccion.Focus()
        ElseIf cboEntidad.Text = "" Then
            MsgBox("Debe seleccionar la entidad de riesgos.", vbInformation, Variables.g_strApp)
            cboEntidad.Focus()
        ElseIf pg.f_Val(txtValorAporte.Text) = 0 And pg.f_Val(txtPorcentajeAporte.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", vbInformation, Variables.g_strApp)
            txtValorAporte.Focus()
        ElseIf pg.f_Val(txtValorAporte.Text) > 0 And pg.f_Val(txtPorcentajeAporte.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el aporte.", vbInformation, Variables.g_strApp)
            txtValorAporte.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el aporte.", vbInformation, Variables.g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el aporte.", vbInformation, Variables.g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el aporte.", vbInformation, Variables.g_strApp)
            txtCodigoCreditoCausacion.Focus()
        ElseIf txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para el aporte.", vbInformation, Variables.g_strApp)
            txtCodigoBancoPago.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub Guardar_Aporte_Patronal()
        Dim l_blnEditar As Boolean = True

        ' l_blnEditar is True, so this compares the shared flag with True. True updates the grid's
        ' current row, and any other value takes the insert path.
        Select Case Variables.g_blnEditando
            Case = l_blnEditar
                ' The transaction is opened on the shared Variables.cn and kept in
                ' Variables.g_Tran so that btnAceptar_Click's handler can reach it if the
                ' statement raises.
                Variables.g_Tran = Variables.cn.BeginTransaction()
                ' The key comes from the current row of frmAportePatronalRiegos.dgvAportePatronal,
                ' so that grid must have a CurrentRow. Str always writes a period decimal and a
                ' leading space for non-negative numbers: 2.5 becomes ' 2.5'. año_patronal_arp and
                ' ide_patronal are not in the SET list, so an edit keeps the row's year and parent
                ' id.
                SqlS.f_intSQL("UPDATE nom_aporte_patronal_arp SET ide_seccion ='" & pg.ItemData(cboSeccion) _
                        & "', nom_patronal_arp ='" & f_strSQL(cboEntidad.Text) _
                        & "', val_patronal_arp ='" & Str(pg.f_Val(txtValorAporte.Text)) _
                        & "', por_patronal_arp ='" & Str(pg.f_Val(txtPorcentajeAporte.Text)) _
                        & "', cod_cuenta_presupuesto ='" & f_strSQL(txtCodigoPresupuesto.Text) _
                        & "', nom_cuenta_presupuesto ='" & f_strSQL(txtCuentaPresupuesto.Text) _
                        & "', cod_cuenta_debito_causacion ='" & f_strSQL(txtCodigoDebitoCausacion.Text) _
                        & "', nom_cuenta_debito_causacion ='" & f_strSQL(txtCuentaDebitoCausacion.Text) _
                        & "', cod_cuenta_credito_causacion ='" & f_strSQL(txtCodigoCreditoCausacion.Text) _
                        & "', nom_cuenta_credito_causacion ='" & f_strSQL(txtCuentaCreditoCausacion.Text) _
                        & "', cod_cuenta_banco_pago ='" & f_strSQL(txtCodigoBancoPago.Text) _
                        & "', nom_cuenta_banco_pago ='" & f_strSQL(txtCuentaBancoPago.Text) _
                        & "', cod_cuenta_debito_causacion_niif ='" & f_strSQL(txtCodigoDebitoCausacionniif.Text) _
                        & "', nom_cuenta_debito_causacion_niif ='" & f_strSQL(txtCuentaDebitoCausacionniif.Text) _
                        & "', cod_cuenta_credito_causacion_niif ='" & f_strSQL(txtCodigoCreditoCausacionniif.Text) _
                        & "', nom_cuenta_credito_causacion_niif ='" & f_strSQL(txtCuentaCreditoCausacionniif.Text) _
                        & "', cod_cuenta_banco_pago_niif ='" & f_strSQL(txtCodigoBancoPagoniif.Text) _
                        & "', nom_cuenta_banco_pago_niif ='" & f_strSQL(txtCuentaBancoPagoniif.Text) _
                        & "', cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) _
                        & "' WHERE ide_patronal_arp ='" & frmAportePatronalRiegos.dgvAportePatronal.Rows(frmAportePatronalRiegos.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal_arp").Value & "'" _
                , Variables.cn, Variables.g_Tran)
                ' Reached only if f_intSQL returns without raising. Otherwise control jumps to the
                ' handler in btnAceptar_Click before the commit.
                Variables.g_Tran.Commit()
            Case Else
                ' Only inserts check for duplicates: same entity name, same section and the
                ' current Variables.g_intAño. The query uses Variables.g_strConexion, not the open
                ' transaction, and it runs before BeginTransaction.
                If SqlS.f_blnEncontrado("nom_aporte_patronal_arp", "nom_patronal_arp ='" & f_strSQL(cboEntidad.Text) _
                    & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) _
                    & "' AND año_patronal_arp = " & Variables.g_intAño _
                    , "ide_patronal_arp", Variables.g_strConexion) Then
                    MsgBox("El aporte patronal ya encuentra registrado.", vbInformation, Variables.g_strApp)
                    cboEntidad.Focus()
                    ' Leaves the form open with no DialogResult, so the user can pick another
                    ' entity.
                    Exit Sub
                Else
                    Variables.g_Tran = Variables.cn.BeginTransaction()
                    ' Pairs 23 column names with 23 values by position, so a column added or moved
                    ' here needs its value at the same place. The new key comes from
                    ' SqlS.f_strMaximoMas1, evaluated inside the same transaction while the
                    ' statement string is built. ide_patronal takes m_intIdeAportePatronal from
                    ' Load.
                    SqlS.f_intSQL("INSERT INTO nom_aporte_patronal_arp (" _
                                  & "ide_patronal_arp, " _
                                  & "nom_patronal_arp, " _
                                  & "año_patronal_arp, " _
                                  & "val_patronal_arp, " _
                                  & "por_patronal_arp, " _
                                  & "cod_cuenta_presupuesto, " _
                                  & "nom_cuenta_presupuesto, " _
                                  & "cod_cuenta_debito_causacion, " _
                                  & "nom_cuenta_debito_causacion, " _
                                  & "cod_cuenta_credito_causacion, " _
                                  & "nom_cuenta_credito_causacion, " _
                                  & "cod_cuenta_banco_pago, " _
                                  & "nom_cuenta_banco_pago, " _
                                  & "cod_cuenta_debito_causacion_niif, " _
                                  & "nom_cuenta_debito_causacion_niif, " _
                                  & "cod_cuenta_credito_causacion_niif, " _
                                  & "nom_cuenta_credito_causacion_niif, " _
                                  & "cod_cuenta_banco_pago_niif, " _
                                  & "nom_cuenta_banco_pago_niif, " _
                                  & "ide_patronal, " _
                                  & "ide_entidad, " _
                                  & "cod_depende, " _
                                  & "ide_seccion) " _
                                  & "VALUES ('" _
                                  & SqlS.f_strMaximoMas1("nom_aporte_patronal_arp", "ide_patronal_arp", Variables.cn, Variables.g_Tran) & "','" _
                                  & f_strSQL(cboEntidad.Text) & "','" _
                                  & Variables.g_intAño & "','" _
                                  & Str(pg.f_Val(txtValorAporte.Text)) & "','" _
                                  & Str(pg.f_Val(txtPorcentajeAporte.Text)) & "','" _
                                  & f_strSQL(txtCodigoPresupuesto.Text) & "','" _
                                  & f_strSQL(txtCuentaPresupuesto.Text) & "','" _
                                  & f_strSQL(txtCodigoDebitoCausacion.Text) & "','" _
                                  & f_strSQL(txtCuentaDebitoCausacion.Text) & "','" _
                                  & f_strSQL(txtCodigoCreditoCausacion.Text) & "','" _
                                  & f_strSQL(txtCuentaCreditoCausacion.Text) & "','" _
                                  & f_strSQL(txtCodigoBancoPago.Text) & "','" _
                                  & f_strSQL(txtCuentaBancoPago.Text) & "','" _
                                  & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "','" _
                                  & f_strSQL(txtCuentaDebitoCausacionniif.Text) & "','" _
                                  & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "','" _
                                  & f_strSQL(txtCuentaCreditoCausacionniif.Text) & "','" _
                                  & f_strSQL(txtCodigoBancoPagoniif.Text) & "','" _
                                  & f_strSQL(txtCuentaBancoPagoniif.Text) & "','" _
                                  & m_intIdeAportePatronal & "','" _
                                  & pg.ItemData(cboEntidad, cboEntidad.SelectedIndex) & "','" _
                                  & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "','" _
                                  & pg.ItemData(cboSeccion) & "')" _
                                  , Variables.cn, Variables.g_Tran)
                    Variables.g_Tran.Commit()
                End If
        End Select
        ' Tells the caller the save went through. Close then fires FormClosed, which disposes the
        ' form.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validation and the Yes/No question both come before any error handler is installed. A No
    ''' answer or failed validation touches no transaction.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub
            ' Guardar_Aporte_Patronal has no handler of its own, so any error raised in it,
            ' including the SQL calls, lands at error_handler here.
            On Error GoTo error_handler
            Guardar_Aporte_Patronal()
' The label is also reached after a successful save, when the form has already been closed. The
' transaction is passed to SqlS.DeshacerTransaccion only when pg.f_blnError() returns True.
error_handler:
            If pg.f_blnError() = True Then
                SqlS.DeshacerTransaccion(Variables.g_Tran)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposes on every close, whether by Cancel, the window box or a completed save.
    ''' </summary>
    Private Sub frmAportePatronalRiegosRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Missing icon resources must not stop the form from loading, so these two assignments
        ' ignore errors. On Error GoTo 0 clears that mode before the real handler is set.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

        On Error GoTo error_handler
        ' With g_strNormaniif = "N", the three NIIF code boxes and the NIIF
        ' pickers are disabled. The NIIF fields are still written on save, with whatever they
        ' hold.
        If Variables.g_strNormaniif = "N" Then
            pg.ActDes(txtCodigoCreditoCausacionniif, False, Nothing)
            pg.ActDes(txtCodigoDebitoCausacionniif, False, Nothing)
            pg.ActDes(txtCodigoBancoPagoniif, False, Nothing)
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
            btnSeleccionarCuentaniif.Enabled = False
        End If
        ' Rows(0) needs at least one row named 'RIESGOS PROFESIONALES'. With none, the access
        ' raises, control jumps to error_handler, and the member fields keep their earlier values.
        Dim l_dtbConsulta As New DataTable
        l_dtbConsulta = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE nom_patronal ='RIESGOS PROFESIONALES'", Variables.g_strConexion)
        m_intIdeAportePatronal = l_dtbConsulta.Rows(0)("ide_patronal")
        m_strNombreAportePatronal = l_dtbConsulta.Rows(0)("nom_patronal")
        pg.dtCerrar(l_dtbConsulta)
' Reached on success too, because no Exit Sub precedes the label, so pg.f_blnError() runs on every
' load.
error_handler:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' The combos are filled here, before Load. The id columns named (cod_depende, ide_entidad,
    ''' ide_seccion) match the columns that Guardar_Aporte_Patronal writes from these same combos.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, Variables.g_strConexion)
        SqlS.LlenarObjeto("nom_entidad_aporte_arp", "nom_tercero", "ide_entidad", "", "nom_tercero", cboEntidad, Variables.g_strConexion)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, Variables.g_strConexion)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' UCase turns the tag into 'CODIGO PRESUPUESTO APORTE PATRONAL RIESGOS' in the shared
        ' Variables.g_strEnviar before the picker opens as a modal dialog.
        Variables.g_strEnviar = UCase("Codigo Presupuesto Aporte Patronal Riesgos")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the budget code always moves focus to the debit code box, so Shift+Tab cannot stop
    ''' on the control before it.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' The typed code may match either cod_cue or cod_equivalente, within the current year and with
    ''' rec_mov = 'S'. Exactly one match fills the name. Zero or several matches clear it, and an
    ''' empty code clears it at once. With no Exit Sub before the label, pg.f_blnError() runs on
    ''' every keystroke.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged

        On Error GoTo error_handler
        If txtCodigoPresupuesto.Text = "" Then txtCuentaPresupuesto.Text = "" : Exit Sub
        Dim l_dtbConsulta As New DataTable
        l_dtbConsulta = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strSQL(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbConsulta.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = l_dtbConsulta.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        pg.dtCerrar(l_dtbConsulta)
error_handler:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Holds no Handles clause. It sets the debit tag without passing the current code to the
    ''' picker.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs)
        Variables.g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal Riesgos")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs)
        Variables.g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal Riesgos")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub


    ''' <summary>
    ''' The value is rounded to whole units with group separators for the current culture, e.g.
    ''' 1234567.6 is shown as '1,234,568' under an English culture.
    ''' </summary>
    Private Sub txtValorAporte_Leave(sender As Object, e As EventArgs) Handles txtValorAporte.Leave
        txtValorAporte.Text = Format(pg.f_Val(txtValorAporte.Text), "N0")
    End Sub
    ''' <summary>
    ''' The percentage is shown with four decimals, e.g. 2.5 becomes '2.5000' under an English
    ''' culture.
    ''' </summary>
    Private Sub txtPorcentajeAporte_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeAporte.Leave
        txtPorcentajeAporte.Text = Format(pg.f_Val(txtPorcentajeAporte.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As EventArgs)
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Holds no Handles clause. Unlike txtCodigoDebitoCausacion_TextChanged_1, it leaves the name
    ''' as it is when the code is emptied and does not filter on tradicional.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs)

        On Error GoTo error_handler
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = l_dtbResultado.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
        Exit Sub
error_handler:
        pg.f_blnError()
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs)
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs)

        On Error GoTo error_handler
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = l_dtbResultado.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
        Exit Sub
error_handler:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' cod_depende '1' makes the contribution a fixed value, and any other code makes it a
    ''' percentage. The disabled box keeps its text, and that text still reaches f_blnDatosCorrectos
    ''' and both SQL statements.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        Select Case pg.ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                pg.ActDes(txtPorcentajeAporte, False, Nothing)
                pg.ActDes(txtValorAporte, True, Nothing)
                txtValorAporte.Focus()
            Case Else
                pg.ActDes(txtPorcentajeAporte, True, Nothing)
                pg.ActDes(txtValorAporte, False, Nothing)
                txtPorcentajeAporte.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Holds no Handles clause. It opens the account picker with the bank tag but without the
    ''' current code.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(sender As Object, e As EventArgs)
        Variables.g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal Riesgos")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Holds no Handles clause. Same lookup as the bank handler at 410, but it does not clear or
    ''' fill the NIIF boxes.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(sender As Object, e As EventArgs)
        On Error GoTo error_handler
        If txtCodigoBancoPago.Text = "" Then Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCuentaBancoPago.Text = l_dtbResultado.Rows(0)("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
        Exit Sub
error_handler:
        pg.f_blnError()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(sender As Object, e As EventArgs)
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' The current debit code is handed to the picker through m_strCodigo before ShowDialog. Focus
    ''' then moves on to the credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click_1(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        Variables.g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal riesgos")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Only accounts marked tradicional = 'S' and rec_mov = 'S' for the year qualify. Setting the
    ''' NIIF code first fires its own TextChanged lookup, then the next line overwrites the NIIF
    ''' name with this row's nom_cue_niif. If cod_cue_niif or nom_cue_niif is NULL, converting
    ''' DBNull to String raises and the handler leaves the boxes partly filled.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged_1(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo error_handler
        If txtCodigoDebitoCausacion.Text = "" Then txtCuentaDebitoCausacion.Text = "" : txtCodigoDebitoCausacionniif.Text = "" : txtCuentaDebitoCausacionniif.Text = "" : Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCodigoDebitoCausacionniif.Text = l_dtbResultado.Rows(0)("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = l_dtbResultado.Rows(0)("nom_cue_niif")
            txtCuentaDebitoCausacion.Text = l_dtbResultado.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
error_handler:
        pg.f_blnError()

    End Sub

    ''' <summary>
    ''' Looks up by cod_cue_niif with no tradicional filter, whether the code was typed or set by
    ''' the debit handler. An empty code exits without clearing the name; the traditional handler
    ''' clears both boxes itself.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo error_handler
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)

        If l_dtbResultado.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = l_dtbResultado.Rows(0)("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
        Exit Sub
error_handler:
        pg.f_blnError()

    End Sub

    ''' <summary>
    ''' Credit counterpart of the debit handler at 330. It uses the same tradicional and rec_mov
    ''' filters, the same NIIF-then-name order and the same clearing of all three boxes on an empty
    ''' or unmatched code.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged_1(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo error_handler
        If txtCodigoCreditoCausacion.Text = "" Then txtCuentaCreditoCausacion.Text = "" : txtCodigoCreditoCausacionniif.Text = "" : txtCuentaCreditoCausacionniif.Text = "" : Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif  FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = l_dtbResultado.Rows(0)("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = l_dtbResultado.Rows(0)("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = l_dtbResultado.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
error_handler:
        pg.f_blnError()

    End Sub

    ''' <summary>
    ''' Credit NIIF lookup. It fills txtCuentaCreditoCausacionniif only on exactly one match for the
    ''' year and clears it otherwise.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo error_handler
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)

        If l_dtbResultado.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = l_dtbResultado.Rows(0)("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
        Exit Sub
error_handler:
        pg.f_blnError()

    End Sub

    ''' <summary>
    ''' Bank counterpart of the debit handler at 330. An empty code clears the bank name and both
    ''' NIIF bank boxes before exiting.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged_1(sender As Object, e As EventArgs) Handles txtCodigoBancoPago.TextChanged
        On Error GoTo error_handler
        If txtCodigoBancoPago.Text = "" Then txtCuentaBancoPago.Text = "" : txtCodigoBancoPagoniif.Text = "" : txtCuentaBancoPagoniif.Text = "" : Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strSQL(txtCodigoBancoPago.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCodigoBancoPagoniif.Text = l_dtbResultado.Rows(0)("cod_cue_niif")
            txtCuentaBancoPagoniif.Text = l_dtbResultado.Rows(0)("nom_cue_niif")
            txtCuentaBancoPago.Text = l_dtbResultado.Rows(0)("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
            txtCodigoBancoPagoniif.Text = ""
            txtCuentaBancoPagoniif.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
error_handler:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Bank NIIF lookup. An empty code exits without clearing txtCuentaBancoPagoniif.
    ''' </summary>
    Private Sub txtCodigoBancoPagoniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPagoniif.TextChanged
        On Error GoTo error_handler
        If txtCodigoBancoPagoniif.Text = "" Then Exit Sub

        Dim l_dtbResultado As New DataTable
        l_dtbResultado = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue_niif, rec_mov FROM contabilidad WHERE cod_cue_niif = '" & f_strSQL(txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If l_dtbResultado.Rows.Count = 1 Then
            txtCuentaBancoPagoniif.Text = l_dtbResultado.Rows(0)("nom_cue_niif")
        Else
            txtCuentaBancoPagoniif.Text = ""
        End If
        pg.dtCerrar(l_dtbResultado)
        Exit Sub
error_handler:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' For NIIF selection, the picker's rbtsi is checked and rbtno is disabled before it opens.
    ''' These settings are made on the shared frmSelCueContabilidad instance.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        Variables.g_strEnviar = UCase("Codigo Debito Causacion Aporte Patronal riesgos niif")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Passes the current credit code to the picker, then sends focus to the bank code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click_1(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        Variables.g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal riesgos")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    ''' <summary>
    ''' Same picker setup as the NIIF debit button, with rbtsi checked and rbtno disabled, followed
    ''' by focus on the NIIF bank code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        Variables.g_strEnviar = UCase("Codigo Credito Causacion Aporte Patronal riesgos niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPagoniif.Focus()
    End Sub

    ''' <summary>
    ''' Passes the current bank code and leaves the picker's radio buttons as they are, then moves
    ''' focus to Accept.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click_1(sender As Object, e As EventArgs) Handles btnSeleccionarCuenta.Click
        Variables.g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal riesgos")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPago.Text

        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' NIIF bank picker. It applies the same rbtsi/rbtno settings as the other NIIF buttons, then
    ''' moves focus to Accept.
    ''' </summary>
    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        Variables.g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal riesgos niif")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPagoniif.Text
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

End Class
