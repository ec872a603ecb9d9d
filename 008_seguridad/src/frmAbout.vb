''' <summary>
''' About box: product, version, copyright and description of the running program.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = "Acerca de " & .Title
            lblProducto.Text = .ProductName
            lblVersion.Text = "Versión: " & .Version.ToString
            lblCopyright.Text = .Copyright
            lblDescripcion.Text = .Description
        End With
    End Sub

    Private Sub frmAbout_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
End Class
