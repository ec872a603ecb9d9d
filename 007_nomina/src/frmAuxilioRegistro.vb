' Dialog that creates or edits one payroll allowance row in nom_auxilio for the working year
' g_intAño. The constructor fills cboDepende from a lookup table and, when g_strNormaniif is "N",
' disables the NIIF code boxes and their selector buttons. The user enters a name, either a fixed
' value or a percentage, a salary range and budget and accounting codes; each code's TextChanged
' handler looks the code up and fills the matching name box, and selector buttons set the global
' g_strEnviar before opening a shared selection form. Accepting runs f_blnDatosCorrectos, asks for
' confirmation, then Guardar_Auxilio updates or inserts inside the global transaction g_Tran and
' closes the form.
Imports SySObjects

Public Class frmAuxilioRegistro

    ''' <summary>
    ''' Becomes True only after Guardar_Auxilio commits; btnAceptar_Click reads it to decide whether
    ''' to report DialogResult.OK.
    ''' </summary>
    Private m_blnGuardado As Boolean

    ''' <summary>
    ''' Doubles every single quote so user text can sit inside the quoted SQL literals built in this
    ''' form, e.g. "it's" becomes "it''s".
    ''' </summary>
    Private Function f_strSQL(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses the
    ''' control to fix; only the final Else returns True, so any failure falls out with the Boolean
    ''' default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreAuxilio.Text) = "" Then
            MsgBox("Debe ingresar el nombre de auxilio.", MsgBoxStyle.Information, g_strApp)
            txtNombreAuxilio.Focus()

        ElseIf pg.f_Val(txtValorAuxilio.Text) = 0 And pg.f_Val(txtPorcentajeAuxilio.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtValorAuxilio.Focus()

        ElseIf pg.f_Val(txtValorAuxilio.Text) > 0 And pg.f_Val(txtPorcentajeAuxilio.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtValorAuxilio.Focus()

        ElseIf pg.f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()

        ElseIf pg.f_Val(txtSalarioDesde.Text) = 0 And pg.f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()

        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()

        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()

        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()

        Else
            Return True
        End If
    End Function

    Private Sub Guardar_Auxilio()
        ' The global g_blnEditando chooses between updating the grid's selected row and inserting
        ' a new one.
        Select Case g_blnEditando
            Case True
                ' The transaction lives in the global g_Tran so the error handler in
                ' btnAceptar_Click can roll it back.
                g_Tran = cn.BeginTransaction
                ' Numeric fields pass through pg.f_Val and Str, which writes a period decimal
                ' separator and a leading space for non-negative numbers, e.g. 1500 becomes "
                ' 1500"; the target row is the current row of frmAuxilio.dgvAuxilio, so that grid
                ' must have a current row when saving an edit.
                SqlS.f_intSQL("UPDATE nom_auxilio SET " & _
                                "nom_auxilio ='" & f_strSQL(txtNombreAuxilio.Text) & "', " & _
                                "val_auxilio ='" & Str(pg.f_Val(txtValorAuxilio.Text)) & "', " & _
                                "por_auxilio ='" & Str(pg.f_Val(txtPorcentajeAuxilio.Text)) & "', " & _
                                "sal_desde ='" & Str(pg.f_Val(txtSalarioDesde.Text)) & "', " & _
                                "sal_hasta ='" & Str(pg.f_Val(txtSalarioHasta.Text)) & "', " & _
                                "cod_cuenta_presupuesto ='" & f_strSQL(txtCodigoPresupuesto.Text) & "', " & _
                                "nom_cuenta_presupuesto ='" & f_strSQL(txtCuentaPresupuesto.Text) & "', " & _
                                "cod_cuenta_debito_causacion ='" & f_strSQL(txtCodigoDebitoCausacion.Text) & "', " & _
                                "nom_cuenta_debito_causacion ='" & f_strSQL(txtCuentaDebitoCausacion.Text) & "', " & _
                                "cod_cuenta_credito_causacion ='" & f_strSQL(txtCodigoCreditoCausacion.Text) & "', " & _
                                "nom_cuenta_credito_causacion ='" & f_strSQL(txtCuentaCreditoCausacion.Text) & "', " & _
                                "cod_cuenta_debito_causacion_niif ='" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "', " & _
                                "nom_cuenta_debito_causacion_niif ='" & f_strSQL(txtCuentaDebitoCausacionniif.Text) & "', " & _
                                "cod_cuenta_credito_causacion_niif ='" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "', " & _
                                "nom_cuenta_credito_causacion_niif ='" & f_strSQL(txtCuentaCreditoCausacionniif.Text) & "', " & _
                                "cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                                "WHERE ide_auxilio ='" & frmAuxilio.dgvAuxilio.Rows(frmAuxilio.dgvAuxilio.CurrentRow.Index).Cells("ide_auxilio").Value & "'", _
                                cn, g_Tran)
                g_Tran.Commit()
            Case False
                ' Duplicate check runs only for inserts and matches the exact name within the
                ' current year, on g_strConexion rather than inside a transaction; on a match the
                ' dialog stays open and nothing is written.
                If SqlS.f_blnEncontrado("nom_auxilio", "nom_auxilio ='" & f_strSQL(txtNombreAuxilio.Text) & "' AND " & _
                                        "año_auxilio ='" & g_intAño & "'", "ide_auxilio", g_strConexion) = True Then
                    MsgBox("El auxilio ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtNombreAuxilio.Focus()
                    Exit Sub
                Else
                    ' The transaction starts before the INSERT is built so the new id from
                    ' SqlS.f_strMaximoMas1 is computed with cn and g_Tran, the same ones used for
                    ' the insert.
                    g_Tran = cn.BeginTransaction
                    ' Unlike the update, the insert also writes año_auxilio from g_intAño; edits
                    ' never change the stored year.
                    SqlS.f_intSQL("INSERT INTO nom_auxilio " & _
                            "(ide_auxilio, " & _
                            "nom_auxilio, " & _
                            "año_auxilio, " & _
                            "val_auxilio, " & _
                            "por_auxilio, " & _
                            "sal_desde, " & _
                            "sal_hasta, " & _
                            "cod_cuenta_presupuesto, " & _
                            "nom_cuenta_presupuesto, " & _
                            "cod_cuenta_debito_causacion, " & _
                            "nom_cuenta_debito_causacion, " & _
                            "cod_cuenta_credito_causacion, " & _
                            "nom_cuenta_credito_causacion, " & _
                            "cod_cuenta_debito_causacion_niif, " & _
                            "nom_cuenta_debito_causacion_niif, " & _
                            "cod_cuenta_credito_causacion_niif, " & _
                            "nom_cuenta_credito_causacion_niif, " & _
                            "cod_depende) " & _
                        "VALUES (" & _
                            "'" & SqlS.f_strMaximoMas1("nom_auxilio", "ide_auxilio", cn, g_Tran) & "'," & _
                            "'" & f_strSQL(txtNombreAuxilio.Text) & "'," & _
                            "'" & g_intAño & "'," & _
                            "'" & Str(pg.f_Val(txtValorAuxilio.Text)) & "'," & _
                            "'" & Str(pg.f_Val(txtPorcentajeAuxilio.Text)) & "'," & _
                            "'" & Str(pg.f_Val(txtSalarioDesde.Text)) & "'," & _
                            "'" & Str(pg.f_Val(txtSalarioHasta.Text)) & "'," & _
                            "'" & f_strSQL(txtCodigoPresupuesto.Text) & "'," & _
                            "'" & f_strSQL(txtCuentaPresupuesto.Text) & "'," & _
                            "'" & f_strSQL(txtCodigoDebitoCausacion.Text) & "'," & _
                            "'" & f_strSQL(txtCuentaDebitoCausacion.Text) & "'," & _
                            "'" & f_strSQL(txtCodigoCreditoCausacion.Text) & "'," & _
                            "'" & f_strSQL(txtCuentaCreditoCausacion.Text) & "'," & _
                            "'" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "'," & _
                            "'" & f_strSQL(txtCuentaDebitoCausacionniif.Text) & "'," & _
                            "'" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "'," & _
                            "'" & f_strSQL(txtCuentaCreditoCausacionniif.Text) & "'," & _
                            "'" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "')", cn, g_Tran)
                    g_Tran.Commit()
                End If
        End Select

        ' Reached only after a commit, because the duplicate branch exits before this point.
        m_blnGuardado = True
        Me.Close()
    End Sub


    ''' <summary>
    ''' Any runtime error after validation and confirmation jumps to PROBLEMA instead of escaping
    ''' the click handler.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        On Error GoTo PROBLEMA

        Guardar_Auxilio()
        ' Guardar_Auxilio has already called Me.Close at this point; DialogResult is still set so
        ' the caller can see that a save happened.
        If m_blnGuardado Then Me.DialogResult = Windows.Forms.DialogResult.OK

' This label is reached both by falling through after a normal save and by an error jump; rollback
' runs only when pg.f_blnError returns True.
PROBLEMA:
        If pg.f_blnError("") Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Disposing on close means each use of the dialog needs a new instance.
    ''' </summary>
    Private Sub frmAuxilioRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Failures while assigning the button images are ignored so the form still loads.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Runs once per instance, before Load; the item data that pg.ItemData reads back from
    ''' cboDepende is what Guardar_Auxilio stores as cod_depende.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If g_strNormaniif = "N" Then
            pg.ActDes(txtCodigoCreditoCausacionniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtCodigoDebitoCausacionniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
        End If

        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' g_strEnviar is set in upper case before the budget selector opens; focus then moves on
        ' to the debit code.
        g_strEnviar = UCase("Codigo Presupuesto Auxilio")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the budget code always jumps to the debit code, keeping a fixed entry order.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every change, including each keystroke; empty text exits early and leaves the name
    ''' box unchanged.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo PROBLEMA
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        Dim dtConsulta As DataTable
        ' A code matches by either cod_cue or cod_equivalente, only for the current year and only
        ' for accounts with rec_mov 'S'.
        dtConsulta = SqlS.f_dtDataTable("SELECT " & _
                                ("ide_presupuesto, ") & _
                                ("cod_cue, ") & _
                                ("cod_equivalente, ") & _
                                ("nom_cue, ") & _
                                ("rec_mov") & _
                                " FROM presupuesto " & _
                                "WHERE (cod_cue = '" & f_strSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strSQL(txtCodigoPresupuesto.Text) & "') AND " & _
                                "anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' Only a single match fills the name; no match or several matches, e.g. one row by cod_cue
        ' and another by cod_equivalente, clear it, which then blocks validation.
        If dtConsulta.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtConsulta.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        pg.dtCerrar(dtConsulta)
        Exit Sub
PROBLEMA:
        ' Errors are reported through pg.f_blnError and not raised, so typing continues.
        pg.f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Auxilio")
        ' The current debit code is handed to the selector through its m_strCodigo field before it
        ' is shown modally.
        frmSelCueContabilidad.m_strCodigo = (Me.txtCodigoDebitoCausacion.Text)
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        ' Same as the debit selector but tagged for the credit code; afterwards focus goes to the
        ' Accept button.
        g_strEnviar = UCase("Codigo Credito Causacion Auxilio")
        frmSelCueContabilidad.m_strCodigo = (Me.txtCodigoCreditoCausacion.Text)
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Reformats with "N0", no decimals but group separators, e.g. 1500000 shows as "1,500,000"
    ''' under an English culture; pg.f_Val must read this text back when validating and saving.
    ''' </summary>
    Private Sub txtValorAuxilio_Leave(sender As Object, e As EventArgs) Handles txtValorAuxilio.Leave
        txtValorAuxilio.Text = Format(pg.f_Val(txtValorAuxilio.Text), "N0")
    End Sub

    Private Sub txtPorcentajeAuxilio_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeAuxilio.Leave
        ' The percentage keeps four decimals, e.g. 2.5 shows as "2.5000".
        txtPorcentajeAuxilio.Text = Format(pg.f_Val(txtPorcentajeAuxilio.Text), "N4")
    End Sub

    Private Sub txtSalarioDesde_Leave(sender As Object, e As EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(pg.f_Val(txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(sender As Object, e As EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(pg.f_Val(txtSalarioHasta.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' The debit code lookup is limited to the current year, tradicional 'S' and rec_mov 'S'; one
    ''' match fills the account name and the linked NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo PROBLEMA
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        Dim dtConsulta As DataTable
        dtConsulta = SqlS.f_dtDataTable("SELECT " & _
                                ("ide_contabilidad, ") & _
                                ("cod_cue, ") & _
                                ("nom_cue, ") & _
                                ("rec_mov, ") & _
                                ("cod_cue_niif, ") & _
                                ("nom_cue_niif") & _
                                " FROM contabilidad " & _
                                "WHERE cod_cue = '" & f_strSQL(txtCodigoDebitoCausacion.Text) & "' AND " & _
                                "anno_con ='" & g_intAño & "' AND tradicional = 'S' AND rec_mov = 'S'", g_strConexion)
        If dtConsulta.Rows.Count = 1 Then
            ' Setting the NIIF code fires txtCodigoDebitoCausacionniif_TextChanged, which runs its
            ' own lookup; the NIIF name is then written again from this row.
            txtCodigoDebitoCausacionniif.Text = dtConsulta.Rows(0)("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = dtConsulta.Rows(0)("nom_cue_niif")
            txtCuentaDebitoCausacion.Text = dtConsulta.Rows(0)("nom_cue")
        Else
            ' The NIIF pair is cleared with the name; the NIIF handler exits early on empty text,
            ' so it does not run a lookup here.
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtConsulta)
        Exit Sub
PROBLEMA:
        pg.f_blnError("")
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as the debit handler, feeding the credit name and its NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo PROBLEMA
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        Dim dtConsulta As DataTable
        dtConsulta = SqlS.f_dtDataTable("SELECT " & _
                                ("ide_contabilidad, ") & _
                                ("cod_cue, ") & _
                                ("nom_cue, ") & _
                                ("rec_mov, ") & _
                                ("cod_cue_niif, ") & _
                                ("nom_cue_niif") & _
                                " FROM contabilidad " & _
                                "WHERE cod_cue = '" & f_strSQL(txtCodigoCreditoCausacion.Text) & "' AND " & _
                                "anno_con ='" & g_intAño & "' AND tradicional = 'S' AND rec_mov = 'S'", g_strConexion)
        If dtConsulta.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = dtConsulta.Rows(0)("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dtConsulta.Rows(0)("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = dtConsulta.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtConsulta)
        Exit Sub
PROBLEMA:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Dependency code "1" enables only the fixed value; any other selection enables only the
    ''' percentage, matching the validation rule that exactly one of them is nonzero.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        If pg.ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            pg.ActDes(txtPorcentajeAuxilio, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorAuxilio, True, Nothing, "Vacio", "Vacio")
            txtValorAuxilio.Focus()
        Else
            pg.ActDes(txtPorcentajeAuxilio, True, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorAuxilio, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeAuxilio.Focus()
        End If
    End Sub

    ''' <summary>
    ''' NIIF lookup by cod_cue_niif without the tradicional filter; it runs both when the user types
    ''' and when the traditional debit lookup fills this box.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo PROBLEMA
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub
        Dim dtConsulta As DataTable
        dtConsulta = SqlS.f_dtDataTable("SELECT " & _
                                ("ide_contabilidad, ") & _
                                ("cod_cue_niif, ") & _
                                ("nom_cue, ") & _
                                ("rec_mov, ") & _
                                ("nom_cue_niif") & _
                                " FROM contabilidad " & _
                                "WHERE cod_cue_niif = '" & f_strSQL(txtCodigoDebitoCausacionniif.Text) & "' AND " & _
                                "anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' Only the NIIF name is filled; zero or several matches clear it.
        If dtConsulta.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dtConsulta.Rows(0)("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtConsulta)
        Exit Sub
PROBLEMA:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Same as the debit NIIF lookup, for the credit NIIF code.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo PROBLEMA
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub
        Dim dtConsulta As DataTable
        dtConsulta = SqlS.f_dtDataTable("SELECT " & _
                                ("ide_contabilidad, ") & _
                                ("cod_cue_niif, ") & _
                                ("nom_cue, ") & _
                                ("rec_mov, ") & _
                                ("nom_cue_niif") & _
                                " FROM contabilidad " & _
                                "WHERE cod_cue_niif = '" & f_strSQL(txtCodigoCreditoCausacionniif.Text) & "' AND " & _
                                "anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtConsulta.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dtConsulta.Rows(0)("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtConsulta)
        Exit Sub
PROBLEMA:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Before showing the selector, rbtsi is checked and rbtno disabled so that option cannot be
    ''' changed for this NIIF pick.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Auxilio niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = (Me.txtCodigoDebitoCausacionniif.Text)
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Same setup as the debit NIIF selector; afterwards focus goes to the Accept button.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Auxilio niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = (Me.txtCodigoCreditoCausacionniif.Text)
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

End Class
