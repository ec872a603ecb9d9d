''' <summary>SEG-03 network diagnostics (the login picture's double click opens frmReconexion).</summary>
Public Class RedTests
    <Fact>
    Public Sub Ping_AlServidorDeLaEntidad()
        Dim resumen = "", reconectar = True
        Ui.Run(Sub(a)
                   Dim login = Ui.Show(Of frmInicioSesion2)(Frm.frmInicioSesion2)
                   ' The hook sees each form that opens; False leaves any other form alone, and
                   ' True marks the frmReconexion as handled here.
                   a.OnForm = Function(d)
                                  Dim f = TryCast(d, frmReconexion)
                                  If f Is Nothing Then Return False
                                  ' The steps are queued with BeginInvoke, so they run on the
                                  ' dialog's own message loop once it is shown rather than before
                                  ' it opens.
                                  d.BeginInvoke(Sub()
                                                    ' The button's visibility is read first, before any
                                                    ' step here changes the form, as it stands when
                                                    ' opened from the login.
                                                    reconectar = f.btnReconectar.Visible
                                                    f.rbtPinSimple.Checked = True
                                                    f.txtNombreIPRemotoPING.Text = "127.0.0.1"
                                                    f.btnPing.PerformClick()
                                                    ' The summary is copied before Close, so the
                                                    ' assertion after Run can still read it.
                                                    resumen = f.txtResumenPING.Text
                                                    f.Close()
                                                End Sub)
                                  Return True
                              End Function
                   ' The login's private double-click handler is called by name, standing in for a
                   ' double click on the picture.
                   Ui.Invoke(login, "picLogin_DoubleClick", login, EventArgs.Empty)
               End Sub, DialogResult.OK)
        Assert.Contains("Ping realizado con éxito", resumen)
        Assert.False(reconectar)                              ' hidden when opened from the login
    End Sub
End Class
