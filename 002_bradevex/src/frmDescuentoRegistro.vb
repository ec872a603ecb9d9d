' Dialog that creates or edits one discount row in nom_descuento for the current year g_intAño,
' tied to an accounting account. The account name box is filled only by looking up the typed code,
' so validation checks that box. On confirm, Guardar_Descuento inserts or updates inside a
' transaction on cn, depending on g_blnEditando. Any error is routed back to btnAceptar_Click,
' which rolls the transaction back.
Imports SyS
Imports SySObjects
Imports SyS.Matriz
Imports System.Data.SqlClient

Public Class frmDescuentoRegistro

    ''' <summary>
    ''' Returns True only when both checks pass; an early Exit Function leaves the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtNombreDescuento.Text) = "" Then
            MsgBox("Debe ingresar el nombre del descuento.", vbInformation, g_strApp)
            txtNombreDescuento.Focus()
            Exit Function
        End If

        ' The name box stays empty unless the code lookup found exactly one account, so an unknown
        ' code also stops here; focus goes to the code box so it can be corrected.
        If txtCuentaContable.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el descuento.", vbInformation, g_strApp)
            txtCodigoContable.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub Guardar_Descuento()
        Dim blnEncontrado As Boolean = True

        ' blnEncontrado is always True, so this Select inserts when g_blnEditando is False and
        ' updates when it is True.
        Select Case g_blnEditando
            Case False
                ' Duplicates are judged by name within the current year only, so the same name may
                ' exist in other years.
                If f_blnEncontrado("nom_descuento", "nom_descuento ='" + Replace(txtNombreDescuento.Text, "'", "''") + "' AND año_descuento ='" & g_intAño & "'", "ide_descuento", g_strConexion) = True Then
                    MsgBox("El descuento ya encuentra registrado.", vbInformation, g_strApp)
                    txtNombreDescuento.Focus()

                    Exit Sub
                End If

                ' The new identifier comes from f_strMaximoMas1 on the same connection and
                ' transaction as the INSERT.
                g_Tran = cn.BeginTransaction()

                'Insertando el descuento
                f_intSQL("INSERT INTO nom_descuento (ide_descuento, nom_descuento, año_descuento, cod_cuenta_egreso, nom_cuenta_egreso) VALUES ('" & f_strMaximoMas1("nom_descuento", "ide_descuento", cn, g_Tran) & "','" & Replace(txtNombreDescuento.Text, "'", "''") & "','" & g_intAño & "','" & Replace(txtCodigoContable.Text, "'", "''") & "','" & Replace(txtCuentaContable.Text, "'", "''") & "')", cn, g_Tran)

                g_Tran.Commit()

            Case blnEncontrado
                g_Tran = cn.BeginTransaction()

                ' The row to update is keyed by ide_descuento from the current row of
                ' frmDescuento's grid, so that grid must have a current row when editing.
                f_intSQL("UPDATE nom_descuento SET nom_descuento ='" + Replace(txtNombreDescuento.Text, "'", "''") + "', " & _
                         "cod_cuenta_egreso ='" & Replace(txtCodigoContable.Text, "'", "''") & "', " & _
                         "nom_cuenta_egreso ='" & Replace(txtCuentaContable.Text, "'", "''") & "' " & _
                         "WHERE ide_descuento ='" & frmDescuento.dgvDescuento.Rows(frmDescuento.dgvDescuento.CurrentRow.Index).Cells("ide_descuento").Value & "'", cn, g_Tran)

                g_Tran.Commit()

        End Select

        Me.Close()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Control falls through into L0 even after a successful save; f_blnError then decides
        ' whether the transaction is rolled back.
        On Error GoTo L0

        Guardar_Descuento()

L0:
        Dim strError As String = ""
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub frmDescuentoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing image resources are ignored so the form still loads.
        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click

        ' g_strEnviar is set before the modal dialog opens, so it holds this value while that
        ' dialog runs.
        g_strEnviar = UCase("Codigo Cuenta Contable Descuento")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoContable_Leave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoContable.Leave
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoContable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoContable.TextChanged
        On Error GoTo L0

        ' An emptied code clears the account name and returns early.
        If txtCodigoContable.Text = "" Then
            txtCuentaContable.Text = ""
            Exit Sub
        End If

        ' Only accounts for the current year with rec_mov = 'S' match; a code matching several
        ' rows is treated like no match.
        Dim dt As Data.DataTable = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoContable.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaContable.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaContable.Text = ""
        End If

        ' The table is released before the normal exit, which skips the error label.
        dtCerrar(dt)


        Exit Sub
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub txtCodigoContable_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        btnAceptar.Focus()


    End Sub
End Class
