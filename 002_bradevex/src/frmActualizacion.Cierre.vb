' Disposes the form as soon as it has closed, so its resources are released right away.
Imports System.Data.SqlClient
Imports SySObjects.Controles
Public Class frmActualizacion

    Private Sub frmActualizacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
