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
End Class
