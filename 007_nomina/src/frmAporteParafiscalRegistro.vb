''' <summary>
''' A Windows Forms window that creates or edits one payroll parafiscal contribution row in
''' nom_aporte_parafiscal. As the user types account codes or a third-party identification,
''' TextChanged handlers query the presupuesto, contabilidad and tercero tables and fill the
''' matching name fields, plus the linked niif code and name, only when exactly one row matches.
''' Aceptar runs f_blnDatosCorrectos, asks for confirmation, then Guardar_Aporte_Parafiscal issues
''' an UPDATE or an INSERT inside a transaction on the shared connection cn, chosen by the global
''' g_blnEditando. In edit mode the target row comes from the current row of frmAporteParafiscal's
''' grid. Selection windows are opened modally after g_strEnviar is set to a label for the field
''' being chosen.
''' </summary>
Public Class frmAporteParafiscalRegistro

    ''' <summary>
    ''' Doubles every single quote so the text can sit between quotes in the concatenated SQL; for
    ''' example D'Ana becomes D''Ana. Every user-typed text value in this form's queries passes
    ''' through here.
    ''' </summary>
    Private Function f_strComillas(ByVal strValor As String) As String

        Return Replace(strValor, "'", "''")

    End Function

    ''' <summary>
    ''' Checks run in a fixed order and only the first failure is reported: it shows a message,
    ''' moves focus to the control to correct and exits, so the function returns its default False.
    ''' Only when every check passes is True assigned at the end.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If Trim(txtNombreParafiscal.Text) = "" Then
            MsgBox("Debe ingresar el nombre del parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtNombreParafiscal.Focus()
            Exit Function
        End If

        ' Value and percentage are mutually exclusive. This check rejects both being zero and the
        ' next one rejects both being positive; for example valor 0 with porcentaje 0 stops here,
        ' while valor 50000 with porcentaje 0.5 stops at the next check.
        If pg.f_Val(txtValorParafiscal.Text) = 0 And pg.f_Val(txtPorcentajeParafiscal.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtValorParafiscal.Focus()
            Exit Function
        End If

        If pg.f_Val(txtValorParafiscal.Text) > 0 And pg.f_Val(txtPorcentajeParafiscal.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtValorParafiscal.Focus()
            Exit Function
        End If

        ' The account checks test the name boxes, not the code boxes. The lookups fill a name only
        ' when the typed code matches exactly one movement account, so an unknown code leaves the
        ' name empty and is caught here, with focus sent to the code box.
        If txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
            Exit Function
        End If

        If txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Exit Function
        End If

        If txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If

        If txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBancoPago.Focus()
            Exit Function
        End If

        ' txtNombre is filled only by txtIdentificacion_TextChanged on a single tercero match. The
        ' niif accounts are not required by any check, so they are saved as whatever their boxes
        ' hold, possibly empty.
        If txtNombre.Text = "" Then
            MsgBox("Debe ingresar un tercero para el parafiscal.", MsgBoxStyle.Information, g_strApp)
            txtNombre.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    ''' <summary>
    ''' Writes all fields either as an UPDATE or as an INSERT, depending on g_blnEditando. Errors
    ''' are not handled here; they propagate to btnAceptar_Click, which rolls back g_Tran. On
    ''' success the form is closed.
    ''' </summary>
    Private Sub Guardar_Aporte_Parafiscal()

        Select Case g_blnEditando
            Case True
                ' The transaction is opened on the shared connection cn and passed to
                ' SqlS.f_intSQL, so the statement runs inside it until Commit.
                g_Tran = cn.BeginTransaction

                ' Numbers go through pg.f_Val and then Str, which always uses a period as the
                ' decimal separator and puts a leading space before positive values, so 0.5 is
                ' sent as " .5". año_parafiscal is not in the SET list, so editing keeps the
                ' stored year. The WHERE key is read from the grid's current row, so that grid
                ' must still have a selected row.
                SqlS.f_intSQL("UPDATE nom_aporte_parafiscal SET" _
                & " ide_seccion ='" & ItemData(cboSeccion) _
                & "', nom_parafiscal ='" & f_strComillas(txtNombreParafiscal.Text) _
                & "', val_parafiscal ='" & Str(pg.f_Val(txtValorParafiscal.Text)) _
                & "', por_parafiscal ='" & Str(pg.f_Val(txtPorcentajeParafiscal.Text)) _
                & "', cod_cuenta_presupuesto ='" & f_strComillas(txtCodigoPresupuesto.Text) _
                & "', nom_cuenta_presupuesto ='" & f_strComillas(txtCuentaPresupuesto.Text) _
                & "', cod_cuenta_debito_causacion ='" & f_strComillas(txtCodigoDebitoCausacion.Text) _
                & "', nom_cuenta_debito_causacion ='" & f_strComillas(txtCuentaDebitoCausacion.Text) _
                & "', cod_cuenta_credito_causacion ='" & f_strComillas(txtCodigoCreditoCausacion.Text) _
                & "', nom_cuenta_credito_causacion ='" & f_strComillas(txtCuentaCreditoCausacion.Text) _
                & "', cod_cuenta_banco_pago ='" & f_strComillas(txtCodigoBancoPago.Text) _
                & "', nom_cuenta_banco_pago ='" & f_strComillas(txtCuentaBancoPago.Text) _
                & "', cod_cuenta_debito_causacion_niif ='" & f_strComillas(txtCodigoDebitoCausacionniif.Text) _
                & "', nom_cuenta_debito_causacion_niif ='" & f_strComillas(txtCuentaDebitoCausacionniif.Text) _
                & "', cod_cuenta_credito_causacion_niif ='" & f_strComillas(txtCodigoCreditoCausacionniif.Text) _
                & "', nom_cuenta_credito_causacion_niif ='" & f_strComillas(txtCuentaCreditoCausacionniif.Text) _
                & "', cod_cuenta_banco_pago_niif ='" & f_strComillas(txtCodigoBancoPagoniif.Text) _
                & "', nom_cuenta_banco_pago_niif ='" & f_strComillas(txtCuentaBancoPagoniif.Text) _
                & "', cod_tercero ='" & f_strComillas(txtCodigo.Text) _
                & "', nit_tercero ='" & f_strComillas(txtIdentificacion.Text) _
                & "', nom_tercero ='" & f_strComillas(txtNombre.Text) _
                & "', cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) _
                & "' WHERE ide_parafiscal ='" & frmAporteParafiscal.dgvAporteParafiscal.Rows(frmAporteParafiscal.dgvAporteParafiscal.CurrentRow.Index).Cells("ide_parafiscal").Value & "'", cn, g_Tran)

                ' Nothing is kept unless this commit runs; an error before it leaves g_Tran open
                ' for the rollback in btnAceptar_Click.
                g_Tran.Commit()

            Case False
                ' Rejects a new record whose name, year (g_intAñoTrabajo) and section already
                ' exist. The check runs through g_strConexion outside any transaction, and Exit
                ' Sub leaves the form open without starting g_Tran.
                If SqlS.f_blnEncontrado("nom_aporte_parafiscal", "nom_parafiscal ='" & f_strComillas(txtNombreParafiscal.Text) & "' AND año_parafiscal ='" & g_intAñoTrabajo & "' and ide_seccion ='" & ItemData(cboSeccion) & "' ", "ide_parafiscal", g_strConexion) = True Then
                    MsgBox("El aporte parafiscal ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtNombreParafiscal.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction

                ' The new key comes from SqlS.f_strMaximoMas1 over ide_parafiscal, evaluated with
                ' cn and g_Tran while the statement is built. Values are matched to the column
                ' list by position, so any added column needs its value inserted at the same
                ' place. The year stored is g_intAño.
                SqlS.f_intSQL("INSERT INTO nom_aporte_parafiscal (ide_parafiscal, nom_parafiscal, " _
                & "año_parafiscal, val_parafiscal, por_parafiscal, cod_cuenta_presupuesto, nom_cuenta_presupuesto, " _
                & "cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, " _
                & "nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, " _
                & "cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, " _
                & "cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, " _
                & "cod_cuenta_banco_pago_niif, nom_cuenta_banco_pago_niif, " _
                & "cod_tercero, nit_tercero, nom_tercero, cod_depende, ide_seccion) VALUES ('" _
                & SqlS.f_strMaximoMas1("nom_aporte_parafiscal", "ide_parafiscal", cn, g_Tran) _
                & "','" & f_strComillas(txtNombreParafiscal.Text) _
                & "','" & g_intAño _
                & "','" & Str(pg.f_Val(txtValorParafiscal.Text)) _
                & "','" & Str(pg.f_Val(txtPorcentajeParafiscal.Text)) _
                & "','" & f_strComillas(txtCodigoPresupuesto.Text) _
                & "','" & f_strComillas(txtCuentaPresupuesto.Text) _
                & "','" & f_strComillas(txtCodigoDebitoCausacion.Text) _
                & "','" & f_strComillas(txtCuentaDebitoCausacion.Text) _
                & "','" & f_strComillas(txtCodigoCreditoCausacion.Text) _
                & "','" & f_strComillas(txtCuentaCreditoCausacion.Text) _
                & "','" & f_strComillas(txtCodigoBancoPago.Text) _
                & "','" & f_strComillas(txtCuentaBancoPago.Text) _
                & "','" & f_strComillas(txtCodigoDebitoCausacionniif.Text) _
                & "','" & f_strComillas(txtCuentaDebitoCausacionniif.Text) _
                & "','" & f_strComillas(txtCodigoCreditoCausacionniif.Text) _
                & "','" & f_strComillas(txtCuentaCreditoCausacionniif.Text) _
                & "','" & f_strComillas(txtCodigoBancoPagoniif.Text) _
                & "','" & f_strComillas(txtCuentaBancoPagoniif.Text) _
                & "','" & f_strComillas(txtCodigo.Text) _
                & "','" & f_strComillas(txtIdentificacion.Text) _
                & "','" & f_strComillas(txtNombre.Text) _
                & "','" & ItemData(cboDepende, cboDepende.SelectedIndex) _
                & "','" & ItemData(cboSeccion) & "')", cn, g_Tran)

                g_Tran.Commit()

        End Select
        ' Closes after either branch commits; the FormClosed handler then disposes the form.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Saves only when validation passes and the user does not answer No.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
                ' Success also falls through into the CtrlError block, so f_blnError is called
                ' either way and its result alone decides whether g_Tran is rolled back.
                On Error GoTo CtrlError

                Guardar_Aporte_Parafiscal()

                Me.DialogResult = Windows.Forms.DialogResult.OK

CtrlError:
                If f_blnError() = True Then
                    ' Undoes the UPDATE or INSERT of Guardar_Aporte_Parafiscal when f_blnError
                    ' reports an error.
                    SqlS.DeshacerTransaccion(g_Tran)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Releases the form and its controls as soon as it closes.
    ''' </summary>
    Private Sub frmAporteParafiscalRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' On Error Resume Next lets loading go on even if a statement below fails. When g_strNormaniif
    ''' is "N", the niif code boxes and the debit and credit niif selection buttons are turned off.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next

        If g_strNormaniif = "N" Then

            pg.ActDes(txtCodigoCreditoCausacionniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtCodigoDebitoCausacionniif, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtCodigoBancoPagoniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False

        End If

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Both combos are filled while the form is being constructed, before Load runs: cboDepende
    ''' from nom_auxilio_deduccion_depende, and cboSeccion only with sections whose ide_clase_nomina
    ''' is 1.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "ide_clase_nomina =1", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' g_strEnviar is set before the modal selector opens; it is the only value this handler hands
    ''' to frmSelCuePresupuesto. Focus then moves on to the debit account.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click

        g_strEnviar = UCase("Codigo Presupuesto Aporte Parafiscal")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' The Leave handlers push focus along a fixed chain: presupuesto, then debit, credit, bank,
    ''' identification and finally Aceptar. This holds no matter which key or click left the box.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave

        txtCodigoDebitoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Runs on every change of the code. Empty text clears the name and exits without a query.
    ''' Otherwise it searches movement accounts (rec_mov 'S') of year g_intAño by cod_cue or
    ''' cod_equivalente. Zero or several rows clear the name; for example, a code that is one row's
    ''' cod_cue and another's cod_equivalente returns two rows.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged

        On Error GoTo CtrlError

        If txtCodigoPresupuesto.Text = "" Then
            txtCuentaPresupuesto.Text = ""
            Exit Sub
        End If

        Dim dtPresupuesto As DataTable

        dtPresupuesto = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strComillas(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strComillas(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtPresupuesto.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtPresupuesto.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        ' Releases the table through pg.dtCerrar on both the match and no-match paths.
        pg.dtCerrar(dtPresupuesto)

        Exit Sub

CtrlError:
        ' Query or assignment errors are handed to f_blnError, and the name keeps whatever it held
        ' at that point.
        f_blnError()

    End Sub

    ''' <summary>
    ''' The default frmSelCueContabilidad instance is preloaded with the current debit code through
    ''' m_strCodigo before it is shown modally.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click

        g_strEnviar = UCase("Codigo Debito Causacion Aporte Parafiscal")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()

    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click

        g_strEnviar = UCase("Codigo Credito Causacion Aporte Parafiscal")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()

    End Sub

    ''' <summary>
    ''' Reformats with N0, which rounds to a whole number and adds group separators; for example
    ''' 1234567.8 becomes 1,234,568 in a culture that groups with commas. The amount saved is
    ''' whatever pg.f_Val later reads back from this text.
    ''' </summary>
    Private Sub txtValorParafiscal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorParafiscal.Leave
        txtValorParafiscal.Text = Format(f_Val(txtValorParafiscal.Text), "N0")

    End Sub

    ''' <summary>
    ''' N4 keeps four decimals; for example 0.5 is shown as 0.5000.
    ''' </summary>
    Private Sub txtPorcentajeParafiscal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeParafiscal.Leave
        txtPorcentajeParafiscal.Text = Format(f_Val(txtPorcentajeParafiscal.Text), "N4")

    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave

        txtCodigoCreditoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Only traditional (tradicional 'S') movement accounts of year g_intAño are accepted. Clearing
    ''' the code also clears the linked niif code and name so no stale pairing remains.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo CtrlError
        On Error GoTo CtrlError

        If txtCodigoDebitoCausacion.Text = "" Then
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
            Exit Sub
        End If

        Dim dtCuenta As DataTable

        dtCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, niif, nom_cue_niif, cod_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        ' The niif code is set first, which fires txtCodigoDebitoCausacionniif_TextChanged and
        ' looks its name up again; a null column value cannot be assigned to Text and jumps to
        ' CtrlError.
        If dtCuenta.Rows.Count = 1 Then
            txtCodigoDebitoCausacionniif.Text = dtCuenta.Rows(0).Item("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = dtCuenta.Rows(0).Item("nom_cue_niif")
            txtCuentaDebitoCausacion.Text = dtCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If

        pg.dtCerrar(dtCuenta)

        Exit Sub

CtrlError:
        f_blnError()

    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave

        txtCodigoBancoPago.Focus()

    End Sub

    ''' <summary>
    ''' Same lookup as the debit account, applied to the credit account and its linked niif pair.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo CtrlError

        If txtCodigoCreditoCausacion.Text = "" Then
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
            Exit Sub
        End If

        Dim dtCuenta As DataTable

        dtCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif  FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtCuenta.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = dtCuenta.Rows(0).Item("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dtCuenta.Rows(0).Item("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = dtCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If

        pg.dtCerrar(dtCuenta)

        Exit Sub

CtrlError:
        f_blnError()

    End Sub

    ''' <summary>
    ''' An ItemData of "1" means a fixed value: the percentage box is turned off and the value box
    ''' on. Any other key, including no selection, does the reverse. This matches the rule in
    ''' f_blnDatosCorrectos that exactly one of the two is nonzero.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged

        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)

            Case "1"
                pg.ActDes(txtPorcentajeParafiscal, False, Nothing, "Vacio", "Vacio")
                pg.ActDes(txtValorParafiscal, True, Nothing, "Vacio", "Vacio")
                txtValorParafiscal.Focus()

            Case Else
                pg.ActDes(txtPorcentajeParafiscal, True, Nothing, "Vacio", "Vacio")
                pg.ActDes(txtValorParafiscal, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeParafiscal.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Preloads the bank code into the shared selector, then moves focus to the identification box.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click

        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Parafiscal")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPago.Text
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()

    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave

        txtIdentificacion.Focus()

    End Sub

    ''' <summary>
    ''' Same lookup as the causation accounts, applied to the bank payment account and its linked
    ''' niif pair.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged

        On Error GoTo CtrlError

        If txtCodigoBancoPago.Text = "" Then
            txtCuentaBancoPago.Text = ""
            txtCodigoBancoPagoniif.Text = ""
            txtCuentaBancoPagoniif.Text = ""
            Exit Sub
        End If

        Dim dtCuenta As DataTable

        dtCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtCuenta.Rows.Count = 1 Then
            txtCodigoBancoPagoniif.Text = dtCuenta.Rows(0).Item("cod_cue_niif")
            txtCuentaBancoPagoniif.Text = dtCuenta.Rows(0).Item("nom_cue_niif")
            txtCuentaBancoPago.Text = dtCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
            txtCodigoBancoPagoniif.Text = ""
            txtCuentaBancoPagoniif.Text = ""
        End If

        pg.dtCerrar(dtCuenta)

        Exit Sub

CtrlError:
        f_blnError()

    End Sub

    ''' <summary>
    ''' Opens the tercero selector; focus then goes to Aceptar.
    ''' </summary>
    Private Sub btnSeleccionarPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click

        g_strEnviar = UCase("Codigo Tercero Parafiscal")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()

    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave

        btnAceptar.Focus()

    End Sub

    ''' <summary>
    ''' Runs on every keystroke without an error handler, querying tercero by nit_ter. Name and code
    ''' are filled only on exactly one match, so a partly typed NIT leaves both empty until it
    ''' matches a full one.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged

        Dim dtTercero As DataTable

        dtTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strComillas(txtIdentificacion.Text) & "'", g_strConexion)

        If dtTercero.Rows.Count = 1 Then
            txtNombre.Text = dtTercero.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtTercero.Rows(0).Item("cod_ter")
        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If

        pg.dtCerrar(dtTercero)

    End Sub

    ''' <summary>
    ''' Looks up the niif name by cod_cue_niif in year g_intAño with no tradicional filter. An empty
    ''' box exits without clearing the name; clearing is done by the traditional debit handler.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo CtrlError

        If txtCodigoDebitoCausacionniif.Text = "" Then
            Exit Sub
        End If

        Dim dtCuenta As DataTable

        dtCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strComillas(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtCuenta.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dtCuenta.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If

        pg.dtCerrar(dtCuenta)

        Exit Sub

CtrlError:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Same niif name lookup, applied to the credit account.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo CtrlError

        If txtCodigoCreditoCausacionniif.Text = "" Then
            Exit Sub
        End If

        Dim dtCuenta As DataTable

        dtCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strComillas(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtCuenta.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dtCuenta.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If

        pg.dtCerrar(dtCuenta)

        Exit Sub

CtrlError:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Same niif name lookup, applied to the bank payment account.
    ''' </summary>
    Private Sub txtCodigoBancoPagoniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPagoniif.TextChanged
        On Error GoTo CtrlError

        If txtCodigoBancoPagoniif.Text = "" Then
            Exit Sub
        End If

        Dim dtCuenta As DataTable

        dtCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strComillas(txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtCuenta.Rows.Count = 1 Then
            txtCuentaBancoPagoniif.Text = dtCuenta.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaBancoPagoniif.Text = ""
        End If

        pg.dtCerrar(dtCuenta)

        Exit Sub

CtrlError:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Before opening the shared selector, rbtsi is checked and rbtno disabled on it, and the
    ''' current niif code is preloaded.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Parafiscal niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Same preset of the shared selector as the debit niif button, here for the credit niif
    ''' account; focus then moves to the bank niif code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Parafiscal niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPagoniif.Focus()
    End Sub

    ''' <summary>
    ''' Same preset again, here for the bank niif account; focus then moves to the identification
    ''' box.
    ''' </summary>
    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Parafiscal niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPagoniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub
End Class
