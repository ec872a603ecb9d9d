''' <summary>
''' Registers or edits one salary retroactive record for the current year g_intAño. Code text boxes
''' look up account names as the user types, and those name boxes must be filled before the form
''' passes validation. Accepting validates the form, asks for confirmation, then updates or inserts
''' the row inside g_Tran. g_blnEditando decides between update and insert, and an update targets
''' the current row of frmRetroactivoSueldo's grid. blnGuardado becomes True only after a commit,
''' and only then does the dialog return OK.
''' </summary>
Public Class frmRetroactivoSueldoRegistro
    ''' <summary>
    ''' Set only at the end of Guardar_Retroactivo, after a commit. It stays False when the
    ''' duplicate-name check aborts, so btnAceptar_Click does not report OK.
    ''' </summary>
    Private blnGuardado As Boolean = False
#Region "Funciones Locales"
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal. For example,
    ''' Don't becomes Don''t.
    ''' </summary>
    Private Function f_strComillas(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function
    ''' <summary>
    ''' Checks the fields in a fixed order, stopping at the first failure. A failure shows a
    ''' message, moves focus to the related control and returns False; the result is True only when
    ''' every check passes. Exactly one of value and percentage must be nonzero: a value of 500,000
    ''' with a percentage of 0 passes, while both 0 or both above 0 fail.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        f_blnDatosCorrectos = False
        If txtNombreRetroactivo.Text = "" Then
            MsgBox("Debe ingresar el nombre de auxilio.", MsgBoxStyle.Information, g_strApp)
            txtNombreRetroactivo.Focus()
            Exit Function
        ElseIf f_Val(txtValorRetroactivo.Text) = 0 And f_Val(txtPorcentajeRetroactivo.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtValorRetroactivo.Focus()
            Exit Function
        ElseIf f_Val(txtValorRetroactivo.Text) > 0 And f_Val(txtPorcentajeRetroactivo.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtValorRetroactivo.Focus()
            Exit Function
        ElseIf f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
            Exit Function
        ElseIf f_Val(txtSalarioDesde.Text) = 0 And f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
            Exit Function
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
            Exit Function
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Exit Function
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function
    ''' <summary>
    ''' Update and insert each run one statement in g_Tran and commit it. After either succeeds, the
    ''' record is marked saved and the form closes.
    ''' </summary>
    Private Sub Guardar_Retroactivo()
        Const blnEditar As Boolean = True
        ' Compares the global flag with the True constant, so a True value takes the update branch
        ' and a False value inserts.
        Select Case g_blnEditando
            Case blnEditar
                g_Tran = cn.BeginTransaction
                ' The record updated is whichever row is current in frmRetroactivoSueldo's grid at
                ' save time. Numeric boxes pass through Str and text boxes through f_strComillas.
                ' cod_depende is read with ItemData for the combo's selected index.
                SqlS.f_intSQL("UPDATE nom_retroactivo_sueldo SET nom_retroactivo ='" & f_strComillas(txtNombreRetroactivo.Text) & "', val_retroactivo ='" & Str(txtValorRetroactivo.Text) & "', por_retroactivo ='" & Str(txtPorcentajeRetroactivo.Text) & "', sal_desde ='" & Str(txtSalarioDesde.Text) & "', sal_hasta ='" & Str(txtSalarioHasta.Text) & "', cod_cuenta_presupuesto ='" & f_strComillas(txtCodigoPresupuesto.Text) & "', nom_cuenta_presupuesto ='" & f_strComillas(txtCuentaPresupuesto.Text) & "', cod_cuenta_debito_causacion ='" & f_strComillas(txtCodigoDebitoCausacion.Text) & "', nom_cuenta_debito_causacion ='" & f_strComillas(txtCuentaDebitoCausacion.Text) & "', cod_cuenta_credito_causacion ='" & f_strComillas(txtCodigoCreditoCausacion.Text) & "', nom_cuenta_credito_causacion ='" & f_strComillas(txtCuentaCreditoCausacion.Text) & "', cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' WHERE ide_retroactivo ='" & frmRetroactivoSueldo.dgvRetroactivo.Rows(frmRetroactivoSueldo.dgvRetroactivo.CurrentRow.Index).Cells("ide_retroactivo").Value & "'", cn, g_Tran)
                g_Tran.Commit()
        Case Else
            ' The name must be unique within g_intAño, and this check runs only when inserting.
            ' When a match is found, the method exits before any transaction starts, so
            ' blnGuardado stays False and the form stays open.
            If SqlS.f_blnEncontrado("nom_retroactivo_sueldo", "nom_retroactivo ='" & f_strComillas(txtNombreRetroactivo.Text) & "' AND año_retroactivo ='" & g_intAño & "'", "ide_retroactivo", g_strConexion) = True Then
                MsgBox("El retroactivo ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                txtNombreRetroactivo.Focus()
                Exit Sub
            End If
            g_Tran = cn.BeginTransaction
            ' The new ide_retroactivo comes from SqlS.f_strMaximoMas1, which runs on the same
            ' connection and transaction as the insert. The year is written from g_intAño, the
            ' same year the duplicate check used.
            SqlS.f_intSQL("INSERT INTO nom_retroactivo_sueldo (ide_retroactivo, nom_retroactivo, año_retroactivo, val_retroactivo, por_retroactivo, sal_desde, sal_hasta, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_depende) VALUES ('" & SqlS.f_strMaximoMas1("nom_retroactivo_sueldo", "ide_retroactivo", cn, g_Tran) & "','" & f_strComillas(txtNombreRetroactivo.Text) & "','" & g_intAño & "','" & Str(txtValorRetroactivo.Text) & "','" & Str(txtPorcentajeRetroactivo.Text) & "','" & Str(txtSalarioDesde.Text) & "','" & Str(txtSalarioHasta.Text) & "','" & f_strComillas(txtCodigoPresupuesto.Text) & "','" & f_strComillas(txtCuentaPresupuesto.Text) & "','" & f_strComillas(txtCodigoDebitoCausacion.Text) & "','" & f_strComillas(txtCuentaDebitoCausacion.Text) & "','" & f_strComillas(txtCodigoCreditoCausacion.Text) & "','" & f_strComillas(txtCuentaCreditoCausacion.Text) & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) & "')", cn, g_Tran)
            g_Tran.Commit()
        End Select
        ' Reached only after one of the commits above.
        blnGuardado = True
        Me.Close()
    End Sub
#End Region
#Region "Eventos de Controles"
    ''' <summary>
    ''' Runs validation and then a Yes/No confirmation; either can stop the method before any
    ''' database work. Saving runs under On Error GoTo ErrorG. A successful save also falls through
    ''' into ErrorG, and there f_blnError decides whether g_Tran is undone with
    ''' SqlS.DeshacerTransaccion.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo ErrorG
        Guardar_Retroactivo()
        ' OK is returned only when the save reached its end. The duplicate-name exit leaves
        ' DialogResult unchanged.
        If blnGuardado Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
ErrorG:
        Dim strError As String = ""
        If f_blnError(strError) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub frmRetroactivoSueldoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading the images ignores errors, so a missing resource only leaves a button without
        ' its image. On Error GoTo 0 then restores normal error handling.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Fills cboDepende when the form is built, showing nom_depende and keying each item by
        ' cod_depende. ItemData later reads that key, both to save it and to switch between value
        ' and percentage.
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion)
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' Stores the upper-cased tag in g_strEnviar just before the modal budget selection dialog
        ' opens. Afterwards focus moves on to the debit code.
        g_strEnviar = UCase("Codigo Presupuesto Retroactivo")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' The Leave handlers give a fixed focus order: budget code, debit code, credit code, then
    ''' Aceptar.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke. Empty text exits and leaves the previous name in place. A code
    ''' matches either cod_cue or cod_equivalente, limited to the year g_intAño and rows with
    ''' rec_mov = 'S'. Exactly one row fills the name, while zero or several rows clear it. Errors
    ''' go to f_blnError and leave the name unchanged.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        Dim dtbDatos As DataTable
        On Error GoTo ErrorG
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        dtbDatos = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strComillas(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strComillas(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtbDatos.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtbDatos.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dtbDatos)
        Exit Sub
ErrorG:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' Debit and credit both open frmSelCueContabilidad, and the tag stored in g_strEnviar is the
    ''' only thing that differs between the two calls.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Retroactivo")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Retroactivo")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub
    ''' <summary>
    ''' The N0 format rounds to a whole number and adds group separators for the current culture.
    ''' For example, 1500000.6 becomes 1,500,001 where the comma groups. This formatted text is what
    ''' validation and saving read later.
    ''' </summary>
    Private Sub txtValorRetroactivo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorRetroactivo.Leave
        txtValorRetroactivo.Text = Format(f_Val(txtValorRetroactivo.Text), "N0")
    End Sub
    Private Sub txtPorcentajeRetroactivo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeRetroactivo.Leave
        ' The N4 format keeps four decimals, so 2.5 becomes 2.5000.
        txtPorcentajeRetroactivo.Text = Format(f_Val(txtPorcentajeRetroactivo.Text), "N4")
    End Sub
    Private Sub txtSalarioDesde_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(f_Val(txtSalarioDesde.Text), "N0")
    End Sub
    Private Sub txtSalarioHasta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(f_Val(txtSalarioHasta.Text), "N0")
    End Sub
    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' Same lookup as the budget code, but against contabilidad, using anno_con for the year and
    ''' matching cod_cue only. One row fills the debit name, and any other count clears it.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dtbDatos As DataTable
        On Error GoTo ErrorG
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        dtbDatos = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtbDatos.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtbDatos.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        dtCerrar(dtbDatos)
        Exit Sub
ErrorG:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub
    ''' <summary>
    ''' Same lookup as the debit code, filling the credit name from contabilidad.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dtbDatos As DataTable
        On Error GoTo ErrorG
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        dtbDatos = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtbDatos.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtbDatos.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        dtCerrar(dtbDatos)
        Exit Sub
ErrorG:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' Code "1" enables the value box (ActDes with True), disables the percentage box (ActDes with
    ''' False) and focuses the value. Any other code does the reverse. Together with validation,
    ''' which requires exactly one of the two to be nonzero, this steers the user to the field that
    ''' matches the selection.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            ActDes(txtPorcentajeRetroactivo, False)
            ActDes(txtValorRetroactivo, True)
            txtValorRetroactivo.Focus()
        Else
            ActDes(txtPorcentajeRetroactivo, True)
            ActDes(txtValorRetroactivo, False)
            txtPorcentajeRetroactivo.Focus()
        End If
    End Sub
#End Region
End Class
