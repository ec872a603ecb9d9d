' Lets the user pick debit, credit, IVA, ICA and NIIF accounts, copy them onto every article row
' of the chosen income type, and save all rows back to
' alm_articulo_orden_ingreso_tipo_contabilidad. Typing an account code fires its TextChanged
' handler, which blanks the matching name box and runs a lookup in Contabilidad for year
' g_intAñoProcesar. A filled name box is the sign that the lookup succeeded, and
' f_blnDatosCorrectosAsignar checks for it. The flow is lookup, then Asignar to fill the grid in
' memory, then Guardar to write every row inside the shared transaction g_Transaccion on
' connection cn.
#Region "Imports"

Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared

#End Region
Partial Public Class frmArticuloTipoIngresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the same fourteen text box values into every row of dgvArticulo, replacing what each
    ''' row held. The database is not touched until tsmGuardar runs. The NIIF boxes are copied even
    ''' when blank, because validation only looks at the traditional, IVA and ICA boxes.
    ''' </summary>
    Private Sub btnAsignar_Click(sender As Object, e As EventArgs) Handles btnAsignar.Click
        Dim intIndice As Integer

        If f_blnDatosCorrectosAsignar() = False Then
            Exit Sub
        End If

        With dgvArticulo
            ' An empty grid never gets here, because f_blnDatosCorrectosAsignar refuses RowCount =
            ' 0.
            For intIndice = 0 To .RowCount - 1
                .Rows(intIndice).Cells("debito_codigo").Value = txtCodigoDebito.Text
                .Rows(intIndice).Cells("debito_cuenta").Value = txtCuentaDebito.Text

                .Rows(intIndice).Cells("credito_codigo").Value = txtCodigoCredito.Text
                .Rows(intIndice).Cells("credito_cuenta").Value = txtCuentaCredito.Text

                .Rows(intIndice).Cells("codigo_cuenta_iva").Value = txtCodigoIVA.Text
                .Rows(intIndice).Cells("nombre_cuenta_iva").Value = txtCuentaIVA.Text

                .Rows(intIndice).Cells("codigo_cuenta_ica").Value = txtCodigoICA.Text
                .Rows(intIndice).Cells("nombre_cuenta_ica").Value = txtCuentaICA.Text

                .Rows(intIndice).Cells("debito_codigo_niif").Value = txtCodigoDebitoniif.Text
                .Rows(intIndice).Cells("debito_cuenta_niif").Value = txtCuentaDebitoniif.Text

                .Rows(intIndice).Cells("credito_codigo_niif").Value = txtCodigoCreditoniif.Text
                .Rows(intIndice).Cells("credito_cuenta_niif").Value = txtCuentaCreditoniif.Text

                .Rows(intIndice).Cells("codigo_iva_niif").Value = txtCodigoIVAniif.Text
                .Rows(intIndice).Cells("cuenta_iva_niif").Value = txtCuentaIVAniif.Text
            Next
        End With

        ' Blanking the debit, credit, IVA and ICA code boxes fires their TextChanged handlers.
        ' Those handlers also blank the name boxes and skip the lookup, since the code text is now
        ' empty.
        txtCodigoDebito.Text = ""
        txtCodigoCredito.Text = ""
        txtCuentaDebito.Text = ""
        txtCuentaCredito.Text = ""
        txtCodigoIVA.Text = ""
        txtCuentaIVA.Text = ""
        txtCodigoICA.Text = ""
        txtCuentaICA.Text = ""
        txtCodigoDebitoniif.Text = ""
        txtCodigoCreditoniif.Text = ""
        txtCuentaDebitoniif.Text = ""
        txtCuentaCreditoniif.Text = ""
        txtCodigoIVAniif.Text = ""
        txtCuentaIVAniif.Text = ""
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs four checks in order: permission, data validation, a Yes/No prompt, and then one UPDATE
    ''' per grid row inside a single transaction.
    ''' </summary>
    Private Sub tsmGuardar_Click(sender As Object, e As EventArgs) Handles tsmGuardar.Click
        Dim intIndice As Integer
        Dim tppermiso As clsPermiso

        ' The save goes ahead only when the object returned by f_ActBarraGeneral for the
        ' "Actualizar" permission has PermisoInsert True.
        tppermiso = f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion, dgvArticulo)
        If f_ActBarraGeneral(tppermiso, ts, tsmRegistro, dgvArticulo).PermisoInsert = False Then
            Exit Sub
        End If

        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The handler is set before BeginTransaction, so a failure while opening, updating or
        ' committing jumps straight to L0 and skips the control changes that follow the commit.
        On Error GoTo L0
        g_Transaccion = cn.BeginTransaction()

        With dgvArticulo
            ' Each row becomes one UPDATE keyed on its ide_registro, and every value is quoted
            ' through f_strSQLTexto. A row whose ide_registro matches no record changes nothing
            ' and raises no error.
            For intIndice = 0 To .RowCount - 1
                f_intSQL("UPDATE alm_articulo_orden_ingreso_tipo_contabilidad SET " &
                                "debito_codigo= '" & f_strSQLTexto(.Rows(intIndice).Cells("debito_codigo").Value) & "', " &
                                "debito_cuenta= '" & f_strSQLTexto(.Rows(intIndice).Cells("debito_cuenta").Value) & "', " &
                                "credito_codigo= '" & f_strSQLTexto(.Rows(intIndice).Cells("credito_codigo").Value) & "', " &
                                "credito_cuenta= '" & f_strSQLTexto(.Rows(intIndice).Cells("credito_cuenta").Value) & "', " &
                                "codigo_cuenta_iva= '" & f_strSQLTexto(.Rows(intIndice).Cells("codigo_cuenta_iva").Value) & "', " &
                                "nombre_cuenta_iva= '" & f_strSQLTexto(.Rows(intIndice).Cells("nombre_cuenta_iva").Value) & "', " &
                                "codigo_cuenta_ica= '" & f_strSQLTexto(.Rows(intIndice).Cells("codigo_cuenta_ica").Value) & "', " &
                                "nombre_cuenta_ica= '" & f_strSQLTexto(.Rows(intIndice).Cells("nombre_cuenta_ica").Value) & "', " &
                                "debito_codigo_niif= '" & f_strSQLTexto(.Rows(intIndice).Cells("debito_codigo_niif").Value) & "', " &
                                "debito_cuenta_niif= '" & f_strSQLTexto(.Rows(intIndice).Cells("debito_cuenta_niif").Value) & "', " &
                                "credito_codigo_niif= '" & f_strSQLTexto(.Rows(intIndice).Cells("credito_codigo_niif").Value) & "', " &
                                "credito_cuenta_niif= '" & f_strSQLTexto(.Rows(intIndice).Cells("credito_cuenta_niif").Value) & "', " &
                                "codigo_iva_niif= '" & f_strSQLTexto(.Rows(intIndice).Cells("codigo_iva_niif").Value) & "', " &
                                "cuenta_iva_niif= '" & f_strSQLTexto(.Rows(intIndice).Cells("cuenta_iva_niif").Value) & "' " &
                                "WHERE ide_registro= '" & f_strSQLTexto(.Rows(intIndice).Cells("ide_registro").Value) & "'",
                         cn, g_Transaccion)
            Next
        End With

        ' The commit comes only after every row has been sent, so the rows are kept or undone as
        ' one unit.
        g_Transaccion.Commit()

        ' ActDes is called with False and "Vacio" on the six code boxes. The NIIF selector
        ' buttons, Asignar and the grid are then disabled, which stops further assignment after a
        ' successful save.
        ActDes(txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoCredito, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoIVA, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoDebitoniif, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoCreditoniif, False, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigoIVAniif, False, Nothing, "Vacio", "Vacio")
        btnSeleccionarCodigoDebitoniif.Enabled = False
        btnSeleccionarCodigoCreditoniif.Enabled = False
        btnSeleccionarCodigoIVAniif.Enabled = False
        btnAsignar.Enabled = False
        dgvArticulo.Enabled = False
' A successful save also falls through to this label. DeshacerTransaccion runs only when
' f_blnError("") returns True.
L0:
        If f_blnError("") Then
            DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    ''' <summary>
    ''' Builds a string that can sit inside a single-quoted SQL literal. Concatenating with "" turns
    ''' Nothing into "", and each quote is doubled, so O'Brien becomes O''Brien.
    ''' </summary>
    Private Function f_strSQLTexto(ByVal objValor As Object) As String
        Return Replace("" & objValor, "'", "''")
    End Function

    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Hides the shared toolbar ts and disposes the form on close.
    ''' </summary>
    Private Sub frmArticuloTipoIngresoContabilidad_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmCerrar_Click_1(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On Enter, goes to the selector button when the lookup left the name blank; otherwise moves
    ''' on to the credit code.
    ''' </summary>
    Private Sub txtCodigoDebito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoDebito.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCuentaDebito.Text = "" Then btnSeleccionarCodigoDebito.Focus() Else txtCodigoCredito.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The name is cleared before the lookup so that a code that is not found, or is rejected,
    ''' leaves it blank, and Asignar then refuses.
    ''' </summary>
    Private Sub txtCodigoDebito_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebito.TextChanged
        txtCuentaDebito.Text = ""
        If txtCodigoDebito.Text <> "" Then BuscarCodigoDebito()
    End Sub

    ''' <summary>
    ''' Looks up the debit code among traditional accounts of the processing year. When several rows
    ''' match, it repeats the query restricted to aux_ter = 'S'. For example, two rows for the code
    ''' where only one has aux_ter 'S' leave that one row. If none of them has aux_ter 'S', zero
    ''' rows remain and the name stays blank.
    ''' </summary>
    Public Sub BuscarCodigoDebito()
        Dim dttCodigo As DataTable
        On Error GoTo L0
        dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue= '" & f_strSQLTexto(txtCodigoDebito.Text) & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dttCodigo.Rows.Count > 1 Then
            dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & f_strSQLTexto(txtCodigoDebito.Text) & "' AND anno_con = " & g_intAñoProcesar & " " & " AND tradicional = 'S' and aux_ter = 'S'", g_strConexion)
        End If
        ' Rows.Count is used as a Boolean here, so any nonzero count counts as found.
        If dttCodigo.Rows.Count Then
            ' An account with both Rec_Mov and Aux_Ter set to "N" is refused. Focus goes back to
            ' the code box and the name stays blank, which blocks Asignar.
            If dttCodigo.Rows(0)("Rec_Mov") = "N" And dttCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoDebito.Focus()
                Exit Sub
            End If

            ' When the NIIF norm is active, the NIIF debit pair is filled from the same row, so
            ' the user does not have to enter it separately.
            If g_strNormaniif = "S" Then
                If dttCodigo.Rows(0)("tradicional") = "S" Then
                    txtCodigoDebitoniif.Text = dttCodigo.Rows(0)("cod_cue_niif")
                    txtCuentaDebitoniif.Text = dttCodigo.Rows(0)("nom_cue_niif")
                End If
            End If
            txtCuentaDebito.Text = dttCodigo.Rows(0)("nom_cue")
        Else
            txtCuentaDebito.Text = ""
        End If
