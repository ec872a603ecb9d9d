''' <summary>
''' Lets the user look up budget accounts for the current year (g_intAño) and copy the chosen
''' account's code and name into one of several registration forms. Radio buttons pick the search
''' mode, and rbt_CheckedChanged and ActivarObjetos switch the matching text box on through ActDes.
''' btnBuscar_Click checks the input, then Buscar_Cuenta_Presupuesto builds the SQL and binds the
''' result to dgvCuenta. btnSeleccionar_Click uses the shared g_strEnviar to pick one of thirteen
''' Enviar_ methods, which write to the default instance of the calling form and close this one. On
''' load the grid is filled in advance only in the auxilio mode.
''' </summary>
Public Class frmSelCuePresupuesto

    ''' <summary>
    ''' Only the text box of the checked search mode must be non-empty; the other boxes are ignored.
    ''' An empty box shows a message, returns focus to that box and runs no query.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo f_Error

        If rbtCuenta.Checked = True Then
            If txtCuenta.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                txtCuenta.Focus()
                Exit Sub
            End If
        ElseIf rbtCodigoCuenta.Checked = True Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                txtCodigo.Focus()
                Exit Sub
            End If
        ElseIf rbtCodigoEquivalente.Checked = True Then
            If txtCodigoEquivalente.Text = "" Then
                MsgBox("Debe ingresar el código equivalente completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                txtCodigoEquivalente.Focus()
                Exit Sub
            End If
        End If

        Buscar_Cuenta_Presupuesto()
        Exit Sub
' Any runtime error raised in the handler jumps here and is passed to f_blnError with an empty
' string.
f_Error:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' Builds the query from the checked radio button. Each mode matches a prefix or substring and
    ''' keeps only rows for the current year with rec_mov = 'S'. Single quotes in user text are
    ''' doubled by Replace, so O'Neil becomes O''Neil inside the literal. The name search also
    ''' limits results to codes starting with 2. The code search matches the prefix against both
    ''' cod_cue and cod_equivalente, so typing 21 lists rows where either column starts with 21.
    ''' </summary>
    Private Sub Buscar_Cuenta_Presupuesto()
        Dim strSQLQuery As String

        strSQLQuery = "SELECT * FROM presupuesto "

        If rbtCuenta.Checked = True Then
            strSQLQuery = strSQLQuery & "WHERE nom_cue LIKE '%" & Replace(txtCuenta.Text, "'", "''") & "%' " & _
                                            "AND anno_pre ='" & g_intAño & "' " & _
                                            "AND rec_mov ='S' " & _
                                            "AND cod_cue LIKE '2%'"
        ElseIf rbtCodigoCuenta.Checked = True Then
            strSQLQuery = strSQLQuery & "WHERE (cod_cue LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' OR cod_equivalente LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%') " & _
                                        "AND anno_pre ='" & g_intAño & "' " & _
                                        "AND rec_mov ='S' "
        ElseIf rbtCodigoEquivalente.Checked = True Then
            strSQLQuery = strSQLQuery & "WHERE cod_equivalente LIKE '" & Replace(txtCodigoEquivalente.Text, "'", "''") & "%' " & _
                                        "AND anno_pre ='" & g_intAño & "' " & _
                                        "AND rec_mov ='S' "
        End If
        ' ORDER BY is appended after the WHERE clause is finished. DataMember must match the table
        ' name "t" given to f_dsDataSet, or the grid would not show that table. This query runs
        ' inside g_Tran, while the load-time queries pass Nothing.
        dgvCuenta.DataSource = SqlS.f_dsDataSet(strSQLQuery & " ORDER BY cod_cue", "t", cn, g_Tran)
        dgvCuenta.DataMember = "t"
    End Sub
    ''' <summary>
    ''' Reads the grid's current row by column name. It copies the code and name into the auxilio
    ''' form only when rec_movimiento is "S"; otherwise it shows a message and this form stays open
    ''' for another choice. Using the type name frmAuxilioRegistro as a value returns that form's
    ''' default instance, so the text is written to the same instance the rest of the program uses.
    ''' Setting frm to Nothing clears only the local reference.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Auxilio()
        Dim frm As frmAuxilioRegistro = frmAuxilioRegistro
        ' CurrentRow is used without a null check, so the caller must first make sure the grid has
        ' rows, as btnSeleccionar_Click does.
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same check-and-copy pattern as the auxilio version, targeting the default instance of
    ''' frmSalarioTerceroRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Salario()
        Dim frm As frmSalarioTerceroRegistro = frmSalarioTerceroRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern for frmhorasextrasRegistro. On the "no movement" branch it simply reaches the
    ''' end of the method, so it behaves like the versions that exit early.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_horasextras()
        Dim frm As frmhorasextrasRegistro = frmhorasextrasRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmBonificacionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Bonificacion()
        Dim frm As frmBonificacionRegistro = frmBonificacionRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmAportePatronalSaludRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Aporte_Patronal_Salud()
        Dim frm As frmAportePatronalSaludRegistro = frmAportePatronalSaludRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmAportePatronalPensionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Aporte_Patronal_Pension()
        Dim frm As frmAportePatronalPensionRegistro = frmAportePatronalPensionRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmAportePatronalRiegosRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Aporte_Patronal_Riegos()
        Dim frm As frmAportePatronalRiegosRegistro = frmAportePatronalRiegosRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmAporteParafiscalRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Aporte_Parafical()
        Dim frm As frmAporteParafiscalRegistro = frmAporteParafiscalRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmIncentivoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Incentivo()
        Dim frm As frmIncentivoRegistro = frmIncentivoRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmRetroactivoSueldoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Retroactivo()
        Dim frm As frmRetroactivoSueldoRegistro = frmRetroactivoSueldoRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmAporteCesantiasRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Cesantias()
        Dim frm As frmAporteCesantiasRegistro = frmAporteCesantiasRegistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmprimaserviciosregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_primaservicios()
        Dim frm As frmprimaserviciosregistro = frmprimaserviciosregistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Same pattern, targeting frmvacacionesregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_vacaciones()
        Dim frm As frmvacacionesregistro = frmvacacionesregistro
        If dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
            frm.txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
            frm.txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Sends the selected account back to whichever form opened this one. That form is identified
    ''' by the shared string g_strEnviar.
    ''' </summary>
    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        On Error GoTo f_Error

        ' An empty grid has no CurrentRow, which the Enviar_ methods read, so the method returns
        ' early.
        If dgvCuenta.RowCount = 0 Then
            Exit Sub
        End If

        ' Both sides go through UCase, so the match ignores case: "codigo presupuesto salario"
        ' still selects the salario branch. The last three keys contain the word "aporte", so the
        ' caller must set g_strEnviar to exactly those phrases.
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Presupuesto Auxilio")
                Enviar_Codigo_Presupueto_Auxilio()
            Case UCase("Codigo Presupuesto Salario")
                Enviar_Codigo_Presupueto_Salario()
            Case UCase("Codigo Presupuesto Bonificacion")
                Enviar_Codigo_Presupueto_Bonificacion()
            Case UCase("Codigo Presupuesto horasextras")
                Enviar_Codigo_Presupueto_horasextras()
            Case UCase("Codigo Presupuesto Aporte Patronal Salud")
                Enviar_Codigo_Presupueto_Aporte_Patronal_Salud()
            Case UCase("Codigo Presupuesto Aporte Patronal Pension")
                Enviar_Codigo_Presupueto_Aporte_Patronal_Pension()
            Case UCase("Codigo Presupuesto Aporte Patronal Riesgos")
                Enviar_Codigo_Presupueto_Aporte_Patronal_Riegos()
            Case UCase("Codigo Presupuesto Aporte Parafiscal")
                Enviar_Codigo_Presupueto_Aporte_Parafical()
            Case UCase("Codigo Presupuesto Incentivo")
                Enviar_Codigo_Presupueto_Incentivo()
            Case UCase("Codigo Presupuesto Retroactivo")
                Enviar_Codigo_Presupueto_Retroactivo()
            Case UCase("Codigo Presupuesto aporte cesantias")
                Enviar_Codigo_Presupueto_Cesantias()
            Case UCase("Codigo Presupuesto aporte primaservicios")
                Enviar_Codigo_Presupueto_primaservicios()
            Case UCase("Codigo Presupuesto aporte vacaciones")
                Enviar_Codigo_Presupueto_vacaciones()
            ' An unrecognised g_strEnviar does nothing and leaves this form open.
            Case Else


        End Select

        Exit Sub
' Errors from the dispatch, including errors in the Enviar_ methods it calls, end up here and go
' to f_blnError.
f_Error:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Disposes the form once it is closed, whether by Cancelar or by a successful selection.
    ''' </summary>
    Private Sub frmSelCuePresupuesto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Sets the button icons, then fills the grid in advance only when the caller is the auxilio
    ''' form.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next covers only the icon assignments, so a failed image load never stops the
        ' form from opening; GoTo 0 below restores normal error handling.
        On Error Resume Next
        Me.btnCancelar.Image = My.Resources.Recursos.prohibido16
        Me.btnBuscar.Image = My.Resources.Recursos.buscar16
        Me.btnSeleccionar.Image = My.Resources.Recursos.aceptar16

        On Error GoTo 0

        ' With automatic columns off, the grid shows only the columns defined on the form. The
        ' Enviar_ methods depend on those column names (rec_movimiento, cod_cuenta, nom_cuenta).
        dgvCuenta.AutoGenerateColumns = False


        ' From here on, errors in the load-time queries go to f_Error.
        On Error GoTo f_Error
        ' Only the auxilio caller gets a grid filled on load; for every other g_strEnviar value
        ' the grid stays empty until the user searches.
        If UCase(g_strEnviar) = UCase("Codigo Presupuesto Auxilio") Then
            ' If the auxilio form already holds a budget code, the list starts with accounts whose
            ' code begins with it, for example 2105 lists 2105, 21050 and so on. Otherwise it
            ' shows every current-year account with movement whose code starts with 2. Both
            ' queries pass Nothing as the transaction.
            If frmAuxilioRegistro.txtCodigoPresupuesto.Text <> "" Then
                dgvCuenta.DataSource = SqlS.f_dsDataSet("SELECT anno_pre, cod_cue, cod_equivalente, nom_cue, rec_mov " & _
                                                        "FROM presupuesto WHERE cod_cue LIKE '" & _
                                                        Replace(frmAuxilioRegistro.txtCodigoPresupuesto.Text, "'", "''") & "%'" & _
                                                        "AND anno_pre ='" & g_intAño & "' " & _
                                                        "AND rec_mov ='S' ORDER BY cod_cue", "t", cn, Nothing)
                dgvCuenta.DataMember = "t"
            Else
                dgvCuenta.DataSource = SqlS.f_dsDataSet("SELECT anno_pre, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto " & _
                                                         "WHERE anno_pre ='" & g_intAño & "' " & _
                                                         "AND rec_mov ='S' " & _
                                                         "AND cod_cue LIKE '2%'" & _
                                                         "ORDER BY cod_cue", "t", cn, Nothing)
                dgvCuenta.DataMember = "t"
            End If
        End If

        Exit Sub
' Errors from the load-time queries are handed to f_blnError here.
f_Error:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' Passes each search text box to ActDes together with whether its radio button is checked, so
    ''' the active box follows the selected mode.
    ''' </summary>
    Private Sub ActivarObjetos()

        ActDes(txtCuenta, rbtCuenta.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtCodigoCuenta.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoEquivalente, rbtCodigoEquivalente.Checked, Nothing, "Vacio", "Vacio")

    End Sub
    ''' <summary>
    ''' Shown runs after the form is visible, so the focus call here reaches the name search box.
    ''' </summary>
    Private Sub frmSelCuePresupuesto_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtCuenta.Focus()
    End Sub
    ''' <summary>
    ''' One handler serves all three radio buttons. It runs for both the button that is cleared and
    ''' the one that is checked, and ActivarObjetos reads the current state each time.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCuenta.CheckedChanged, rbtCodigoCuenta.CheckedChanged, rbtCodigoEquivalente.CheckedChanged
        ActivarObjetos()
    End Sub
End Class
