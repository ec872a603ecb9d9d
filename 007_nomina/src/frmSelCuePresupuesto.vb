''' <summary>
''' Lets the user look up a budget account for the year in g_intAño in table presupuesto and hand
''' its code and name back to the registration form that opened it. The caller sets the global
''' g_strEnviar before showing this form. On load, only the Auxilio value fills the grid in advance.
''' btnSeleccionar_Click uses the same value to pick one of thirteen Enviar_Codigo_* routines, each
''' of which writes into that caller's txtCodigoPresupuesto and txtCuentaPresupuesto. Each search
''' rebuilds the grid using one of three filters chosen by the radio buttons, and the radio buttons
''' are also passed to ActivarObjetos to set the state of the search textboxes.
''' </summary>
Public Class frmSelCuePresupuesto

#Region "Declaraciones"

    ''' <summary>
    ''' Checks that the textbox matching the checked radio button is not empty before querying. An
    ''' empty box shows a message, moves focus to it and leaves without searching. If no radio
    ''' button is checked, the checks are skipped and the search still runs.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        ' A runtime error during the checks or inside Buscar_Cuenta_Presupuesto jumps to the label
        ' below, where f_blnError handles it.
        On Error GoTo ERR_btnBuscar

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

ERR_btnBuscar:
        Dim strerror As String = ""
        f_blnError(strerror)

    End Sub

    ''' <summary>
    ''' Builds the SELECT from the checked radio button and rebinds the grid. Every branch keeps
    ''' only rows for the year in g_intAño with rec_mov = 'S'. Quotes in the user's text are doubled
    ''' so they stay inside the SQL literal; for example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Sub Buscar_Cuenta_Presupuesto()
        Dim strSQL As String = "SELECT * FROM presupuesto "

        If rbtCuenta.Checked = True Then
            ' The name search matches the text anywhere in nom_cue. Unlike the two code searches,
            ' it also keeps only accounts whose cod_cue starts with 2.
            strSQL = strSQL & "WHERE nom_cue LIKE '%" & Replace(txtCuenta.Text, "'", "''") & "%' AND anno_pre ='" & g_intAño & "' AND rec_mov ='S' AND cod_cue LIKE '2%'"
        ElseIf rbtCodigoCuenta.Checked = True Then
            ' The code search is a prefix match on either column. Typing 21 gives cod_cue LIKE
            ' '21%' OR cod_equivalente LIKE '21%', so an account is listed if either of its codes
            ' starts with 21. The parentheses stop the OR from bypassing the year and rec_mov
            ' conditions.
            strSQL = strSQL & ("WHERE (cod_cue LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' OR cod_equivalente LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%') AND anno_pre ='" & g_intAño & "' AND rec_mov ='S' ")
        ElseIf rbtCodigoEquivalente.Checked = True Then
            ' A prefix match on cod_equivalente only; cod_cue is not consulted in this mode.
            strSQL = strSQL & ("WHERE cod_equivalente LIKE '" & Replace(txtCodigoEquivalente.Text, "'", "''") & "%' AND anno_pre ='" & g_intAño & "' AND rec_mov ='S' ")
        End If

        ' If none of the three branches ran, no WHERE is added and the query returns every row of
        ' presupuesto. The result is loaded as table "t" using g_Tran, and DataMember points the
        ' grid at that table.
        dgvCuenta.DataSource = f_dsDataSet(strSQL & " ORDER BY cod_cue", "t", cn, g_Tran)
        dgvCuenta.DataMember = "t"
    End Sub

    ''' <summary>
    ''' Copies the selected row's code and name into the default instance of frmAuxilioRegistro and
    ''' closes this form, but only when the row's rec_movimiento cell is "S". Otherwise it warns and
    ''' leaves this form open so the user can choose again. The routines below repeat this logic,
    ''' each for its own target form.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Auxilio()
        With frmAuxilioRegistro
            ' Reads CurrentRow. btnSeleccionar_Click ensures the grid has rows, and any error
            ' raised here is caught by that caller's handler.
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same check and copy as the Auxilio routine, targeting frmSalarioTerceroRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Salario()
        With frmSalarioTerceroRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_Bonificacion()
        With frmBonificacionRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_horasextras()
        With frmhorasextrasRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_Aporte_Patronal_Salud()
        With frmAportePatronalSaludRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_Aporte_Patronal_Pension()
        With frmAportePatronalPensionRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' The routine name uses Riegos, while the dispatch string in btnSeleccionar_Click says
    ''' Riesgos. Only that string has to match the value of g_strEnviar.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Aporte_Patronal_Riegos()
        With frmAportePatronalRiegosRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern for frmAporteParafiscalRegistro. The routine name is spelled Parafical, but it
    ''' is reached through the "Aporte Parafiscal" key.
    ''' </summary>
    Private Sub Enviar_Codigo_Presupueto_Aporte_Parafical()
        With frmAporteParafiscalRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_Incentivo()
        With frmIncentivoRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_Retroactivo()
        With frmRetroactivoSueldoRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Enviar_Codigo_Presupueto_Cesantias()
        With frmAporteCesantiasRegistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    Private Sub Enviar_Codigo_Presupueto_primaservicios()
        With frmprimaserviciosregistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    Private Sub Enviar_Codigo_Presupueto_vacaciones()
        With frmvacacionesregistro
            If Me.dgvCuenta.Item("rec_movimiento", dgvCuenta.CurrentRow.Index).Value = "S" Then
                .txtCodigoPresupuesto.Text = dgvCuenta.Item("cod_cuenta", dgvCuenta.CurrentRow.Index).Value
                .txtCuentaPresupuesto.Text = dgvCuenta.Item("nom_cuenta", dgvCuenta.CurrentRow.Index).Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Routes the selected account to the form that opened this one. Both sides of every comparison
    ''' go through UCase, so letter case in g_strEnviar does not matter; for example, "codigo
    ''' presupuesto salario" selects the Salario routine. A value that matches no case does nothing,
    ''' and the form stays open.
    ''' </summary>
    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        On Error GoTo ERR_btnSeleccionar

        ' An empty grid has no current row, so leaving here keeps the Enviar routines from reading
        ' CurrentRow.
        If dgvCuenta.RowCount = 0 Then
            Exit Sub
        End If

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
            ' The cesantias, primaservicios and vacaciones keys contain the word "aporte", so the
            ' calling form must include it in g_strEnviar for these cases to match.
            Case UCase("Codigo Presupuesto aporte cesantias")
                Enviar_Codigo_Presupueto_Cesantias()
            Case UCase("Codigo Presupuesto aporte primaservicios")
                Enviar_Codigo_Presupueto_primaservicios()
            Case UCase("Codigo Presupuesto aporte vacaciones")
                Enviar_Codigo_Presupueto_vacaciones()
        End Select


' Errors raised inside any Enviar routine also end up at this handler, because those routines have
' no handler of their own.
ERR_btnSeleccionar:
        Dim strerror As String = ""
        f_blnError(strerror)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposing the form when it closes releases it and its grid, whether the user selected an
    ''' account or cancelled.
    ''' </summary>
    Private Sub frmSelCuePresupuesto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The button images load under Resume Next, so a failing resource leaves a button without an
    ''' icon instead of stopping the load.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.prohibido16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnSeleccionar.Image = My.Resources.Recursos.aceptar16

        On Error GoTo 0
        ' With automatic generation turned off, the grid shows only the columns defined on it, not
        ' one column per field in the query.
        dgvCuenta.AutoGenerateColumns = False

        On Error GoTo ERR_frmSelCuePresupuesto_Load
        ' Only the Auxilio caller gets an initial list. For any other value of g_strEnviar,
        ' nothing is loaded here, and the grid stays as it is until a search.
        If UCase(g_strEnviar) = UCase("Codigo Presupuesto Auxilio") Then
            ' If the caller already holds a code, the list starts with accounts whose cod_cue
            ' begins with that code. Otherwise it shows every movement account of the year whose
            ' cod_cue starts with 2, the same filter the name search uses. These loads pass
            ' Nothing as the transaction instead of g_Tran.
            If frmAuxilioRegistro.txtCodigoPresupuesto.Text <> "" Then
                dgvCuenta.DataSource = f_dsDataSet("SELECT anno_pre, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto " & _
                                                   "WHERE cod_cue LIKE '" & Replace(frmAuxilioRegistro.txtCodigoPresupuesto.Text, "'", "''") & "%'" & _
                                                   "AND anno_pre ='" & g_intAño & "' AND rec_mov ='S' ORDER BY cod_cue", "t", cn, Nothing)

                dgvCuenta.DataMember = "t"
            Else
                dgvCuenta.DataSource = f_dsDataSet("SELECT anno_pre, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto " & _
                                                   "WHERE anno_pre ='" & g_intAño & "' AND rec_mov ='S' AND cod_cue LIKE '2%'" & _
                                                   "ORDER BY cod_cue", "t", cn, Nothing)

                dgvCuenta.DataMember = "t"

            End If
        End If

        ' Leaves before the label so a successful load never reaches the error handler.
        Exit Sub

ERR_frmSelCuePresupuesto_Load:
        Dim strerror As String = ""
        f_blnError(strerror)
    End Sub

    ''' <summary>
    ''' Calls ActDes once for each search textbox, passing the Checked state of its radio button, so
    ''' each textbox follows its search mode.
    ''' </summary>
    Private Sub ActivarObjetos()

        ActDes(txtCuenta, rbtCuenta.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtCodigoCuenta.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoEquivalente, rbtCodigoEquivalente.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Puts the cursor in the name search box when the form first appears.
    ''' </summary>
    Private Sub frmSelCuePresupuesto_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtCuenta.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons. A switch raises it twice, once for the button
    ''' being cleared and once for the button being set. ActivarObjetos reads all three states each
    ''' time, so both calls give the same result.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCodigoCuenta.CheckedChanged, rbtCodigoEquivalente.CheckedChanged, rbtCuenta.CheckedChanged
        ActivarObjetos()
    End Sub

#End Region

End Class