' A successful lookup also reaches this label, so f_blnError("") runs on every call.
L0:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' The NIIF counterpart of BuscarCodigoDebito. It matches cod_cue_niif instead of cod_cue and
    ''' requires cod_cue_niif &gt; '0', a string comparison. It fills only the NIIF name.
    ''' </summary>
    Public Sub BuscarCodigoDebitoniif()
        Dim dttCodigo As DataTable
        On Error GoTo L0
        dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif= '" & f_strSQLTexto(txtCodigoDebitoniif.Text) & "' AND cod_cue_niif > '0' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dttCodigo.Rows.Count > 1 Then
            dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & f_strSQLTexto(txtCodigoDebitoniif.Text) & "' AND anno_con = " & g_intAñoProcesar & " " & " AND cod_cue_niif > '0' and aux_ter = 'S'", g_strConexion)
        End If
        ' Rejection follows the same rule as BuscarCodigoDebito: Rec_Mov and Aux_Ter both "N"
        ' leaves the name blank and returns focus to the code box.
        If dttCodigo.Rows.Count Then
            If dttCodigo.Rows(0)("Rec_Mov") = "N" And dttCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoDebitoniif.Focus()
                Exit Sub
            End If

            txtCuentaDebitoniif.Text = dttCodigo.Rows(0)("nom_cue_niif")
        Else
            txtCuentaDebitoniif.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Enter moves focus only when the credit name is blank; otherwise focus stays in the box.
    ''' </summary>
    Private Sub txtCodigoCredito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoCredito.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCuentaCredito.Text = "" Then btnSeleccionarCodigoCredito.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same clear-then-lookup rule as the debit box, applied to the credit pair.
    ''' </summary>
    Private Sub txtCodigoCredito_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCredito.TextChanged
        txtCuentaCredito.Text = ""
        If txtCodigoCredito.Text <> "" Then BuscarCodigoCredito()
    End Sub

    ''' <summary>
    ''' Mirrors BuscarCodigoDebito for the credit account, including the aux_ter narrowing, the
    ''' rejection rule and the NIIF fill.
    ''' </summary>
    Public Sub BuscarCodigoCredito()
        Dim dttCodigo As DataTable
        On Error GoTo L0
        dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & f_strSQLTexto(txtCodigoCredito.Text) & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dttCodigo.Rows.Count > 1 Then
            dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & f_strSQLTexto(txtCodigoCredito.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dttCodigo.Rows.Count Then
            If dttCodigo.Rows(0)("Rec_Mov") = "N" And dttCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoCredito.Focus()
                Exit Sub
            End If

            If g_strNormaniif = "S" Then
                If dttCodigo.Rows(0)("tradicional") = "S" Then
                    txtCodigoCreditoniif.Text = dttCodigo.Rows(0)("cod_cue_niif")
                    txtCuentaCreditoniif.Text = dttCodigo.Rows(0)("nom_cue_niif")
                End If
            End If
            txtCuentaCredito.Text = dttCodigo.Rows(0)("nom_cue")
        Else
            txtCuentaCredito.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Mirrors BuscarCodigoDebitoniif for the NIIF credit account.
    ''' </summary>
    Public Sub BuscarCodigoCreditoniif()
        Dim dttCodigo As DataTable
        On Error GoTo L0
        dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & f_strSQLTexto(txtCodigoCreditoniif.Text) & "' AND cod_cue_niif > '0' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dttCodigo.Rows.Count > 1 Then
            dttCodigo = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif = '" & f_strSQLTexto(txtCodigoCreditoniif.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND cod_cue_niif > '0' and aux_ter='S'", g_strConexion)
        End If
        If dttCodigo.Rows.Count Then
            If dttCodigo.Rows(0)("Rec_Mov") = "N" And dttCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoCreditoniif.Focus()
                Exit Sub
            End If

            txtCuentaCreditoniif.Text = dttCodigo.Rows(0)("nom_cue_niif")
        Else
            txtCuentaCreditoniif.Text = ""
        End If
L0:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Opens the account chooser modally. It passes a tag string, the nature "D" and the current
    ''' code, so the chooser can start at that code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo debito enlace ingreso"
            .g_strNaturalezaCuenta = "D"
            .m_strCodigo = txtCodigoDebito.Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' The credit chooser asks for nature "D" only when the combo text is exactly "Mercancia
    ''' Fabricada por la Empresa"; every other income type gets "C".
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo credito enlace ingreso"
            If cboTipoIngreso.Text = "Mercancia Fabricada por la Empresa" Then
                .g_strNaturalezaCuenta = "D"
            Else
                .g_strNaturalezaCuenta = "C"
            End If
            .m_strCodigo = txtCodigoCredito.Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Checks the conditions in order and stops at the first failure, showing a message and
    ''' focusing the related code box. The result stays at its default False unless every check
    ''' passes. A blank name with a filled code means the lookup failed or refused the account.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignar() As Boolean
        If dgvArticulo.RowCount = 0 Then
            MsgBox("Debe seleccionar un tipo de ingreso que tenga asignado artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoIngreso.Focus()
        ElseIf txtCodigoDebito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoDebito.Focus()
        ElseIf txtCuentaDebito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoDebito.Focus()
        ElseIf txtCodigoCredito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable crédito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoCredito.Focus()
        ElseIf txtCuentaCredito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable crédito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoCredito.Focus()
        ElseIf txtCodigoIVA.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable IVA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoIVA.Focus()
        ElseIf txtCuentaIVA.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable IVA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoIVA.Focus()
        ElseIf txtCodigoICA.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable ICA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoICA.Focus()
        ElseIf txtCuentaICA.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable ICA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoICA.Focus()
        Else
            f_blnDatosCorrectosAsignar = True
        End If
    End Function

    ''' <summary>
    ''' Changing the income type clears the debit and credit pairs and unbinds the grid, so Asignar
    ''' refuses until rows are loaded again. The IVA, ICA and NIIF boxes are kept, and On Error
    ''' Resume Next ignores any error raised while clearing.
    ''' </summary>
    Private Sub cboTipoIngreso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoIngreso.SelectedIndexChanged
        On Error Resume Next
        txtCodigoDebito.Text = String.Empty
        txtCuentaDebito.Text = String.Empty
        txtCodigoCredito.Text = String.Empty
        txtCuentaCredito.Text = String.Empty
        dgvArticulo.DataSource = Nothing
    End Sub

    Private Sub cboSubgrupo_KeyUp(sender As Object, e As KeyEventArgs) Handles cboSubgrupo.KeyUp
        ' Enter with an item selected sends a Tab to move focus forward; with no selection it does
        ' nothing.
        If e.KeyCode = Keys.Return And cboSubgrupo.SelectedIndex <> (-1) Then SendKeys.Send("{tab}")
    End Sub

    Private Sub cboSubgrupo_Leave(sender As Object, e As EventArgs) Handles cboSubgrupo.Leave
        ' Leaving the subgroup combo with text in it sends focus to txtCodigo.
        If cboSubgrupo.Text <> "" Then
            txtCodigo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to the IVA selector when no IVA name was found; otherwise it goes straight to
    ''' Asignar, since IVA is the last box in that path.
    ''' </summary>
    Private Sub txtCodigoIVA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoIVA.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCuentaIVA.Text = "" Then
                btnSeleccionarCodigoIVA.Focus()
            Else
                btnAsignar.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clear-then-lookup rule for the IVA pair, using BuscarCodigoIVA.
    ''' </summary>
    Private Sub txtCodigoIVA_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoIVA.TextChanged
        txtCuentaIVA.Text = ""
        If txtCodigoIVA.Text <> "" Then BuscarCodigoIVA()
    End Sub

    ''' <summary>
    ''' Same clear-then-lookup rule for the ICA pair, using BuscarCodigoICA.
    ''' </summary>
    Private Sub txtCodigoICA_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoICA.TextChanged
        txtCuentaICA.Text = ""
        If txtCodigoICA.Text <> "" Then BuscarCodigoICA()
    End Sub

End Class
