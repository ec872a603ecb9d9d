''' <summary>SEG-03 network diagnostics (the login picture's double click opens frmReconexion).</summary>
Public Class RedTests
    <Fact>
    Public Sub Ping_AlServidorDeLaEntidad()
        Sesion.Iniciar()
        Ui.Run(Sub(a)
                   Dim f = Frm.frmReconexion
                   f.btnReconectar.Visible = False                   ' as picLogin_DoubleClick, before ShowDialog
                   Ui.Show(Of frmReconexion)(f)
                   f.rbtPinSimple.Checked = True
                   f.txtNombreIPRemotoPING.Text = "127.0.0.1"
                   f.btnPing.PerformClick()
                   Assert.Contains("Ping realizado con éxito", f.txtResumenPING.Text)
               End Sub, DialogResult.OK)
    End Sub
End Class
