''' <summary>CFG-01: Configuración › Pesonal… finds staff by name, changes their position and cost centre, prints them.</summary>
Public Class PersonalTests
    <Fact>
    Public Sub BuscaModificaEImprime()
        ' Codigo gives an eight-digit number from the clock, and Ter is its last five digits. For
        ' example, Cod "12345678" gives Ter "45678", so the staff code and every name built from
        ' Cod are new on each run.
        Dim Cod = Codigo(), Ter = Cod.Substring(3)
        ' Two positions, so the dialog can move the person from ANALISTA, set at insert, to
        ' BODEGUERO.
        Ejecutar("INSERT INTO cargo (cod_cargo, nom_cargo) VALUES (@p0, @p1), (@p2, @p3)", "A" & Cod, "ANALISTA " & Cod, "B" & Cod, "BODEGUERO " & Cod)
        Ejecutar("INSERT INTO centro_costo (cod_centro_costo, nom_centro_costo) VALUES (@p0, @p1)", "C" & Cod, "PLANTA " & Cod)
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, cod_tipo, sex_tercero, fec_nacimiento, est_tercero, fec_ingreso, dir_ter, cod_cargo, cod_centro_costo) " &
                 "VALUES (@p0, @p1, @p2, 'T', 'F', '1990-03-05', '1', '2020-01-15', 'CALLE 1', @p3, @p4)", Ter, Cod, "GOMEZ " & Cod, "A" & Cod, "C" & Cod)
        Ui.Run(Sub(a)
                   Dim f = Abrir(Iniciar(), "tsmPesonal", "frmPersonal")
                   Ui.Ctl(Of RadioButton)(f, "rbtTercero").Checked = True
                   Texto(f, "txtPersonal").Text = "GOMEZ " & Cod
                   Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                   Ui.Pump()
                   Seleccionar(Grilla(f, "dgvTercero"), "cod_ter", Ter)
                   ' Registered before the Modificar click, so the registration dialog that
                   ' Modificar opens gets the new position and sex before Aceptar. The viewer that
                   ' Imprimir opens is kept in Reporte.
                   AlAbrir(a, Sub(d)
                                  Ui.Ctl(Of ComboBox)(d, "cboCargo").Text = "BODEGUERO " & Cod
                                  Ui.Ctl(Of RadioButton)(d, "rbtMasculino").Checked = True
                              End Sub)
                   Clic(f, "tsmModificar")
                   Clic(f, "tsmImprimir")
                   Assert.EndsWith("personal.rpt", Reporte.FileName)
                   Assert.Contains(Reporte.Table.Rows.Cast(Of DataRow)(), Function(r) CStr(r("cod_ter")) = Ter)
               End Sub, DialogResult.Yes)
        ' Read from the database after the run. The fields typed in the dialog changed, while the
        ' birth date and name, which the dialog was not given, stay as inserted.
        Dim t = Consulta("SELECT cod_cargo, sex_tercero, DATE_FORMAT(fec_nacimiento, '%Y-%m-%d'), nom_ter FROM tercero WHERE cod_ter = @p0", Ter).Rows(0)
        Assert.Equal("B" & Cod, t(0))
        Assert.Equal("M", t(1))
        Assert.Equal("1990-03-05", t(2))
        Assert.Equal("GOMEZ " & Cod, t(3))
    End Sub
End Class
