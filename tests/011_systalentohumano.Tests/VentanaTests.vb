''' <summary>TH-13 window layout.</summary>
Public Class VentanaTests

    <Fact>
    Public Sub Ventana_ConDosHijasOrganizaYCierraTodas()
        Sesion.Iniciar()
        Ui.Run(Sub(r)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Ui.Item(m, "tsmPersonal").PerformClick()
                   ' The Ventana menu's items are enabled in its DropDownOpening handler, so it is
                   ' invoked by reflection before each check: with one child open, tsmCascada
                   ' stays disabled.
                   Ui.Invoke(m, "tsmVentana_DropDownOpening", m, EventArgs.Empty)
                   Assert.False(Ui.Item(m, "tsmCascada").Enabled)              ' one child only
                   Ui.Item(m, "tsmAsignacionLaboral").PerformClick()
                   Ui.Invoke(m, "tsmVentana_DropDownOpening", m, EventArgs.Empty)
                   Assert.True(Ui.Item(m, "tsmCascada").Enabled)
                   ' Children go to Normal state first, so the vertical tile sets the bounds
                   ' compared below.
                   For Each c In m.MdiChildren : c.WindowState = FormWindowState.Normal : Next
                   Ui.Item(m, "tsmMosaicoVertical").PerformClick()
                   Dim a = m.MdiChildren(0).Bounds, b = m.MdiChildren(1).Bounds
                   Assert.False(a.IntersectsWith(b), a.ToString & " " & b.ToString)
                   Ui.Item(m, "tsmCerrarVentana").PerformClick()
                   ' Lets pending close messages run before the child list is checked.
                   Ui.Pump(100)
                   Assert.Empty(m.MdiChildren)
               End Sub)
    End Sub
End Class
