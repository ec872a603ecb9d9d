''' <summary>
''' Windows form whose load handler is empty, so opening it runs no setup.
''' </summary>
Public Class frmImg

    Private Sub frmImg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
