''' <summary>ALM-40 Reconectar and ALM-44 Ayuda › Contenido, run from the main form's menu (the main form is built
''' but not shown: its Load ends the program at the licence check).</summary>
Public Class MenuTests
    <Fact>
    Public Sub Reconectar_AbreDeNuevoLaConexion()
        Sesion.Iniciar()
        cn.Close()
        Dim a = Ui.Run(Sub() Ui.Item(Frm.mdisysalmacen, "tsmReconectar").PerformClick())
        Assert.Equal(ConnectionState.Open, cn.State)
        Assert.Equal({"Conexión reestablecida."}, a.Messages)
    End Sub

    <Fact>
    Public Sub Contenido_EnciendeElInterruptorOculto()
        Sesion.Iniciar()
        oculto = "0"
        Ui.Run(Sub() Ui.Item(Frm.mdisysalmacen, "ContentsToolStripMenuItem").PerformClick())
        Assert.Equal("1", oculto)
        oculto = "0"
    End Sub

    ''' <summary>ALM-43 Ventanas and Salir: two windows opened from the main form's menu are closed together; Salir asks
    ''' first and No keeps the program open. (Tile and cascade lay out the windows of a shown main form, which its Load
    ''' ends at the licence check: no test shows their effect.)</summary>
    <Fact>
    Public Sub Ventanas_CierranLasHijas()
        Sesion.Iniciar()
        Dim a = Ui.Run(Sub(ans)
                           pg.EstablecerCulturaRegionalColombia()
                           Dim m = Frm.mdisysalmacen
                           Dim ventana = m.Handle                          ' its window is made, as when shown, without its Load (which ends at the licence check)
                           Ui.Item(m, "Grupo").PerformClick()
                           Ui.Item(m, "tsmModelo").PerformClick()
                           Ui.Pump()
                           Assert.Equal(2, m.MdiChildren.Length)
                           Ui.Item(m, "tsmCerrarTodo").PerformClick()
                           Ui.Pump()
                           Assert.Empty(m.MdiChildren)
                           ans.Answers.Enqueue(DialogResult.No)
                           Ui.Item(m, "tsmSalir").PerformClick()
                           Assert.False(m.IsDisposed, "closed although the answer was No")
                           ans.Answers.Enqueue(DialogResult.Yes)
                           Ui.Item(m, "tsmSalir").PerformClick()
                       End Sub)
        Assert.Equal({"Desea salir de la aplicación?", "Desea salir de la aplicación?"}, a.Messages.ToArray())
        Assert.Equal(ConnectionState.Closed, cn.State)
    End Sub
End Class
