' Lets the user edit the debit, credit, VAT, ICA, cost and discount accounting accounts of the
' article egress types listed in dgvArticulo, in both the traditional and NIIF charts, and save
' them. Typing an account code looks it up in the Contabilidad table and shows its name; pressing
' Enter either moves on or sends focus to a selector button that opens frmPlanContableSeleccionar.
' Saving writes every grid row inside one transaction on cn, commits, and then locks the editing
' controls. The lookups and the save both depend on shared globals for the connection, the
' processing year and the NIIF flag.
Partial Public Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    Private Sub tsmGuardar_Click(sender As Object, e As EventArgs) Handles tsmGuardar.Click
        Dim i As Integer
        Dim clsP As clsPermiso
        ' Permissions come from the "Actualizar" action on the ARTICULO module, and
        ' f_ActBarraGeneral refreshes the toolbar from them; saving stops unless PermisoInsert is
        ' set.
        clsP = SqlS.f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion, dgvArticulo)
        With clsP
            If Not SqlS.f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvArticulo).PermisoInsert Then Exit Sub
        End With
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' Validation runs before the confirmation prompt, so invalid data never reaches the
        ' question; answering No leaves the grid and controls unchanged.
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        ' Both the failure path and the normal path end at ErrTrap, but rollback runs only when
        ' pg.f_blnError is true.
        On Error GoTo ErrTrap
        ' Every UPDATE below receives g_Transaccion, so either all grid rows are written together
        ' at the Commit or none are.
        g_Transaccion = cn.BeginTransaction
        With dgvArticulo
            ' Each grid row produces one UPDATE keyed by its ide_registro cell. A value is built
            ' as "" & cell, so an empty cell becomes '', and Replace doubles single quotes; for
            ' example O'Neil is written as 'O''Neil'. Some columns read differently named cells,
            ' e.g. codigo_cuenta_desc from codigo_descuento, and no NIIF ICA columns are written.
            For i = 0 To .RowCount - 1
                SqlS.f_intSQL("UPDATE alm_articulo_orden_egreso_tipo_contabilidad SET " & _
                          "debito_codigo= '" & Replace("" & .Rows(i).Cells("debito_codigo").Value, "'", "''") & "', " & _
                          "debito_cuenta= '" & Replace("" & .Rows(i).Cells("debito_cuenta").Value, "'", "''") & "', " & _
                          "credito_codigo= '" & Replace("" & .Rows(i).Cells("credito_codigo").Value, "'", "''") & "', " & _
                          "credito_cuenta= '" & Replace("" & .Rows(i).Cells("credito_cuenta").Value, "'", "''") & "', " & _
                          "codigo_cuenta_iva= '" & Replace("" & .Rows(i).Cells("codigo_cuenta_iva").Value, "'", "''") & "', " & _
                          "nombre_cuenta_iva= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_iva").Value, "'", "''") & "', " & _
                          "codigo_cuenta_ica= '" & Replace("" & .Rows(i).Cells("codigo_cuenta_ica").Value, "'", "''") & "', " & _
                          "nombre_cuenta_ica= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_ica").Value, "'", "''") & "', " & _
                          "codigo_cuenta_costo= '" & Replace("" & .Rows(i).Cells("codigo_cuenta_costo").Value, "'", "''") & "', " & _
                          "nombre_cuenta_costo= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_costo").Value, "'", "''") & "', " & _
                          "codigo_cuenta_desc= '" & Replace("" & .Rows(i).Cells("codigo_descuento").Value, "'", "''") & "', " & _
                          "nombre_cuenta_desc= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_descuento").Value, "'", "''") & "', " & _
                          "debito_codigo_niif= '" & Replace("" & .Rows(i).Cells("debito_codigo_niif").Value, "'", "''") & "', " & _
                          "debito_cuenta_niif= '" & Replace("" & .Rows(i).Cells("debito_cuenta_niif").Value, "'", "''") & "', " & _
                          "credito_codigo_niif= '" & Replace("" & .Rows(i).Cells("credito_codigo_niif").Value, "'", "''") & "', " & _
                          "credito_cuenta_niif= '" & Replace("" & .Rows(i).Cells("credito_cuenta_niif").Value, "'", "''") & "', " & _
                          "codigo_cuenta_iva_niif= '" & Replace("" & .Rows(i).Cells("codigo_cuenta_iva_niif").Value, "'", "''") & "', " & _
                          "nombre_cuenta_iva_niif= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_iva_niif").Value, "'", "''") & "', " & _
                          "codigo_cuenta_costo_niif= '" & Replace("" & .Rows(i).Cells("codigo_cuenta_costo_niif").Value, "'", "''") & "', " & _
                          "nombre_cuenta_costo_niif= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_costo_niif").Value, "'", "''") & "', " & _
                          "codigo_cuenta_desc_niif= '" & Replace("" & .Rows(i).Cells("codigo_cuenta_descuento_niif").Value, "'", "''") & "', " & _
                          "nombre_cuenta_desc_niif= '" & Replace("" & .Rows(i).Cells("nombre_cuenta_descuento_niif").Value, "'", "''") & "' " & _
                          "WHERE ide_registro= '" & Replace("" & .Rows(i).Cells("ide_registro").Value, "'", "''") & "'", cn, g_Transaccion)

            Next
        End With
        g_Transaccion.Commit()

        ' After a successful commit, the code boxes, selector buttons, btnAsignar and the grid are
        ' disabled, which returns the form to read-only until something re-enables them.
        pg.ActDes(txtCodigoDebito, False)
        pg.ActDes(txtCodigoCredito, False)
        pg.ActDes(txtCodigoIVA, False)
        pg.ActDes(txtCodigoICA, False)
        pg.ActDes(txtcodigocosto, False)
        pg.ActDes(txtcodigodescuentos, False)
        pg.ActDes(txtCodigoDebitoniif, False)
        pg.ActDes(txtCodigoCreditoniif, False)
        pg.ActDes(txtCodigoIVAniif, False)
        pg.ActDes(txtcodigocostoniif, False)
        pg.ActDes(txtcodigodescuentosniif, False)

        btnSeleccionarCodigoDebito.Enabled = False
        btnSeleccionarCodigoCredito.Enabled = False
        btnSeleccionarCodigoIVA.Enabled = False
        btnSeleccionarCodigoICA.Enabled = False
        btnSeleccionarCodigocosto.Enabled = False
        btnSeleccionarCodigodescuentos.Enabled = False
        btnSeleccionarCodigoDebitoniif.Enabled = False
        btnSeleccionarCodigoCreditoniif.Enabled = False
        btnSeleccionarCodigoIVAniif.Enabled = False
        btnSeleccionarCodigocostoniif.Enabled = False
        btnSeleccionarCodigodescuentosniif.Enabled = False
        btnAsignar.Enabled = False
        dgvArticulo.Enabled = False
