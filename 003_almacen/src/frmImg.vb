''' <summary>
''' Windows form whose Load handler is empty, so opening it runs no custom code.
''' </summary>
Public Class frmImg

    Private Sub frmImg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
