' Captures or edits one incentive (bonificación) record, then saves it. The record holds a name,
' either a fixed value or a percentage, a salary range, a budget account, debit and credit
' accounting accounts and their NIIF counterparts, and a dependency code. The constructor fills
' cboDepende and disables the NIIF code inputs when g_strNormaniif is "N". As codes are typed or
' picked through selector forms, which learn their target field from the global g_strEnviar, the
' TextChanged handlers look up account names for year g_intAño. Accept runs f_blnDatosCorrectos,
' asks for confirmation, then Guardar_Incentivo updates or inserts inside g_Tran, depending on
' g_blnEditando.
Option Strict Off
Option Explicit On

Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SySObjects

Public Class frmIncentivoRegistro

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, e.g. a'b becomes
    ''' a''b; every free-text and code field in the queries below passes through it.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

	''' <summary>
	''' Checks run in order and stop at the first failure, which shows a message and focuses a
	''' field; the function returns True only from the final Else, otherwise it keeps the default
	''' False.
	''' </summary>
	Private Function f_blnDatosCorrectos() As Boolean

		If Trim(txtNombreIncentivo.Text) = "" Then
			MsgBox("Debe ingresar el nombre de la bonificación.", MsgBoxStyle.Information, g_strApp)
			txtNombreIncentivo.Focus()
		ElseIf pg.f_Val(txtValorIncentivo.Text) = 0 And pg.f_Val(txtPorcentajeIncentivo.Text) = 0 Then
			MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", MsgBoxStyle.Information, g_strApp)
			txtValorIncentivo.Focus()
		ElseIf pg.f_Val(txtValorIncentivo.Text) > 0 And pg.f_Val(txtPorcentajeIncentivo.Text) > 0 Then
			MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", MsgBoxStyle.Information, g_strApp)
			txtValorIncentivo.Focus()
		ElseIf pg.f_Val(txtSalarioHasta.Text) = 0 Then
			MsgBox("Debe ingresar un valor del salario hasta de la bonificación.", MsgBoxStyle.Information, g_strApp)
			txtSalarioHasta.Focus()
        ElseIf pg.f_Val(txtSalarioDesde.Text) > pg.f_Val(txtSalarioHasta.Text) Then
            MsgBox("Debe ingresar un valor del salario hasta de la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()

        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        Else
            f_blnDatosCorrectos = True
        End If

    End Function

    ''' <summary>
    ''' g_blnEditando selects UPDATE of the grid's current incentive or INSERT of a new one. Both
    ''' run on cn inside g_Tran and commit before the form closes. If a statement raises, the
    ''' handler in btnAceptar_Click passes g_Tran to SqlS.DeshacerTransaccion.
    ''' </summary>
    Private Sub Guardar_Incentivo()
        Select Case g_blnEditando
            Case True
                g_Tran = cn.BeginTransaction
                ' The WHERE takes ide_incentivo from the current row of frmIncentivo.dgvIncentivo,
                ' so that grid must still have a current row while editing; año_incentivo is not
                ' in the SET list, so an edit keeps the record's year.
                SqlS.f_intSQL("UPDATE nom_incentivo SET " _
                                      & "nom_incentivo ='" & f_strTextoSQL(txtNombreIncentivo.Text) & "'" _
                                      & ", val_incentivo ='" & Str(txtValorIncentivo.Text) & "'" _
                                      & ", por_incentivo ='" & Str(txtPorcentajeIncentivo.Text) & "'" _
                                      & ", sal_desde ='" & Str(txtSalarioDesde.Text) & "'" _
                                      & ", sal_hasta ='" & Str(txtSalarioHasta.Text) & "'" _
                                      & ", cod_cuenta_presupuesto ='" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "'" _
                                      & ", nom_cuenta_presupuesto ='" & f_strTextoSQL(txtCuentaPresupuesto.Text) & "'" _
                                      & ", cod_cuenta_debito_causacion ='" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "'" _
                                      & ", nom_cuenta_debito_causacion ='" & f_strTextoSQL(txtCuentaDebitoCausacion.Text) & "'" _
                                      & ", cod_cuenta_credito_causacion ='" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "'" _
                                      & ", nom_cuenta_credito_causacion ='" & f_strTextoSQL(txtCuentaCreditoCausacion.Text) & "'" _
                                      & ", cod_cuenta_debito_causacion_niif ='" & f_strTextoSQL(txtCodigoDebitoCausacionniif.Text) & "'" _
                                      & ", nom_cuenta_debito_causacion_niif ='" & f_strTextoSQL(txtCuentaDebitoCausacionniif.Text) & "'" _
                                      & ", cod_cuenta_credito_causacion_niif ='" & f_strTextoSQL(txtCodigoCreditoCausacionniif.Text) & "'" _
                                      & ", nom_cuenta_credito_causacion_niif ='" & f_strTextoSQL(txtCuentaCreditoCausacionniif.Text) & "'" _
                                      & ", cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "'" _
                                      & " WHERE ide_incentivo ='" & frmIncentivo.dgvIncentivo.Rows(frmIncentivo.dgvIncentivo.CurrentRow.Index).Cells("ide_incentivo").Value & "'",
                               cn, g_Tran)
                g_Tran.Commit()

            Case False
                ' The duplicate test on name plus g_intAño runs before any transaction is opened,
                ' so leaving through Exit Sub needs no rollback and keeps the form open for
                ' correction.
                If SqlS.f_blnEncontrado("nom_incentivo", "nom_incentivo ='" & f_strTextoSQL(txtNombreIncentivo.Text) & "' AND año_incentivo ='" & g_intAño & "'",
                                    "ide_incentivo", g_strConexion) = True Then
                    MsgBox("El incentivo ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtNombreIncentivo.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction
                ' The new ide_incentivo comes from SqlS.f_strMaximoMas1, given the table, key
                ' column, cn and g_Tran, so it is computed inside the same transaction as the
                ' insert; the year is stored from g_intAño.
                SqlS.f_intSQL("INSERT INTO nom_incentivo (ide_incentivo" _
                                      & ", nom_incentivo" _
                                      & ", año_incentivo" _
                                      & ", val_incentivo" _
                                      & ", por_incentivo" _
                                      & ", sal_desde" _
                                      & ", sal_hasta" _
                                      & ", cod_cuenta_presupuesto" _
                                      & ", nom_cuenta_presupuesto" _
                                      & ", cod_cuenta_debito_causacion" _
                                      & ", nom_cuenta_debito_causacion" _
                                      & ", cod_cuenta_credito_causacion" _
                                      & ", nom_cuenta_credito_causacion" _
                                      & ", cod_cuenta_debito_causacion_niif" _
                                      & ", nom_cuenta_debito_causacion_niif" _
                                      & ", cod_cuenta_credito_causacion_niif" _
                                      & ", nom_cuenta_credito_causacion_niif" _
                                      & ", cod_depende" _
                                      & ") VALUES ('" & SqlS.f_strMaximoMas1("nom_incentivo", "ide_incentivo", cn, g_Tran) _
                                      & "','" & f_strTextoSQL(txtNombreIncentivo.Text) _
                                      & "','" & g_intAño _
                                      & "','" & Str(txtValorIncentivo.Text) _
                                      & "','" & Str(txtPorcentajeIncentivo.Text) _
                                      & "','" & Str(txtSalarioDesde.Text) _
                                      & "','" & Str(txtSalarioHasta.Text) _
                                      & "','" & f_strTextoSQL(txtCodigoPresupuesto.Text) _
                                      & "','" & f_strTextoSQL(txtCuentaPresupuesto.Text) _
                                      & "','" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) _
                                      & "','" & f_strTextoSQL(txtCuentaDebitoCausacion.Text) _
                                      & "','" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) _
                                      & "','" & f_strTextoSQL(txtCuentaCreditoCausacion.Text) _
                                      & "','" & f_strTextoSQL(txtCodigoDebitoCausacionniif.Text) _
                                      & "','" & f_strTextoSQL(txtCuentaDebitoCausacionniif.Text) _
                                      & "','" & f_strTextoSQL(txtCodigoCreditoCausacionniif.Text) _
                                      & "','" & f_strTextoSQL(txtCuentaCreditoCausacionniif.Text) _
                                      & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) _
                                      & "')",
                               cn, g_Tran)
                g_Tran.Commit()

        End Select

        ' Reached only after a Commit, so the caller sees OK only when a save went through; an
        ' error jumps past these lines and the form stays open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' The mControlError label is reached both on normal fall-through after a save and on an error
    ''' raised inside Guardar_Incentivo. The pg.f_blnError result at that label is what decides
    ''' whether g_Tran is rolled back. Answering No skips the save and keeps the form open.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", vbYesNo + MsgBoxStyle.Question, g_strApp) <> vbNo Then
                On Error GoTo mControlError

                Guardar_Incentivo()

mControlError:
                If pg.f_blnError() = True Then
                    SqlS.DeshacerTransaccion(g_Tran)
                    Exit Sub
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Disposes the form once it closes, whether through Cancel or after a successful save.
    ''' </summary>
    Private Sub frmIncentivoRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The button images are loaded under Resume Next so a failing resource cannot stop the form
    ''' from loading; GoTo 0 restores normal error raising afterwards.
    ''' </summary>
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because the lines after it use the controls. With
    ''' g_strNormaniif "N", both NIIF code boxes and their picker buttons are disabled. The NIIF
    ''' boxes can still be filled by the traditional account lookups below.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        If g_strNormaniif = "N" Then
            pg.ActDes(txtCodigoCreditoCausacionniif, False, , "Vacio", "Vacio")
            pg.ActDes(txtCodigoDebitoCausacionniif, False, , "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
        End If
        ' Agregue cualquier inicialización después de la llamada InitializeComponent().
        'Llama a condicional
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion)

    End Sub

	Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
		Me.Close()
	End Sub

	''' <summary>
	''' g_strEnviar tells frmSelCuePresupuesto which field the chosen code is for; after the modal
	''' dialog returns, focus moves on to the debit account code.
	''' </summary>
	Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
		g_strEnviar = UCase("Codigo Presupuesto Incentivo")

		frmSelCuePresupuesto.ShowDialog()

		txtCodigoDebitoCausacion.Focus()
	End Sub

	''' <summary>
	''' Leaving the budget code always sends focus to the debit code, overriding the normal tab
	''' order.
	''' </summary>
	Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
		txtCodigoDebitoCausacion.Focus()
	End Sub

	''' <summary>
	''' An empty code clears the name at once. Otherwise the code is matched against cod_cue or
	''' cod_equivalente in presupuesto, for year g_intAño and rec_mov 'S'.
	''' </summary>
	Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged

		On Error GoTo mError

		If txtCodigoPresupuesto.Text = "" Then
			txtCuentaPresupuesto.Text = ""
			Exit Sub
		End If

		Dim m_dtDatos As DataTable

		m_dtDatos = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto" _
		& " WHERE (cod_cue = '" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strTextoSQL(txtCodigoPresupuesto.Text) & "')" _
		& " AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

		' Only a single match fills the name; zero rows or an ambiguous match on both columns
		' leave it empty, which f_blnDatosCorrectos then rejects.
		If m_dtDatos.Rows.Count = 1 Then
			txtCuentaPresupuesto.Text = m_dtDatos.Rows.Item(0).Item("nom_cue")
		Else
			txtCuentaPresupuesto.Text = ""
		End If

		pg.dtCerrar(m_dtDatos)
		' Exits before the label so the success path never runs the error check.
		Exit Sub

mError:
		If pg.f_blnError() = True Then Exit Sub

	End Sub

	''' <summary>
	''' The current code goes to the selector through m_strCodigo before the dialog opens; focus
	''' then moves to the credit code.
	''' </summary>
	Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
		g_strEnviar = UCase("Codigo Debito Causacion Incentivo")
		frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text

		frmSelCueContabilidad.ShowDialog()
		txtCodigoCreditoCausacion.Focus()
	End Sub

	Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click

		g_strEnviar = UCase("Codigo Credito Causacion Incentivo")
		frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text

		frmSelCueContabilidad.ShowDialog()
		btnAceptar.Focus()
	End Sub

	Private Sub txtValorIncentivo_Leave(sender As Object, e As EventArgs) Handles txtValorIncentivo.Leave

		' Rewrites the value as a whole number with group separators of the current culture, e.g.
		' 1500000 shows as 1,500,000.
		txtValorIncentivo.Text = Format(pg.f_Val(txtValorIncentivo.Text), "N0")

	End Sub

	Private Sub txtPorcentajeIncentivo_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeIncentivo.Leave

		' Percentages keep four decimals, e.g. 2.5 shows as 2.5000.
		txtPorcentajeIncentivo.Text = Format(pg.f_Val(txtPorcentajeIncentivo.Text), "N4")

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
    ''' Unlike the budget lookup, an empty code exits without clearing the names it filled before.
    ''' The query also requires tradicional 'S' and rec_mov 'S' for year g_intAño.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo mError

        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub

        Dim m_dtDatos As DataTable

        m_dtDatos = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, nom_cue_niif, cod_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        ' A single match also copies the linked NIIF code, and setting that text fires
        ' txtCodigoDebitoCausacionniif_TextChanged, which looks the NIIF name up again. With no
        ' single match both names are cleared but the old NIIF code stays.
        If m_dtDatos.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = m_dtDatos.Rows.Item(0).Item("nom_cue")
            txtCodigoDebitoCausacionniif.Text = m_dtDatos.Rows.Item(0).Item("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = m_dtDatos.Rows.Item(0).Item("nom_cue_niif")
        Else
            txtCuentaDebitoCausacion.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If

        pg.dtCerrar(m_dtDatos)
        Exit Sub

mError:
        If pg.f_blnError() = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Leaving the credit code always sends focus to the accept button.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()

    End Sub

    ''' <summary>
    ''' Same flow as the debit lookup, filling the credit name and the credit NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo mError

        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub

        Dim m_dtDatos As DataTable

        m_dtDatos = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, nom_cue_niif, cod_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strTextoSQL(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If m_dtDatos.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = m_dtDatos.Rows.Item(0).Item("nom_cue")
            txtCodigoCreditoCausacionniif.Text = m_dtDatos.Rows.Item(0).Item("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = m_dtDatos.Rows.Item(0).Item("nom_cue_niif")

        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If

        pg.dtCerrar(m_dtDatos)
        Exit Sub

mError:
        If pg.f_blnError() = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' An ItemData code of "1" makes the fixed value the active input and turns the percentage off;
    ''' any other selection does the reverse. Both inputs go through pg.ActDes, and focus lands on
    ''' the one left active.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged

        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            pg.ActDes(txtPorcentajeIncentivo, False, , "Vacio", "Vacio")
            pg.ActDes(txtValorIncentivo, True, , "Vacio", "Vacio")
            txtValorIncentivo.Focus()
        Else
            pg.ActDes(txtPorcentajeIncentivo, True, , "Vacio", "Vacio")
            pg.ActDes(txtValorIncentivo, False, , "Vacio", "Vacio")
            txtPorcentajeIncentivo.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Looks the code up by cod_cue_niif without the tradicional filter; only one matching row
    ''' fills the NIIF name, and any other count clears it.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo mError

        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub

        Dim m_dtDatos As DataTable

        m_dtDatos = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, nom_cue_niif, niif FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSQL(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If m_dtDatos.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = m_dtDatos.Rows.Item(0).Item("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If

        pg.dtCerrar(m_dtDatos)
        Exit Sub

mError:
        If pg.f_blnError() = True Then Exit Sub
    End Sub

    ''' <summary>
    ''' Same lookup as the debit NIIF handler, applied to the credit NIIF code.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged

        On Error GoTo mError

        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub

        Dim m_dtDatos As DataTable

        m_dtDatos = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, nom_cue_niif, niif FROM contabilidad WHERE cod_cue_niif = '" & f_strTextoSQL(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If m_dtDatos.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = m_dtDatos.Rows.Item(0).Item("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If

        pg.dtCerrar(m_dtDatos)
        Exit Sub

mError:
        If pg.f_blnError() = True Then Exit Sub
    End Sub

    ''' <summary>
    ''' Before opening the selector, rbtsi is checked and rbtno disabled, so the selector is held to
    ''' its NIIF option; the current NIIF code is passed as the starting code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Incentivo niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text

        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()

    End Sub

    ''' <summary>
    ''' Same setup as the credit NIIF picker; afterwards focus moves on to the credit NIIF code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Incentivo niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text

        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

End Class
