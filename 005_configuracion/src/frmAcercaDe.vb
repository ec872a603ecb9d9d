''' <summary>
''' About window whose accept button runs the desktop-shortcut creation and whose other button
''' closes it. A missing accept icon is ignored when the form loads, and the form disposes itself
''' once closed.
''' </summary>
Public Class frmAcercaDe
    Private Sub frmAcercaDe_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmAcercaDe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recurso.aceptar16
        On Error GoTo 0
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        CrearAccesosDesdeCarpetas()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
