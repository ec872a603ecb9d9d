''' <summary>
''' Records an employer contribution name, either renaming the row selected in frmAportePatronal's
''' grid or inserting a new one, depending on the global g_blnEditando. The Accept click runs the
''' blank-name check, asks for confirmation, then saves. Any error during the save jumps to a
''' handler that rolls back the shared g_Tran through SqlS.DeshacerTransaccion. Duplicate names are
''' rejected before a transaction is opened. A successful save closes the form, and closing disposes
''' it.
''' </summary>
Public Class frmAportePatronalRegistro

    Private Function f_blnDatosCorrectos() As Boolean

        ' Starts as False so that any early exit reports the data as invalid.
        f_blnDatosCorrectos = False

        ' Because of Trim, a name made only of spaces, such as "   ", is rejected the same as an
        ' empty one.
        If Trim(txtNombreAporte.Text) = "" Then
            MsgBox("Debe ingresar el nombre del aporte.", vbInformation, g_strApp)
            txtNombreAporte.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    Private Sub Guardar_Aporte_Patronal()

        Select Case g_blnEditando
            Case True

                'Si ya se encuentra registrada actualizar                
                If SqlS.f_blnEncontrado("nom_aporte_patronal", "nom_patronal ='" & Replace(txtNombreAporte.Text, "'", "''") & "' AND ide_patronal <>'" & Replace(CStr(frmAportePatronal.dgvAportePatronal.Rows(frmAportePatronal.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal").Value), "'", "''") & "'", "ide_patronal", g_strConexion) Then
                    MsgBox("El aporte patronal ya encuentra registrado.", vbInformation, g_strApp)
                    txtNombreAporte.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction
                SqlS.f_intSQL("UPDATE nom_aporte_patronal SET nom_patronal ='" & Replace(txtNombreAporte.Text, "'", "''") & "' WHERE ide_patronal ='" & Replace(CStr(frmAportePatronal.dgvAportePatronal.Rows(frmAportePatronal.dgvAportePatronal.CurrentRow.Index).Cells("ide_patronal").Value), "'", "''") & "'", cn, g_Tran)
                g_Tran.Commit()

            Case Else
                'Si no se encuentra registrada insertar

                If SqlS.f_blnEncontrado("nom_aporte_patronal", "nom_patronal ='" & Replace(txtNombreAporte.Text, "'", "''") & "'", "ide_patronal", g_strConexion) Then
                    MsgBox("El aporte patronal ya encuentra registrado.", vbInformation, g_strApp)
                    txtNombreAporte.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction
                ' The new key comes from SqlS.f_strMaximoMas1, called on the same connection and
                ' transaction as the insert.
                SqlS.f_intSQL("INSERT INTO nom_aporte_patronal (ide_patronal, nom_patronal) VALUES ('" & SqlS.f_strMaximoMas1("nom_aporte_patronal", "ide_patronal", cn, g_Tran) & "','" & Replace(txtNombreAporte.Text, "'", "''") & "')", cn, g_Tran)
                g_Tran.Commit()

        End Select

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() Then


            ' Answering No leaves the form open with nothing saved.
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub

            ' Both an error and a normal finish reach L0, so pg.f_blnError decides whether g_Tran
            ' is rolled back.
            On Error GoTo L0

            Call Guardar_Aporte_Patronal()

L0:         Dim strError As String = ""
            If pg.f_blnError(strError) = True Then SqlS.DeshacerTransaccion(g_Tran)

        End If


    End Sub

    Private Sub frmAportePatronalRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Errors while assigning the button images are ignored, so a missing resource does not
        ' stop the form from loading.
        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.

        InitializeComponent()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The upper-cased text is placed in the shared g_strEnviar before the account selection
        ' dialog opens, so that form can read it.
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal")
        frmSelCueContabilidad.ShowDialog()

        btnAceptar.Focus()

    End Sub

End Class
