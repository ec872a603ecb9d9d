''' <summary>CFG-19: the network diagnostics the login opens on a double click on its logo.</summary>
Public Class ReconexionTests
    ''' <summary>Brings a page of the form's tabs to the front, as a click on its tab does.</summary>
    Private Shared Sub Pestaña(f As Form, Nombre As String)
        Dim Pagina = Ui.Ctl(Of TabPage)(f, Nombre)
        ' The page's parent must be the TabControl itself, or the cast fails. Setting SelectedTab
        ' makes it the page shown.
        DirectCast(Pagina.Parent, TabControl).SelectedTab = Pagina
        ' The short pump lets the page change be handled before the next button is clicked.
        Ui.Pump(50)
    End Sub

    <Fact>
    Public Sub PingYTrazaAEsteEquipo()
        ' Filled on the diagnostics window's thread by the deferred block, and read only once
        ' Ui.Run has returned.
        Dim Ping As String = "", Traza As String = "", Red As String = ""
        Dim a = Ui.Run(Sub(r)
                           Dim Login = Forma("frmInicioSesion2")
                           r.OnForm = Function(f)
                                          ' Any other form gets False and is left to the answerer.
                                          ' True marks the diagnostics window as handled here.
                                          If f.Name <> "frmReconexion" Then Return False
                                          ' Deferred with BeginInvoke, so the clicks run after
                                          ' this handler has returned rather than inside the
                                          ' answerer's handling of the new form.
                                          f.BeginInvoke(Sub()
                                                            Texto(f, "txtNombreIPRemotoPING").Text = "127.0.0.1"
                                                            Ui.Ctl(Of Button)(f, "btnPing").PerformClick()
                                                            Ping = Texto(f, "txtResumenPING").Text
                                                            Texto(f, "txtNombreIPRemotoTRAZA").Text = "127.0.0.1"
                                                            Pestaña(f, "tbpTraza")
                                                            Ui.Ctl(Of Button)(f, "btnTraza").PerformClick()
                                                            Traza = Texto(f, "txtResumenTRAZA").Text
                                                            Pestaña(f, "tbpRed")
                                                            Ui.Ctl(Of Button)(f, "btnCargarEquiposRed").PerformClick()
                                                            Red = Ui.Ctl(Of Label)(f, "lblNombresServidores").Text
                                                            f.Close()
                                                        End Sub)
                                          Return True
                                      End Function
                           ' Calls the login's handler for a double click on its logo, with the
                           ' login form as sender; that handler opens the diagnostics window that
                           ' OnForm catches.
                           Ui.Invoke(Login, "picLogin_DoubleClick", Login, EventArgs.Empty)
                       End Sub, DialogResult.Yes)
        Assert.Contains("Ping realizado con éxito", Ping)
        Assert.Contains("127.0.0.1", Traza)
        ' The network tab's label reports the servers found, with their count in brackets. The
        ' check expects a count of zero.
        Assert.Contains("Equipos en Red [0]", Red)
    End Sub
End Class
