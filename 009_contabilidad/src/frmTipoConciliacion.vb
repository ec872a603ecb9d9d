' Lets the user pick a reconciliation type, stores the choice in two shared flags on
' mdiContabilidad, then opens frmSelCueConciliacion modally.
Imports System.Windows.Forms

Public Class frmTipoConciliacion

    ''' <summary>
    ''' Handles both options, so it runs for the button losing its check and for the one gaining it,
    ''' and always leaves exactly one flag True.
    ''' </summary>
    Private Sub optOpcion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOpcion_0.CheckedChanged, optOpcion_1.CheckedChanged
        If optOpcion_0.Checked Then
            mdiContabilidad.blnConciliacionCheque = True
            mdiContabilidad.blnConciliacionBanco = False
        Else
            mdiContabilidad.blnConciliacionBanco = True
            mdiContabilidad.blnConciliacionCheque = False
        End If
        btnAceptar.Focus()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmTipoConciliacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only the cheque flag is reset here; the bank flag keeps its last value.
        mdiContabilidad.blnConciliacionCheque = False
        Me.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Both branches open the same dialog, so the chosen type reaches it only through the
        ' shared flags.
        If optOpcion_0.Checked Then
            frmSelCueConciliacion.ShowDialog()
        Else
            frmSelCueConciliacion.ShowDialog()
        End If
    End Sub

    Private Sub frmTipoConciliacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