ErrTrap:
        If pg.f_blnError Then SqlS.DeshacerTransaccion(g_Transaccion) : Exit Sub
    End Sub

    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub frmArticuloTipoEgresoContabilidad_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The shared toolbar ts is hidden when this form closes, before the form disposes itself.
        ts.Visible = False
        Me.Dispose()
    End Sub


    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub tsmCerrar_Click_1(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub


    Private Sub txtCodigoDebito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoDebito.KeyPress
        ' Chr(13) is Enter. An empty account name means the typed code was not accepted by
        ' BuscarCodigoDebito, so focus goes to the selector button instead of the credit code.
        If e.KeyChar = Chr(13) Then
            If Me.txtCuentaDebito.Text = "" Then
                btnSeleccionarCodigoDebito.Focus()
            Else
                txtCodigoCredito.Focus()
            End If
        End If
    End Sub

    Private Sub txtCodigoDebito_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebito.TextChanged
        ' The name is cleared on every keystroke and filled only by a successful lookup, so a
        ' partial code such as "11" shows no name unless "11" itself is an accepted account.
        txtCuentaDebito.Text = ""
        If txtCodigoDebito.Text <> "" Then BuscarCodigoDebito()
    End Sub

    ''' <summary>
    ''' Looks up the debit code among traditional accounts of g_intAñoProcesar and shows the first
    ''' match's name. When the code matches several rows, it retries restricted to aux_ter = 'S',
    ''' and if that retry returns nothing the name stays blank. An account with both Rec_Mov and
    ''' Aux_Ter equal to "N" is rejected: focus returns to the code box and the name stays blank.
    ''' </summary>
    Sub BuscarCodigoDebito()
        On Error GoTo ErrTrap
        Dim dtTem As DataTable

        dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue= '" & Replace(txtCodigoDebito.Text, "'", "''") & "' AND tradicional = 'S ' AND anno_con = " & g_intAñoProcesar, g_strConexion)

        If dtTem.Rows.Count > 1 Then
            dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtCodigoDebito.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & "  AND tradicional = 'S ' AND aux_ter = 'S'", g_strConexion)

        End If
        If dtTem.Rows.Count <> 0 Then
            If dtTem.Rows(0).Item("Rec_Mov") = "N" And dtTem.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoDebito.Focus()
                Exit Sub
            End If
            ' When the NIIF norm is active, choosing a traditional account also fills its linked
            ' NIIF code and name, so the NIIF side follows the traditional one.
            If g_strNormaniif = "S" Then
                If dtTem.Rows(0).Item("tradicional") = "S" Then
                    txtCodigoDebitoniif.Text = dtTem.Rows(0).Item("cod_cue_niif")
                    txtCuentaDebitoniif.Text = dtTem.Rows(0).Item("nom_cue_niif")
                End If
            End If

            txtCuentaDebito.Text = dtTem.Rows(0).Item("nom_cue")

        Else
            txtCuentaDebito.Text = ""

        End If
