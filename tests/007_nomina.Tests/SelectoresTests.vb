''' <summary>
''' The account pickers a registration dialog opens fill the boxes of the button that opened them (keys in g_strEnviar):
''' the NIIF credit of a bonificación, the NIIF accounts of the patronal salud contribution, the budget line of horas extras,
''' the NIIF account of a descuento.
''' </summary>
Public Class SelectoresTests
    ''' <summary>
    ''' Each row gives a registration form, the picker button, the box it must fill, and a paired
    ''' box that must stay empty. The horas extras row opens the budget picker, which is filled from
    ''' cod_cuenta.
    ''' </summary>
    <Theory>
    <InlineData("frmBonificacionRegistro", "btnSeleccionarCodigoCreditoniif", "txtCodigoCreditoCausacionniif", "txtCodigoCreditoCausacion")>
    <InlineData("frmAportePatronalSaludRegistro", "btnSeleccionarCodigoDebitoniif", "txtCodigoDebitoCausacionniif", "txtCodigoDebitoCausacion")>
    <InlineData("frmAportePatronalSaludRegistro", "btnSeleccionarCodigoCreditoniif", "txtCodigoCreditoCausacionniif", "txtCodigoCreditoCausacion")>
    <InlineData("frmAportePatronalSaludRegistro", "btnSeleccionarCuentaniif", "txtCodigoBancoPagoniif", "txtCodigoBancoPago")>
    <InlineData("frmhorasextrasRegistro", "btnSeleccionarCodigoPresupuesto", "txtCodigoPresupuesto", "txtCodigoDebitoCausacion")>
    <InlineData("frmDescuentoRegistro", "btnSeleccionarCuentaniif", "txtCodigoContableniif", "txtCodigoContable")>
    Public Sub ElSelectorLlenaLaCasillaDeSuBoton(Registro As String, Boton As String, Casilla As String, Otra As String)
        ' All three start empty. The first assert then catches a picker that offered no row marked
        ' for movement.
        Dim elegido = "", valor = "", otro = ""
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Sql("REPLACE INTO presupuesto (ide_presupuesto, anno_pre, cod_cue, nom_cue, rec_mov, cod_equivalente, apr_ini) VALUES (701, @p0, '2101', 'SUELDOS', 'S', '2101', 900000000)", Anno)
                           Variables.g_blnEditando = False
                           AlDialogo(ans, Sub(dlg)
                                              ' This handler is set inside the registration
                                              ' dialog's callback. It therefore waits for the
                                              ' picker the button opens, not the registration form
                                              ' itself.
                                              ans.OnForm = Function(sel)
                                                               ans.OnForm = Nothing
                                                               sel.BeginInvoke(Sub()
                                                                                   ' Only the budget picker is searched first, by code
                                                                                   ' 2101. The account pickers are read as they open.
                                                                                   Dim presupuesto = TypeOf sel Is frmSelCuePresupuesto
                                                                                   If presupuesto Then
                                                                                       Ui.Ctl(Of RadioButton)(sel, "rbtCodigoCuenta").Checked = True
                                                                                       Ui.Ctl(Of Control)(sel, "txtCodigo").Text = "2101"
                                                                                       Clic(sel, "btnBuscar")
                                                                                   End If
                                                                                   Dim g = Ui.Ctl(Of DataGridView)(sel, "dgvCuenta")
                                                                                   For Each r As DataGridViewRow In g.Rows
                                                                                       ' The first row whose rec_movimiento is "S" is
                                                                                       ' picked. Making it the current cell is what
                                                                                       ' btnSeleccionar reads. The expected code comes from
                                                                                       ' cod_cuenta on the budget picker and from
                                                                                       ' cod_cuenta_niif on the others.
                                                                                       If CStr(r.Cells("rec_movimiento").Value) = "S" Then
                                                                                           g.CurrentCell = r.Cells("rec_movimiento")
                                                                                           elegido = CStr(r.Cells(If(presupuesto, "cod_cuenta", "cod_cuenta_niif")).Value)
                                                                                           Exit For
                                                                                       End If
                                                                                   Next
                                                                                   Clic(sel, "btnSeleccionar")
                                                                                   ' a key that no picker handles leaves it open
                                                                                   If sel.Visible Then sel.Close()
                                                                               End Sub)
                                                               Return True
                                                           End Function
                                              ' The two boxes are read only after the button's
                                              ' click returns, once the picker has handed its code
                                              ' back.
                                              Clic(dlg, Boton)
                                              valor = Ui.Ctl(Of Control)(dlg, Casilla).Text
                                              otro = Ui.Ctl(Of Control)(dlg, Otra).Text
                                              ' Cancel closes the registration so nothing typed or
                                              ' picked is saved.
                                              dlg.DialogResult = DialogResult.Cancel
                                          End Sub)
                           Formularios.Forma(Registro).ShowDialog()
                       End Sub, DialogResult.OK, 60)
        Assert.True(elegido <> "", "no account to pick: " & String.Join(" | ", a.Messages))
        ' The picked code must reach the box paired with the button.
        Assert.Equal(elegido, valor)
        ' The other box of the pair must stay empty. For example, picking a NIIF debit must not
        ' also fill txtCodigoDebitoCausacion.
        Assert.Equal("", otro)
    End Sub
End Class
