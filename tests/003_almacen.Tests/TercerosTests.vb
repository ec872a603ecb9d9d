''' <summary>ALM-16: third parties: Nuevo and Modificar through frmTerceroRegistro, Eliminar when it has no movements.</summary>
Public Class TercerosTests
    <Fact>
    Public Sub Tercero_SeCreaSeModificaYSeElimina()
        Sesion.Iniciar()
        ' Unico plus "7" keeps the NIT unique to this run.
        Dim nit = CStr(Unico()) & "7"
        Ui.Run(Sub(a)
                   Dim f = Abrir(Frm.frmTercero)
                   ' For Nuevo, the registration dialog gets every field typed in, then Aceptar.
                   a.OnForm = Dialogo(Of frmTerceroRegistro)(Sub(r)
                                                                 r.txtIdentificacion.Text = nit : r.txtTercero.Text = "PROVEEDOR " & nit
                                                                 r.txtDireccion.Text = "CALLE 5" : r.txtTelefono.Text = "3000000"
                                                                 r.btnAceptar.PerformClick()
                                                             End Sub)
                   ' Nuevo opens the dialog above, and the record is then checked directly in the
                   ' database.
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Ui.Pump()
                   Assert.Equal("PROVEEDOR " & nit & "/CALLE 5", Valor("SELECT CONCAT(nom_ter, '/', dir_ter) FROM tercero WHERE nit_ter=@p0", nit))

                   ' A search by NIT must return only the new third party.
                   f.rbtNit.Checked = True : f.txtNit.Text = nit
                   Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                   Assert.Equal(1, f.dgvTercero.RowCount)
                   ' Modificar edits the row made current here.
                   f.dgvTercero.CurrentCell = f.dgvTercero.Rows(0).Cells("nom_ter")
                   a.OnForm = Dialogo(Of frmTerceroRegistro)(Sub(r)
                                                                 ' The dialog opens prefilled with the selected
                                                                 ' record.
                                                                 Assert.Equal(nit, r.txtIdentificacion.Text)
                                                                 r.txtTercero.Text = "PROVEEDOR MODIFICADO " & nit
                                                                 r.btnAceptar.PerformClick()
                                                             End Sub)
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Ui.Pump()
                   Assert.Equal("PROVEEDOR MODIFICADO " & nit, Valor("SELECT nom_ter FROM tercero WHERE nit_ter=@p0", nit))
                   ' There is still one row, because Modificar updated the record in place rather
                   ' than inserting a second.
                   Assert.Equal("1", Valor("SELECT COUNT(*) FROM tercero WHERE nit_ter=@p0", nit))

                   ' Eliminar succeeds because this third party has no movements.
                   Ui.Item(f, "tsmEliminar").PerformClick()
                   Ui.Pump()
                   Assert.Equal("0", Valor("SELECT COUNT(*) FROM tercero WHERE nit_ter=@p0", nit))
               End Sub, DialogResult.Yes)
    End Sub
End Class
