' Edits one overtime ("hora extra") record for the current year: its name, a fixed value or a
' percentage, a salary range, a budget account and two accounting accounts, plus a "depende"
' choice. Typing an account code triggers a lookup that fills the read-only account name. Accept
' runs f_blnDatosCorrectos, asks for confirmation, then Guardar_Bonificación inserts or updates
' inside the shared g_Tran transaction. g_blnEditando decides between insert and update. An edit
' updates the row currently selected in frmhorasextras.dgvBonificacion, so that grid must still
' point at the record being edited.
Option Strict Off
Option Explicit On

Public Class frmhorasextrasRegistro

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing a message and
    ''' focusing the offending box. The function returns True only when every check passes;
    ''' otherwise it keeps the Boolean default of False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        '------------------------------------------------------------------------------------------------------------------------
        '                               DEVUELVE SI EL FORMULARIO ESTA LISTO PARA GUARDAR LOS DATOS
        '------------------------------------------------------------------------------------------------------------------------

        If Trim(txtNombreBonificacion.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtNombreBonificacion.Focus()
        ElseIf f_Val(txtValorBonificacion.Text) = 0 And f_Val(txtPorcentajeBonificacion.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtValorBonificacion.Focus()
        ElseIf f_Val(txtValorBonificacion.Text) > 0 And f_Val(txtPorcentajeBonificacion.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtValorBonificacion.Focus()
        ElseIf f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf f_Val(txtSalarioDesde.Text) = 0 And f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la hora extra.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        Else
            ' This is the only assignment of True.
            f_blnDatosCorrectos = True
        End If
    End Function

    ''' <summary>
    ''' When inserting, it first looks for the same name in the same g_intAño through
    ''' f_blnEncontrado and stops if a match is reported. It then opens g_Tran on cn and inserts
    ''' with an id from f_strMaximoMas1, which runs inside that same transaction. When editing, it
    ''' updates every column except the id and the year. Text fields have single quotes doubled
    ''' before they go into the SQL.
    ''' </summary>
    Private Sub Guardar_Bonificación()
        '------------------------------------------------------------------------------------------------------------------------
        '                               GUARDA LOS DATOS EN LA BASE
        '------------------------------------------------------------------------------------------------------------------------
        Select Case g_blnEditando
            'Insertando------------------------------------------------------------------------------------------------------------------------
            Case False
                'Verifica Existencia*****************************************************************************************************
                If f_blnEncontrado("nom_horasextras", "nom_horasextras ='" & Replace(txtNombreBonificacion.Text, "'", "''") & _
                                    "' AND año_horasextras ='" & g_intAño & "'", "ide_horasextras", g_strConexion) Then
                    MsgBox("La hora extra ya encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    txtNombreBonificacion.Focus()
                    ' Leaving here happens before BeginTransaction, so nothing needs rolling back.
                    Exit Sub
                End If
                '************************************************************************************************************************
                g_Tran = cn.BeginTransaction
                '************************************************************************************************************************
                f_intSQL("INSERT INTO nom_horasextras (ide_horasextras, nom_horasextras, año_horasextras, val_horasextras, por_horasextras, " & _
                         "sal_desde, sal_hasta, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " & _
                         "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_depende) VALUES ('" & _
                         f_strMaximoMas1("nom_horasextras", "ide_horasextras", cn, g_Tran) & "','" & _
                         Replace(txtNombreBonificacion.Text, "'", "''") & "','" & _
                         g_intAño & "','" & _
                         Str(txtValorBonificacion.Text) & "','" & _
                         Str(txtPorcentajeBonificacion.Text) & "','" & _
                         Str(txtSalarioDesde.Text) & "','" & _
                         Str(txtSalarioHasta.Text) & "','" & _
                         Replace(txtCodigoPresupuesto.Text, "'", "''") & "','" & _
                         Replace(txtCuentaPresupuesto.Text, "'", "''") & "','" & _
                         Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "','" & _
                         Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "','" & _
                         Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "','" & _
                         Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "','" & _
                         ItemData(cboDepende, cboDepende.SelectedIndex) & "')", cn, g_Tran)
                ' The commit runs only if f_intSQL returned without raising. An error jumps to the
                ' handler in btnAceptar_Click with g_Tran still open.
                g_Tran.Commit()
                '************************************************************************************************************************
                'Editando------------------------------------------------------------------------------------------------------------------------
            Case True
                '************************************************************************************************************************
                g_Tran = cn.BeginTransaction
                '************************************************************************************************************************
                f_intSQL("UPDATE nom_horasextras SET nom_horasextras ='" & Replace(txtNombreBonificacion.Text, "'", "''") & "', " & _
                         "val_horasextras ='" & Str(txtValorBonificacion.Text) & "', " & _
                         "por_horasextras ='" & Str(txtPorcentajeBonificacion.Text) & "', " & _
                         "sal_desde ='" & Str(txtSalarioDesde.Text) & "', " & _
                         "sal_hasta ='" & Str(txtSalarioHasta.Text) & "', " & _
                         "cod_cuenta_presupuesto ='" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "', " & _
                         "nom_cuenta_presupuesto ='" & Replace(txtCuentaPresupuesto.Text, "'", "''") & "', " & _
                         "cod_cuenta_debito_causacion ='" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "', " & _
                         "nom_cuenta_debito_causacion ='" & Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "', " & _
                         "cod_cuenta_credito_causacion ='" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "', " & _
                         "nom_cuenta_credito_causacion ='" & Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "', " & _
                         "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                         "WHERE ide_horasextras ='" & frmhorasextras.dgvBonificacion.Rows(frmhorasextras.dgvBonificacion.CurrentRow.Index).Cells("ide_horasextras").Value & "'", cn, g_Tran)
                ' The UPDATE above is keyed on the ide_horasextras cell of frmhorasextras' current
                ' grid row. If that selection changed while this dialog was open, a different
                ' record would be overwritten.
                g_Tran.Commit()
        End Select
        ' OK is set only after a successful commit, so the calling form can tell a saved record
        ' from a cancel, which leaves the default result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        '************************************************************************************************************************
    End Sub

    ''' <summary>
    ''' Validation and the confirmation question both run before any error handler is installed, so
    ''' neither of them can reach the rollback code.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '------------------------------------------------------------------------------------------------------------------------
        '                         VERIFICA EXISTENCIA Y DATOS CORRECTOS ANTES DE GUARDADOR
        '------------------------------------------------------------------------------------------------------------------------

        '************************************************************************************************************************
        If Not f_blnDatosCorrectos() Then Exit Sub
        '************************************************************************************************************************
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        '************************************************************************************************************************
        On Error GoTo ErrPtr
        ' Any runtime error inside the save, including in the SQL calls, jumps to ErrPtr.
        Guardar_Bonificación()
        '************************************************************************************************************************
ErrPtr: Dim strError As String = ""
        ' ErrPtr is reached both after an error and after a normal return from
        ' Guardar_Bonificación. The rollback of g_Tran runs only when f_blnError returns True.
        If f_blnError(strError) Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Disposing on close means each use needs a new instance of this form.
    ''' </summary>
    Private Sub frmhorasextrasRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while assigning the button images are skipped, so a failing resource cannot stop
        ' the form from loading. The following On Error GoTo 0 restores normal error handling.
        On Error Resume Next
        'IMAGENES BOTONES*****************************************************************************************************
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        '********************************************************************************************************************
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills cboDepende through LlenarObjeto right after the designer controls exist. Both
    ''' cboDepende_SelectedIndexChanged and the save read the combo through ItemData, so the items
    ''' must be loaded before either runs.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        '------------------------------------------------------------------------------------------------------------------------
        '                                              CIERRA EL FORMULARIO
        '------------------------------------------------------------------------------------------------------------------------
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts an uppercase tag into the global g_strEnviar before opening the modal picker, and the
    ''' other two picker buttons each use their own tag. Focus then moves to the next code in the
    ''' chain.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto horasextras")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the budget code always sends focus to the debit code, the first step of a chain that
    ''' continues to the credit code and then Accept.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every change to the budget code, looking up the name among the current year's budget
    ''' accounts with rec_mov = 'S'. Emptying the box clears the name without querying.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        '------------------------------------------------------------------------------------------------------------------------
        '                                              BUSCA EL REGISTRO
        '------------------------------------------------------------------------------------------------------------------------
        Dim dtr As System.Data.DataTable

        '************************************************************************************************************************
        On Error GoTo ErrL
        '************************************************************************************************************************
        If txtCodigoPresupuesto.Text = "" Then txtCuentaPresupuesto.Text = "" : Exit Sub
        '************************************************************************************************************************
        dtr = f_dtDataTable("SELECT ide_presupuesto, cod_cue, nom_cue, rec_mov " & _
                                        "FROM presupuesto WHERE cod_cue = '" & Replace(txtCodigoPresupuesto.Text, "'", "''") & _
                                        "' AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        'SI ENCONTRO EL REGISTRO*******************************************************************************************************
        If dtr.Rows.Count = 1 Then
            '------------------------------------------------------------------------------------------------------------------------
            '                                  COLOCA LOS DATOS DEL REGISTRO ENCONTRADO EN EL FORMULARIO
            '------------------------------------------------------------------------------------------------------------------------
            txtCuentaPresupuesto.Text = dtr.Rows(0)("nom_cue")
        Else
            ' Zero rows or more than one row both clear the name, so an ambiguous code leaves the
            ' field empty and blocks saving.
            txtCuentaPresupuesto.Text = ""
        End If
        '************************************************************************************************************************
        dtCerrar(dtr)
        ' Stops before the ErrL label so the error handler runs only after a failure. After a
        ' failure, dtCerrar is skipped.
        Exit Sub
' On error, f_blnError is called and the sub ends either way.
ErrL:   If f_blnError("") Then Exit Sub
    End Sub

    ''' <summary>
    ''' Same tag-and-modal pattern as the budget picker, using the accounting picker. Focus moves on
    ''' to the credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion horasextras")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same accounting picker as the debit button with a different g_strEnviar tag, then
    ''' focuses Accept as the last step of the chain.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion horasextras")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Reformats the value as a whole number with group separators once focus leaves. For example,
    ''' an f_Val result of 1234.6 displays as 1,235 under a culture that groups with commas.
    ''' </summary>
    Private Sub txtValorBonificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorBonificacion.Leave
        txtValorBonificacion.Text = Format(f_Val(txtValorBonificacion.Text), "N0")
    End Sub

    ''' <summary>
    ''' Percentages keep four decimals, so a parsed 12.5 displays as 12.5000.
    ''' </summary>
    Private Sub txtPorcentajeBonificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeBonificacion.Leave
        txtPorcentajeBonificacion.Text = Format(f_Val(txtPorcentajeBonificacion.Text), "N4")
    End Sub

    ''' <summary>
    ''' The salary limits use the same whole-number format as the value.
    ''' </summary>
    Private Sub txtSalarioDesde_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(f_Val(txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(f_Val(txtSalarioHasta.Text), "N0")
    End Sub

    ''' <summary>
    ''' Part of the focus chain: debit code, then credit code.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as the budget code, but against the current year's accounting accounts
    ''' (anno_con) with rec_mov = 'S'.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        '------------------------------------------------------------------------------------------------------------------------
        '                                              BUSCA EL REGISTRO
        '------------------------------------------------------------------------------------------------------------------------
        Dim dtr As System.Data.DataTable

        '************************************************************************************************************************
        On Error GoTo ErrL
        '************************************************************************************************************************
        If txtCodigoDebitoCausacion.Text = "" Then txtCuentaDebitoCausacion.Text = "" : Exit Sub
        '************************************************************************************************************************
        dtr = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov " & _
                                        "FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & _
                                        "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        'SI ENCONTRO EL REGISTRO*******************************************************************************************************
        If dtr.Rows.Count = 1 Then
            '------------------------------------------------------------------------------------------------------------------------
            '                                  COLOCA LOS DATOS DEL REGISTRO ENCONTRADO EN EL FORMULARIO
            '------------------------------------------------------------------------------------------------------------------------
            txtCuentaDebitoCausacion.Text = dtr.Rows(0)("nom_cue")
        Else
            ' Not finding exactly one account clears the name, which f_blnDatosCorrectos then
            ' reports.
            txtCuentaDebitoCausacion.Text = ""
        End If
        '************************************************************************************************************************
        dtCerrar(dtr)
        Exit Sub
ErrL:   If f_blnError("") Then Exit Sub
    End Sub

    ''' <summary>
    ''' Last link of the focus chain, sending focus from the credit code to Accept.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Identical to the debit lookup, but it fills the credit account name instead.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        '------------------------------------------------------------------------------------------------------------------------
        '                                              BUSCA EL REGISTRO
        '------------------------------------------------------------------------------------------------------------------------
        Dim dtr As System.Data.DataTable

        '************************************************************************************************************************
        On Error GoTo ErrL
        '************************************************************************************************************************
        If txtCodigoCreditoCausacion.Text = "" Then txtCuentaCreditoCausacion.Text = "" : Exit Sub
        '************************************************************************************************************************
        dtr = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov " & _
                                        "FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & _
                                        "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        'SI ENCONTRO EL REGISTRO*******************************************************************************************************
        If dtr.Rows.Count = 1 Then
            '------------------------------------------------------------------------------------------------------------------------
            '                                  COLOCA LOS DATOS DEL REGISTRO ENCONTRADO EN EL FORMULARIO
            '------------------------------------------------------------------------------------------------------------------------
            txtCuentaCreditoCausacion.Text = dtr.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        '************************************************************************************************************************
        dtCerrar(dtr)
        Exit Sub
ErrL:   If f_blnError("") Then Exit Sub
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        ' A "depende" key of "1" passes True to ActDes for the value box and False for the
        ' percentage box, and moves focus to the value. Any other key reverses both and focuses
        ' the percentage. This pairs with the rule in f_blnDatosCorrectos that exactly one of the
        ' two amounts be nonzero.
        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            ActDes(txtPorcentajeBonificacion, False, Nothing, "Vacio", "Vacio") : ActDes(txtValorBonificacion, True, Nothing, "Vacio", "Vacio")
            txtValorBonificacion.Focus()
        Else
            ' This branch also covers a SelectedIndex with no matching key, whatever ItemData
            ' returns for it.
            ActDes(txtPorcentajeBonificacion, True, Nothing, "Vacio", "Vacio") : ActDes(txtValorBonificacion, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeBonificacion.Focus()
        End If
    End Sub
End Class
