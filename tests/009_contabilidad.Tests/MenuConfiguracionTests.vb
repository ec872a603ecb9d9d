''' <summary>
''' Configuration and tools items of the main form's menu (CON-25, user data, update check): each opens its window as
''' the handler does, and the window saves what the user types.
''' </summary>
Public Class MenuConfiguracionTests
    ''' <summary>Runs Llenar on the dialog of type T outside the answerer's tick, then closes it if still open.</summary>
    Friend Shared Function Dialogo(Of T As Form)(Llenar As Action(Of T)) As Func(Of Form, Boolean)
        ' Same protocol as Registrar: False for any other type, True once Llenar has been queued.
        Return Function(f)
                   If Not TypeOf f Is T Then Return False
                   ' BeginInvoke defers Llenar until the answerer has returned and the dialog's
                   ' modal loop is running.
                   f.BeginInvoke(Sub()
                                     Llenar(DirectCast(f, T))
                                     ' If Llenar leaves the dialog open, Close ends its ShowDialog
                                     ' so the menu handler can return; the IsDisposed check skips
                                     ' a dialog its own code has already disposed.
                                     If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                 End Sub)
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Same cleanup as MenuComprobantesTests.Cerrar, applied to the shared main form.
    ''' </summary>
    Private Shared Sub Cerrar()
        For Each f In MenuComprobantesTests.Mdi.MdiChildren
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub RetencionEnLaFuenteNuevaQuedaEnSuLista()
        ' Ticks Mod 99999 keeps the code at most "RF" plus five digits while making it very likely
        ' to differ between runs.
        Dim cod = "RF" & (Now.Ticks Mod 99999)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           MenuComprobantesTests.Clic("tsmRetencionFuente")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmRetencionFuente)().Single()
                           ' The answerer is installed before Nuevo because the registration
                           ' dialog opens modally from that click.
                           ans.OnForm = Dialogo(Of frmRetencionFuenteRegistro)(Sub(r)
                                                                                   r.txtCod.Text = cod : r.txtCue.Text = "911005" : r.txtNom.Text = "RETENCION " & cod
                                                                                   ' The percentage is typed with a decimal comma, and
                                                                                   ' the database check below expects the stored
                                                                                   ' por_apl to be 2.5.
                                                                                   r.txtPBas.Text = "100" : r.txtLim.Text = "0" : r.txtPApl.Text = "2,5"
                                                                                   r.btnGuardar.PerformClick()
                                                                               End Sub)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' The new code must appear in the list's dgvLista once the dialog has
                           ' saved and closed.
                           Assert.Contains(Ui.Ctl(Of DataGridView)(f, "dgvLista").Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_ret").Value) = cod)
                           Cerrar()
                       End Sub, DialogResult.Yes)
        ' The registration dialog reports a successful save with this message.
        Assert.Contains("Información almacenada con éxito.", a.Messages)
        ' The percentage reaches con_retencion as the number 2.5.
        Assert.Equal(2.5, CDbl(Valor("SELECT por_apl FROM con_retencion WHERE cod_ret = @p0", cod)))
    End Sub

    <Fact>
    Public Sub ImpuestoCreeNuevoQuedaEnSuLista()
        ' Same unique-code scheme as the withholding test, with a "CR" prefix.
        Dim cod = "CR" & (Now.Ticks Mod 99999)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' The menu item is used by its name as it stands.
                           MenuComprobantesTests.Clic("ImpuestoCREToolStripMenuItem")
                           Dim f = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmCree)().Single()
                           ans.OnForm = Dialogo(Of frmCreeRegistro)(Sub(r)
                                                                        ' txtCon holds the rate; the check below expects 9
                                                                        ' in por_tarifa.
                                                                        r.txtCod.Text = cod : r.txtNom.Text = "CREE " & cod : r.txtCon.Text = "9" : r.txtDes.Text = "240805"
                                                                        r.btnGuardar.PerformClick()
                                                                    End Sub)
                           Ui.Item(f, "tsmNuevo").PerformClick()
                           Ui.Pump(200)
                           ' The list's grid names its code column cod_impuesto.
                           Assert.Contains(Ui.Ctl(Of DataGridView)(f, "dgvLista").Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("cod_impuesto").Value) = cod)
                           Cerrar()
                       End Sub, DialogResult.Yes)
        Assert.Contains("Información almacenada con éxito.", a.Messages)
        ' The typed "9" is stored as the number 9.
        Assert.Equal(9.0, CDbl(Valor("SELECT por_tarifa FROM con_impuesto_cree_tabla WHERE cod_impuesto = @p0", cod)))
    End Sub

    <Fact>
    Public Sub DatosDeLaEntidadCuentasEspecialesYVendedorSeGuardan()
        ' Telephone and vendor code are built from Ticks so the values read back below come from
        ' this run.
        Dim tel = "60" & (Now.Ticks Mod 99999)
        Dim vend = "V" & (Now.Ticks Mod 99999)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           ' The dialog is modal, so its answerer is installed before the click;
                           ' the dialog must open with g_strNombreEntidad already in txtNombre.
                           ans.OnForm = Dialogo(Of frmDatosEntidadRegistro)(Sub(r)
                                                                                Assert.Equal(g_strNombreEntidad, r.txtNombre.Text)
                                                                                r.txtTelefono.Text = tel
                                                                                r.btnGuardar.PerformClick()
                                                                            End Sub)
                           MenuComprobantesTests.Clic("tsmDatosEntidad")
                           ' Each answerer is replaced only after the previous Clic has returned,
                           ' so each modal dialog meets its own Llenar; Dialogo also returns False
                           ' for any other type.
                           ans.OnForm = Dialogo(Of frmRegistro_vendedor)(Sub(r)
                                                                             r.txtCod.Text = vend : r.txtNom.Text = "VENDEDOR " & vend : r.txtCon.Text = "CALLE 2"
                                                                             r.btnGuardar.PerformClick()
                                                                         End Sub)
                           g_blnEditando = True
                           MenuComprobantesTests.Clic("RegistroDeVendedorToolStripMenuItem")
                           ans.OnForm = Dialogo(Of frmCuentaTratamientoEspecialRegistro)(Sub(r)
                                                                                             r.txtBancos.Text = "911005" : r.txtDeudores.Text = "130505"
                                                                                             r.btnGuardar.PerformClick()
                                                                                         End Sub)
                           MenuComprobantesTests.Clic("tsmCuentasTratamientoEspecial")
                       End Sub, DialogResult.Yes)
        ' The entity's telephone is read back from the configuracion table.
        Assert.Equal(tel, CStr(Valor("SELECT tel_entidad FROM configuracion")))
        Assert.Equal("VENDEDOR " & vend, CStr(Valor("SELECT nom_vendedor FROM vendedor WHERE ide_vendedor = @p0", vend)))
        ' Both special-account columns are read back from one query.
        Dim especiales = Tabla("SELECT cuenta_bancos, cuenta_deudores FROM con_cuenta_tratamiento_especial")
        ' Single requires exactly one row in the special-accounts table after saving.
        Assert.Equal("911005", CStr(especiales.Rows.Cast(Of DataRow)().Single()("cuenta_bancos")))
        ' Row 0 is that same single row.
        Assert.Equal("130505", CStr(especiales.Rows(0)("cuenta_deudores")))
    End Sub

    <Fact>
    Public Sub DatosDelUsuarioCambianSuNombreConLaClaveAnterior()
        ' The current full name of user 1 is kept so that Finally can restore it whatever the test
        ' does.
        Dim antes = CStr(Valor("SELECT nom_completo FROM seg_usuario WHERE ide_usuario = @p0", 1))
        Try
            Dim a = Ui.Run(Sub(ans)
                               Iniciar()
                               ' a wrong previous password changes nothing
                               ans.OnForm = Dialogo(Of frmUsuarioSistemaModificar)(Sub(r)
                                                                                       ' A wrong previous password, with a new full name
                                                                                       ' that must not be stored.
                                                                                       r.txtContraseñaAnterior.Text = "otra"
                                                                                       r.txtContraseña.Text = "admin" : r.txtConfirmarContraseña.Text = "admin"
                                                                                       r.txtUsuarioNombreCompletoNuevo.Text = "NO DEBE QUEDAR"
                                                                                       ' Ui.Ctl looks btnAceptar up by name.
                                                                                       Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                                                   End Sub)
                               ' First opening of the dialog, from the menu item.
                               MenuComprobantesTests.Clic("tsmModificarDatosUsuario")
                               ' the full name on the status bar opens the same dialog
                               ans.OnForm = Dialogo(Of frmUsuarioSistemaModificar)(Sub(r)
                                                                                       ' The dialog opens showing the logged-in user name.
                                                                                       Assert.Equal("admin", r.txtNombreUsuarioAnterior.Text)
                                                                                       r.txtContraseñaAnterior.Text = "admin"
                                                                                       r.txtContraseña.Text = "admin" : r.txtConfirmarContraseña.Text = "admin"
                                                                                       r.txtUsuarioNombreCompletoNuevo.Text = "ADMINISTRADOR CONTABLE"
                                                                                       Ui.Ctl(Of Button)(r, "btnAceptar").PerformClick()
                                                                                   End Sub)
                               ' a mouse click on the name in the status bar, as Mono's ToolStrip.OnMouseUp runs it over the item (the hidden main
                               ' window tracks no pointer): the bar's ItemClicked shows the session again, the name's Click opens the dialog
                               Dim barra = MenuComprobantesTests.Mdi.stb
                               ' By reflection, sets the ToolStrip's private mouse_currently_over
                               ' field to the full-name item, so OnMouseUp treats the release as
                               ' happening over that item.
                               GetType(ToolStrip).GetField("mouse_currently_over", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(barra, MenuComprobantesTests.Mdi.nom_completo)
                               ' Ui.Invoke calls the protected OnMouseUp with a single left click
                               ' at 0,0.
                               Ui.Invoke(barra, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                               Ui.Pump(200)
                               With MenuComprobantesTests.Mdi
                                   ' After the click, the status bar shows the user, the year and
                                   ' the new full name.
                                   Assert.Equal({"admin", "Año: 2026", "ADMINISTRADOR CONTABLE"}, {.usuario.Text, .año.Text, .nom_completo.Text})
                               End With
                           End Sub)
            ' Exactly one message in the whole run: the mismatch from the first attempt. The
            ' accepted second attempt shows none.
            Assert.Equal({"Los datos anteriores no coiciden, verifíquelos e intente nuevamente."}, a.Messages.ToArray())
            ' Only the second attempt's name was stored.
            Assert.Equal("ADMINISTRADOR CONTABLE", CStr(Valor("SELECT nom_completo FROM seg_usuario WHERE ide_usuario = @p0", 1)))
        Finally
            ' The database row and the global are restored in Finally, so the name change does not
            ' carry into other tests even when an assertion fails.
            Sql("UPDATE seg_usuario SET nom_completo = @p0 WHERE ide_usuario = @p1", antes, 1)
            g_strNombreCompleto = antes
        End Try
    End Sub

    ''' <summary>
    ''' Update check: the question first (No opens nothing); then the stamp on the FTP server of the version row (vsftpd on
    ''' 127.0.0.1) is newer and the program is downloaded into version.ruta. After a download the program starts the updater
    ''' and ends (End), which would end the test run: the updater is set aside during the test.
    ''' </summary>
    <Fact>
    Public Sub BuscarActualizacionDescargaLaVersionMasNueva()
        ' The port is fixed so the same value is both passed to ServidorFtp and stored in the
        ' version row through Ftp.Url.
        Const Puerto As Integer = 2137
        ' The server offers contabilidad.exe; Ftp.Destino is the folder where the check below
        ' expects the download.
        Dim Ftp As New ServidorFtp(Puerto, "contabilidad.exe")
        Try
            ' Removes any version row for program 11 left by an earlier run before inserting a
            ' fresh one.
            Sql("DELETE FROM version WHERE ide_programa = @p0", 11)
            ' The placeholders are numbered out of column order: @p0 is Ftp.Url (ruta_ftp), @p1 is
            ' Ftp.Destino (ruta), and @p2 to @p8 are the remaining values in column order.
            Sql("INSERT INTO version (ide_programa, nom_programa, ver_instalada, descargando, ruta_ftp, usuario_ftp, password_ftp, ruta, nom_exe) " &
                "VALUES (@p2, @p3, @p4, @p5, @p0, @p6, @p7, @p1, @p8)", Ftp.Url, Ftp.Destino, 11, "Contabilidad", "1.0.0", "N", "anonymous", "x", "contabilidad")
            Dim a = Ui.Run(Sub(ans)
                               Iniciar()
                               ' Started without arguments, as scripts/start.sh starts it (here the process is the test runner).
                               ServidorFtp.SinArgumentos(GetType(mdiContabilidad))
                               ' The answer is queued before the click so that the question asked
                               ' first gets No.
                               ans.Answers.Enqueue(DialogResult.No)
                               MenuComprobantesTests.Clic("BuscarActualizacionToolStripMenuItem")
                               ' After No, no update window has been opened.
                               Assert.DoesNotContain(MenuComprobantesTests.Mdi.MdiChildren, Function(f) TypeOf f Is frmActualizacion)
                               ' This time the queued answer to the same question is Yes.
                               ans.Answers.Enqueue(DialogResult.Yes)
                               MenuComprobantesTests.Clic("BuscarActualizacionToolStripMenuItem")
                               ' Single requires exactly one update window after the second click.
                               Dim v = MenuComprobantesTests.Mdi.MdiChildren.OfType(Of frmActualizacion)().Single()
                               ' a child of the hidden main window is never shown on screen: raise what showing it raises
                               Ui.Invoke(v, "OnShown", EventArgs.Empty)
                               ' Polls up to 100 times with 100 ms pumps each, about ten seconds,
                               ' and stops early once the update window has disposed itself.
                               For i = 1 To 100
                                   If v.IsDisposed Then Exit For
                                   Ui.Pump(100)
                               Next
                               ' Closes whatever children are left, including an update window
                               ' that did not finish within the polling.
                               Cerrar()
                           End Sub)
            ' Both clicks ask the question first; only the first two messages are checked.
            Assert.Equal({"Desea buscar Actualizaciones?", "Desea buscar Actualizaciones?"}, a.Messages.Take(2).ToArray())
            ' The file written to version.ruta holds the content the FTP server offered.
            Assert.Equal("version nueva", IO.File.ReadAllText(IO.Path.Combine(Ftp.Destino, "contabilidad.exe")))
        Finally
            ' The server is stopped and the version row removed in Finally, so neither outlives
            ' the test even when it fails.
            Ftp.Dispose()
            Sql("DELETE FROM version WHERE ide_programa = @p0", 11)
        End Try
    End Sub
End Class
