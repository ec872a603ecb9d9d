''' <summary>SEG-04 users and their permissions, SEG-05 reactivating disabled users.</summary>
Public Class UsuariosTests

    ''' <summary>A program with one option, for permissions; returns the option id.</summary>
    Private Shared Function ProgramaConOpcion(ide As Integer) As Integer
        ' The program and its single option share the id ide (@p0 fills both columns of
        ' seg_opcion), so the returned value serves as the option id and as the program's node
        ' key.
        Ejecutar("INSERT INTO seg_programa(ide_programa, nom_programa) VALUES(@p0, @p1)", ide, "PRUEBA " & ide)
        Ejecutar("INSERT INTO seg_opcion(ide_opcion, ide_programa, nom_opcion) VALUES(@p0, @p0, @p1)", ide, "OPCION " & ide)
        Return ide
    End Function

    ''' <summary>Clicks a permission box of the grid (the box toggles, then the grid reports the click).</summary>
    Private Shared Sub Pulsar(f As frmUsuario, columna As String)
        With f.dgvPermiso
            ' The grid's current cell is set first on row 0, the one row the selected program
            ' shows, so the handler acts on the box it is told about.
            .CurrentCell = .Rows(0).Cells(columna)
            ' Calling OnCellContentClick raises CellContentClick with the named column's index, as
            ' a real click on the box would after it toggles.
            Ui.Invoke(f.dgvPermiso, "OnCellContentClick", New DataGridViewCellEventArgs(.Columns(columna).Index, 0))
        End With
        ' The pump lets the form finish any work queued by the click before the database is
        ' checked.
        Ui.Pump(50)
    End Sub

    <Fact>
    Public Sub NuevoUsuario_ObtieneYPierdePermisos()
        Sesion.Iniciar()
        ' Both the user name and the program and option id come from n, so each run adds rows no
        ' other test uses.
        Dim n = Unico(), nombre = "usr" & n
        Dim opcion = ProgramaConOpcion(n)
        Ui.Run(Sub(a)
                   Ui.Show(Of mdiMenu)(Frm.mdiMenu)                          ' its Shown opens Frm.frmUsuario
                   a.OnForm = Function(d)                    ' the dialog Nuevo opens: the new user, Aceptar, then closed
                                  Dim reg = TryCast(d, frmUsuarioRegistro)
                                  If reg Is Nothing Then Return False
                                  ' Queued so the fields are typed and Aceptar clicked from the
                                  ' registration dialog's own loop.
                                  d.BeginInvoke(Sub()
                                                    reg.txtUsuario.Text = nombre : reg.txtNombreCompleto.Text = "USUARIO DE PRUEBA"
                                                    reg.txtContraseña.Text = "clave1" : reg.txtConfirmarContraseña.Text = "clave1"
                                                    Ui.Ctl(Of Button)(reg, "btnAceptar").PerformClick()
                                                    ' Close ends the dialog in case Aceptar left it
                                                    ' open.
                                                    reg.Close()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(Frm.frmUsuario, "tsmNuevo").PerformClick()
                   ' The query right after the click relies on the registration having finished;
                   ' Valor gives "" when no user row exists.
                   Dim ide = Valor("SELECT ide_usuario FROM seg_usuario WHERE nom_usuario=@p0", nombre)
                   Assert.NotEqual("", ide)
                   ' The password is stored as pg.MD5 of the typed text, not as typed.
                   Assert.Equal(pg.MD5("clave1"), Valor("SELECT con_usuario FROM seg_usuario WHERE ide_usuario=@p0", ide))
                   ' Concatenated flags: "NS" means not an administrator and active.
                   Assert.Equal("NS", Valor("SELECT CONCAT(adm_usuario, usuario_activo) FROM seg_usuario WHERE ide_usuario=@p0", ide))
                   ' Registering the user also creates his permission row for the new option, all
                   ' four flags N, in the order select, insert, update, delete.
                   Assert.Equal("NNNN", Valor("SELECT CONCAT(per_select, per_insert, per_update, per_delete) FROM seg_permiso WHERE ide_usuario=@p0 AND ide_opcion=@p1", ide, opcion))

                   Dim f = Frm.frmUsuario
                   ' The tree holds users keyed by their id and, under each, programs keyed by
                   ' theirs; the program key is CStr(n) because program id equals n.
                   f.tvwUsuario.SelectedNode = f.tvwUsuario.Nodes(ide).Nodes(CStr(n))
                   Ui.Pump()
                   Assert.Equal(1, f.dgvPermiso.RowCount)
                   Pulsar(f, "per_update")             ' update needs select: both granted
                   ' Flags in the order select, insert, update, delete: "SNSN" is select and
                   ' update granted.
                   Assert.Equal("SNSN", Valor("SELECT CONCAT(per_select, per_insert, per_update, per_delete) FROM seg_permiso WHERE ide_usuario=@p0 AND ide_opcion=@p1", ide, opcion))
                   Pulsar(f, "per_select")            ' without select nothing stays
                   Assert.Equal("NNNN", Valor("SELECT CONCAT(per_select, per_insert, per_update, per_delete) FROM seg_permiso WHERE ide_usuario=@p0 AND ide_opcion=@p1", ide, opcion))
               End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>A permission the database refuses to update is reported, and no insert is tried in its place.</summary>
    <Fact>
    Public Sub PermisoRechazado_SeInforma()
        Sesion.Iniciar()
        Dim n = Unico()
        Dim opcion = ProgramaConOpcion(n)
        ' A plain user with an all-N permission row already present, so the click must update an
        ' existing row.
        Ejecutar("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES(@p0, @p1, 'PERMISO', 'x', 'N', 'S')", n, "per" & n)
        Ejecutar("INSERT INTO seg_permiso(ide_usuario, ide_opcion, per_select, per_insert, per_update, per_delete) VALUES(@p0, @p1, 'N', 'N', 'N', 'N')", n, opcion)
        ' The trigger makes every update of seg_permiso fail with that text, which the test then
        ' expects among the messages.
        Ejecutar("CREATE TRIGGER seg_permiso_rechazado BEFORE UPDATE ON seg_permiso FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'permiso rechazado'")
        Try
            Dim a = Ui.Run(Sub()
                               Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                               Dim f = Frm.frmUsuario
                               ' User node keyed by n, and program node under it also keyed by n.
                               f.tvwUsuario.SelectedNode = f.tvwUsuario.Nodes(CStr(n)).Nodes(CStr(n))
                               Ui.Pump()
                               Pulsar(f, "per_select")
                           End Sub, DialogResult.Yes)
            ' The messages are joined so one Contains finds the text whichever message carries it.
            Assert.Contains("permiso rechazado", String.Join(" | ", a.Messages))
        Finally
            ' The trigger is on a shared table, so it is dropped in Finally even when the test
            ' fails, leaving later tests unaffected.
            Ejecutar("DROP TRIGGER seg_permiso_rechazado")
        End Try
    End Sub

    <Fact>
    Public Sub Usuario_SeModificaSeDesactivaYSeElimina()
        Sesion.Iniciar()
        Dim n = Unico()
        ' A plain active user named 'ANTES', so the rename to 'DESPUES' can be seen.
        Ejecutar("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES(@p0, @p1, 'ANTES', 'x', 'N', 'S')", n, "mod" & n)
        Ui.Run(Sub(a)
                   Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim f = Frm.frmUsuario
                   f.tvwUsuario.SelectedNode = f.tvwUsuario.Nodes(CStr(n))
                   Dim m = Frm.frmUsuarioModificar
                   a.OnForm = Function(d)                    ' the dialog Modificar opens: new names, Aceptar
                                  ' Only the program's default frmUsuarioModificar instance is
                                  ' handled; other forms are left to the default answers.
                                  If d IsNot m Then Return False
                                  d.BeginInvoke(Sub()                 ' typed and clicked from the dialog's own loop
                                                    m.txtUsuarioNuevo.Text = "nuevo" & n : m.txtNombreCompletoNuevo.Text = "DESPUES"
                                                    m.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Assert.Equal("nuevo" & n & "/DESPUES", Valor("SELECT CONCAT(nom_usuario, '/', nom_completo) FROM seg_usuario WHERE ide_usuario=@p0", n))

                   ' The node is looked up again by key before Desactivar.
                   f.tvwUsuario.SelectedNode = f.tvwUsuario.Nodes(CStr(n))
                   Ui.Item(f, "tsmDesactivarUsuario").PerformClick()
                   Assert.Equal("N", Valor("SELECT usuario_activo FROM seg_usuario WHERE ide_usuario=@p0", n))
                   ' A deactivated user leaves the tree as well as being flagged N.
                   Assert.False(f.tvwUsuario.Nodes.ContainsKey(CStr(n)))
               End Sub, DialogResult.Yes)
        ' Reactivated directly in the database so the second Run finds his node again and can
        ' delete him.
        Ejecutar("UPDATE seg_usuario SET usuario_activo='S' WHERE ide_usuario=@p0", n)
        Ui.Run(Sub(a)
                   Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim f = Frm.frmUsuario
                   f.tvwUsuario.SelectedNode = f.tvwUsuario.Nodes(CStr(n))
                   Ui.Item(f, "tsmEliminar").PerformClick()
                   ' Valor returns "" when the query finds no row, so this proves the user row is
                   ' gone.
                   Assert.Equal("", Valor("SELECT ide_usuario FROM seg_usuario WHERE ide_usuario=@p0", n))
               End Sub, DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub NodoDePrograma_MuestraElAdministradorDeSuUsuario()
        Sesion.Iniciar()
        Dim n = Unico()
        ProgramaConOpcion(n)
        ' An administrator user ('S'), to show the flag through his program node.
        Ejecutar("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES(@p0, @p1, 'ADMIN PRUEBA', 'x', 'S', 'S')", n, "adm" & n)
        Ui.Run(Sub(a)
                   Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim f = Frm.frmUsuario
                   ' Selecting a program node under the user fills chkAdministrador from that
                   ' user's adm_usuario.
                   f.tvwUsuario.SelectedNode = f.tvwUsuario.Nodes(CStr(n)).Nodes(CStr(n))
                   Ui.Pump()
                   Assert.True(f.chkAdministrador.Checked)
                   Assert.Equal("S", Valor("SELECT adm_usuario FROM seg_usuario WHERE ide_usuario=@p0", n))
               End Sub, DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub UsuarioInhabilitado_SeReactiva()
        Sesion.Iniciar()
        Dim n = Unico()
        ' An inactive user, usuario_activo 'N', so he appears only in the disabled-users dialog.
        Ejecutar("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES(@p0, @p1, 'INACTIVO', 'x', 'N', 'N')", n, "ina" & n)
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   a.OnForm = Function(d)                    ' the dialog: the user ticked, Cambiar Estado
                                  Dim f = TryCast(d, frmUsuarioInhabilitado)
                                  If f Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    ' The dialog's tree is keyed by user id; ticking the
                                                    ' node chooses him for Cambiar Estado.
                                                    f.tvwUsuario.Nodes(CStr(n)).Checked = True
                                                    Ui.Ctl(Of Button)(f, "btnCambiarEstado").PerformClick()
                                                    ' The dialog is closed only if the button left it
                                                    ' open.
                                                    If f.Visible Then f.Close()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(m, "tsmUsuariosInhabilitados").PerformClick()
                   Assert.Equal("S", Valor("SELECT usuario_activo FROM seg_usuario WHERE ide_usuario=@p0", n))
                   ' Once reactivated he is listed again in frmUsuario's tree.
                   Assert.True(Frm.frmUsuario.tvwUsuario.Nodes.ContainsKey(CStr(n)))
               End Sub, DialogResult.Yes)
    End Sub
End Class
