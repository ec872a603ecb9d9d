''' <summary>CFG-15, 17 and 18: the main form's Reconectar, window layout and Salir.</summary>
Public Class VentanaPrincipalTests
    <Fact>
    Public Sub ReconectarAbreLaConexionCerrada()
        Ui.Run(Sub()
                   Dim Mdi = Iniciar()
                   Dim cn = DirectCast(Ui.GetGlobal(Programa, "cn"), SqlConnection)
                   ' Closing the shared connection gives Reconectar a closed connection to reopen.
                   ' The assert reads that same object.
                   cn.Close()
                   Clic(Mdi, "tsmReconectar")
                   Assert.Equal(ConnectionState.Open, cn.State)
               End Sub)
    End Sub

    <Fact>
    Public Sub VentanaOrdenaYCierraLasVentanasHijas()
        Ui.Run(Sub()
                   Dim Mdi = Iniciar()
                   Dim Cargos = Abrir(Mdi, "tsmCargo", "frmCargo")
                   Abrir(Mdi, "CentroCosto", "frmCentroCosto")
                   ' The first child is set to Normal, so the arrangement commands act on a
                   ' restored window.
                   Cargos.WindowState = FormWindowState.Normal
                   Clic(Mdi, "tsmCascada")
                   Clic(Mdi, "tsmMosaicoVertical")
                   Clic(Mdi, "tsmMosaicoHorizontal")
                   Clic(Mdi, "tsmOrganizarIcono")
                   ' Cascading, tiling and arranging icons only rearrange the children: both list
                   ' forms are still open.
                   Assert.Equal(2, Mdi.MdiChildren.Length)
                   Clic(Mdi, "tsmCerrar")
                   Assert.Empty(Mdi.MdiChildren)
               End Sub)
    End Sub

    <Fact>
    Public Sub SalirPreguntaAntesDeCerrar()
        Dim Mdi As Form = Nothing
        Dim a = Ui.Run(Sub(r)
                           Mdi = Iniciar()
                           ' Each answer is queued just before its Salir click. No must leave the
                           ' main form shown.
                           r.Answers.Enqueue(DialogResult.No)
                           Clic(Mdi, "tsmSalir")
                           Assert.True(Mdi.Visible, "closed although the answer was No")
                           r.Answers.Enqueue(DialogResult.Yes)
                           Clic(Mdi, "tsmSalir")
                       End Sub)
        ' The same question is asked on each of the two clicks, the one answered No as well as the
        ' one answered Yes.
        Assert.Equal({"Desea salir de la aplicación?", "Desea salir de la aplicación?"}, a.Messages.ToArray())
        Assert.True(Mdi.IsDisposed OrElse Not Mdi.Visible)
        ' Leaving the program also closes the shared connection that Iniciar opened.
        Assert.Equal(ConnectionState.Closed, DirectCast(Ui.GetGlobal(Programa, "cn"), SqlConnection).State)
    End Sub
End Class
