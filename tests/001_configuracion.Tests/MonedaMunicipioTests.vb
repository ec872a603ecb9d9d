''' <summary>CFG-06 currencies and CFG-03 municipalities, whose registration dialogs wrote the wrong rows.</summary>
Public Class MonedaMunicipioTests
    <Fact>
    Public Sub MonedaNuevaQuedaEnMonedaYSeModificaYElimina()
        ' The number of positions is kept to prove at the end that the currency dialogs add
        ' nothing to cargo.
        Dim Antes = Consulta("SELECT COUNT(*) FROM cargo").Rows(0)(0)
        ' The ids before the test prove afterwards that the currency found below is a new row.
        Dim Previas = Consulta("SELECT ide_moneda FROM moneda").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
        Dim Nueva As String = Nothing
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), "MonedaToolStripMenuItem", "frmmoneda")
                   AlAbrir(a, Sub(d)
                                  ' Choosing by SelectedItem needs these names among the combos'
                                  ' items.
                                  Ui.Ctl(Of ComboBox)(d, "cbomoneda").SelectedItem = "EURO"
                                  Ui.Ctl(Of ComboBox)(d, "cbomonedas").SelectedItem = "EUROS"
                              End Sub)
                   Clic(f, "tsmNuevo")
                   ' The new currency is found by its singular name; its id is not typed in the
                   ' dialog, so it is read from the row, and Rows(0) needs the row to exist.
                   Dim Fila = Consulta("SELECT ide_moneda, nom_moneda, nom_moneda1 FROM moneda WHERE nom_moneda = 'EURO'").Rows(0)
                   Nueva = CStr(Fila(0))
                   ' The plural name is saved in nom_moneda1.
                   Assert.Equal("EUROS", Fila(2))
                   ' In the currency grid the id sits in a column named cod_cargo.
                   Seleccionar(Grilla(f, "dgvmoneda"), "cod_cargo", Nueva)
                   AlAbrir(a, Sub(d)
                                  Ui.Ctl(Of ComboBox)(d, "cbomoneda").SelectedItem = "LIBRA"
                                  Ui.Ctl(Of ComboBox)(d, "cbomonedas").SelectedItem = "LIBRAS"
                              End Sub)
                   Clic(f, "tsmModificar")
                   Assert.Equal("LIBRAS", Consulta("SELECT nom_moneda1 FROM moneda WHERE ide_moneda = @p0", Nueva).Rows(0)(0))
                   ' The COP row keeps PESOS, so Modificar changes only the selected currency.
                   Assert.Equal("PESOS", Consulta("SELECT nom_moneda FROM moneda WHERE ide_moneda = @p0", "COP").Rows(0)(0))
                   Clic(f, "tsmImprimir")
                   Assert.Contains(Reporte.Table.Rows.Cast(Of DataRow)(), Function(r) CStr(r("ide_moneda")) = Nueva)
                   Seleccionar(Grilla(f, "dgvmoneda"), "cod_cargo", Nueva)
                   Clic(f, "tsmEliminar")
               End Sub, DialogResult.Yes)
        Assert.DoesNotContain(Nueva, Previas)
        Assert.Empty(Consulta("SELECT * FROM moneda WHERE ide_moneda = @p0", Nueva).Rows)
        Assert.Equal(Antes, Consulta("SELECT COUNT(*) FROM cargo").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub MunicipioNuevoYRenombradoSoloEnSuDepartamento()
        ' Two 4-character department codes come from one fresh code: 12345678 gives D1 1234 and D2
        ' 5678.
        Dim Cod = Codigo(), D1 = Cod.Substring(0, 4), D2 = Cod.Substring(4, 4)
        Ejecutar("INSERT INTO departamento (cod_dep, ide_pais, nom_dep) VALUES (@p0, '57', @p1), (@p2, '57', @p3)", D1, "NORTE " & Cod, D2, "SUR " & Cod)
        ' D2 gets municipalities 001 and 002, with ide_mun made of the department code and the
        ' municipality code, such as 5678001. The code 001 and the name NUEVA CAPITAL both already
        ' exist there, so work on D1 must not touch these rows.
        Ejecutar("INSERT INTO municipio (ide_mun, cod_mun, nom_mun, cod_dep) VALUES (@p0, '001', 'CAPITAL SUR', @p1), (@p2, '002', 'NUEVA CAPITAL', @p1)", D2 & "001", D2, D2 & "002")
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), "tsmMunicipio", "frmMunicipio")
                   ' Selecting D1 before Nuevo places the new municipality 001 under it, so its id
                   ' becomes D1 followed by 001.
                   Seleccionar(Grilla(f, "dgvDepartamento"), "cod_dep", D1)
                   AlAbrir(a, Sub(d)
                                  Texto(d, "txtCodigo").Text = "001"
                                  Texto(d, "txtMunicipio").Text = "CAPITAL NORTE"
                              End Sub)
                   Clic(f, "tsmNuevo")
                   ' The department is selected again before the municipality, so the municipality
                   ' grid lists D1's entries.
                   Seleccionar(Grilla(f, "dgvDepartamento"), "cod_dep", D1)
                   Seleccionar(Grilla(f, "dgvMunicipio"), "ide_mun", D1 & "001")
                   ' The new name is one that already exists in D2.
                   AlAbrir(a, Sub(d) Texto(d, "txtMunicipio").Text = "NUEVA CAPITAL")
                   Clic(f, "tsmModificar")
                   Seleccionar(Grilla(f, "dgvDepartamento"), "cod_dep", D1)
                   Clic(f, "tsmImprimir")
                   Assert.Contains(Reporte.Table.Rows.Cast(Of DataRow)(), Function(r) CStr(r("ide_mun")) = D1 & "001" AndAlso CStr(r("nom_mun")) = "NUEVA CAPITAL")
                   Seleccionar(Grilla(f, "dgvMunicipio"), "ide_mun", D1 & "001")
                   Clic(f, "tsmEliminar")
               End Sub, DialogResult.Yes)
        ' D2's municipality 001 keeps its name though it shares the code with the one renamed and
        ' deleted in D1.
        Assert.Equal("CAPITAL SUR", Consulta("SELECT nom_mun FROM municipio WHERE ide_mun = @p0", D2 & "001").Rows(0)(0))
        Assert.Empty(Consulta("SELECT * FROM municipio WHERE ide_mun = @p0", D1 & "001").Rows)
    End Sub

    ''' <summary>
    ''' A user whose insert right is taken by an administrator while the list is open (the menu still enabled):
    ''' Nuevo refuses and the registration dialog does not open.
    ''' </summary>
    <Fact>
    Public Sub NuevoSinPermisoNoAbreElRegistro()
        ' Mod binds tighter than +, so the id is between 100000 and 899999: a code of 12345678
        ' gives 345678 and the id 445678.
        Dim Ide = 100000 + CInt(Codigo()) Mod 800000, Usuario = "consulta" & Ide
        ' The user is not an administrator and is active.
        Ejecutar("INSERT INTO seg_usuario (ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES (@p0, @p1, 'CONSULTA', '', 'N', 'S')", Ide, Usuario)
        ' The new user starts with all four rights on option 1802.
        Ejecutar("INSERT INTO seg_permiso (ide_usuario, ide_opcion, per_select, per_insert, per_update, per_delete) VALUES (@p0, 1802, 'S', 'S', 'S', 'S')", Ide)
        Try
            Dim a = Ui.Run(Sub(r)
                               Dim Mdi = Iniciar()
                               ' The global user name is switched after Iniciar, so the permission
                               ' checks from here on are made for the new user.
                               Ui.SetGlobal(Programa, "g_strNombreUsuario", Usuario)
                               Dim f = Abrir(Mdi, "MonedaToolStripMenuItem", "frmmoneda")
                               ' The insert right is taken away only after the list is open, so
                               ' tsmNuevo is still enabled.
                               Ejecutar("UPDATE seg_permiso SET per_insert = 'N' WHERE ide_usuario = @p0", Ide)
                               ' The click goes straight to the menu item, so only the check run
                               ' by Nuevo itself can refuse it.
                               Ui.Item(f, "tsmNuevo").PerformClick()
                               Ui.Pump()
                           End Sub, DialogResult.Yes)
            ' The refusal is matched by the start of its message.
            Assert.Contains(a.Messages, Function(m) m.StartsWith("El permiso para insertar"))
            ' No frmmonedaRegistro appears among the forms shown during the test.
            Assert.DoesNotContain(a.Forms, Function(d) d.GetType().Name = "frmmonedaRegistro")
        Finally
            ' The user's permissions are deleted before the user row itself.
            Ejecutar("DELETE FROM seg_permiso WHERE ide_usuario = @p0", Ide)
            Ejecutar("DELETE FROM seg_usuario WHERE ide_usuario = @p0", Ide)
        End Try
    End Sub
End Class
