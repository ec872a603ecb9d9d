' Shows a dialog with two radio options and reports the user's choice through g_strEnviar once the
' form closes. Accept stores "THV" or "HV", and cancel stores "-".
Imports SySObjects

Public Class frmElimiarTerceroHojavida

    ''' <summary>
    ''' Closing with the window's close box sets nothing, so the field keeps whatever it held
    ''' before; for a new form that is Nothing.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Both options are cleared each time the form is shown, so accepting requires an explicit
        ' choice.
        rbtTerceroHojaVida.Checked = False
        rbtHojaVida.Checked = False
    End Sub

    Private Sub frmElimiarTerceroHojavida_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Because the form is disposed on close, this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ''''' TRUCO!!!!
        g_strEnviar = "-"
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Try
            '******************************************************************************************
            If ((rbtTerceroHojaVida.Checked = False) And (rbtHojaVida.Checked = False)) Then
                MessageBox.Show("Seleccione una opción.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' With no option checked, the form stays open and g_strEnviar is unchanged.
                Exit Sub
            Else
                If rbtTerceroHojaVida.Checked = True Then
                    g_strEnviar = "THV"
                Else
                    ' Only rbtHojaVida can be checked here, because the case with neither checked
                    ' exits above.
                    g_strEnviar = "HV"
                End If
            End If
            '******************************************************************************************
            Me.Close()
            '******************************************************************************************
        Catch ex As Exception
            Dim strError As String = ""
            pg.f_blnError(strError)
        End Try

    End Sub

End Class