ErrTrap:
        If pg.f_blnError Then Exit Sub
    End Sub

    ''' <summary>
    ''' Same lookup as BuscarCodigoDebito but matched on cod_cue_niif, and it fills only the NIIF
    ''' name, never the traditional boxes.
    ''' </summary>
    Sub BuscarCodigoDebitoniif()
        On Error GoTo ErrTrap
        Dim dtTem As DataTable


        dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif= '" & Replace(txtCodigoDebitoniif.Text, "'", "''") & "' AND tradicional = 'S'  AND anno_con = " & g_intAñoProcesar, g_strConexion)

        If dtTem.Rows.Count > 1 Then
            dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(txtCodigoDebitoniif.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & "  AND tradicional = 'S ' AND aux_ter = 'S'", g_strConexion)

        End If
        If dtTem.Rows.Count <> 0 Then
            If dtTem.Rows(0).Item("Rec_Mov") = "N" And dtTem.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoDebitoniif.Focus()
                Exit Sub
            End If
            txtCuentaDebitoniif.Text = dtTem.Rows(0).Item("nom_cue_niif")

        Else
            txtCuentaDebitoniif.Text = ""

        End If
ErrTrap:
        If pg.f_blnError Then Exit Sub
    End Sub

    Private Sub txtCodigoCredito_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoCredito.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter with no account name moves to the credit selector button; when a name is
            ' present, focus stays where it is.
            If Me.txtCuentaCredito.Text = "" Then
                btnSeleccionarCodigoCredito.Focus()
            Else
            End If
        End If
    End Sub

    Private Sub txtCodigoCredito_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCredito.TextChanged
        ' Clearing first and filling only on a successful lookup keeps an empty txtCuentaCredito
        ' as the sign of an unaccepted code, which the KeyPress handler relies on.
        txtCuentaCredito.Text = ""
        If txtCodigoCredito.Text <> "" Then BuscarCodigoCredito()
    End Sub

    ''' <summary>
    ''' Mirrors BuscarCodigoDebito for the credit code: it prefers aux_ter = 'S' rows when there are
    ''' duplicates, rejects accounts with both Rec_Mov and Aux_Ter equal to "N", and mirrors the
    ''' NIIF code and name when g_strNormaniif is "S".
    ''' </summary>
    Sub BuscarCodigoCredito()
        On Error GoTo ErrTrap
        Dim dtTem As DataTable


        dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtCodigoCredito.Text, "'", "''") & "' AND tradicional = 'S'  AND anno_con = " & g_intAñoProcesar, g_strConexion)

        If dtTem.Rows.Count > 1 Then
            dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoCredito.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S'  AND aux_ter='S'", g_strConexion)

        End If
        If dtTem.Rows.Count <> 0 Then
            If dtTem.Rows(0).Item("Rec_Mov") = "N" And dtTem.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoCredito.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtTem.Rows(0).Item("tradicional") = "S" Then
                    txtCodigoCreditoniif.Text = dtTem.Rows(0).Item("cod_cue_niif")
                    txtCuentaCreditoniif.Text = dtTem.Rows(0).Item("nom_cue_niif")
                End If
            End If
            txtCuentaCredito.Text = dtTem.Rows(0).Item("nom_cue")

        Else
            txtCuentaCredito.Text = ""

        End If
ErrTrap:
        If pg.f_blnError Then Exit Sub
    End Sub

    ''' <summary>
    ''' Credit counterpart of BuscarCodigoDebitoniif: it matches cod_cue_niif in the processing year
    ''' and sets only txtCuentaCreditoniif.
    ''' </summary>
    Sub BuscarCodigoCreditoniif()
        On Error GoTo ErrTrap
        Dim dtTem As DataTable


        dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(txtCodigoCreditoniif.Text, "'", "''") & "' AND tradicional = 'S ' AND anno_con = " & g_intAñoProcesar, g_strConexion)

        If dtTem.Rows.Count > 1 Then
            dtTem = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif = '" & Replace(txtCodigoCreditoniif.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S ' AND aux_ter='S'", g_strConexion)

        End If
        If dtTem.Rows.Count <> 0 Then
            If dtTem.Rows(0).Item("Rec_Mov") = "N" And dtTem.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoCreditoniif.Focus()
                Exit Sub
            End If
            txtCuentaCreditoniif.Text = dtTem.Rows(0).Item("nom_cue_niif")

        Else
            txtCuentaCreditoniif.Text = ""

        End If
ErrTrap:
        If pg.f_blnError Then Exit Sub
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        ' The selector is the default instance of frmPlanContableSeleccionar. g_strEnviar tells it
        ' which field is being chosen, and m_strCodigo passes the current code. ShowDialog blocks
        ' until the selector closes.
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo debito enlace egreso"
            ' The nature value holds a quoted fragment that names both D and C, so debit selection
            ' is not limited to one account nature.
            .g_strNaturalezaCuenta = "D' Or nat_cue = 'C"
            .m_strCodigo = Me.txtCodigoDebito.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo credito enlace egreso"
            ' Same two-nature fragment as the debit button, listed with C first, so the credit
            ' selector also offers both account natures.
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoCredito.Text
            .ShowDialog()
        End With
    End Sub



End Class
