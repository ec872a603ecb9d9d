''' <summary>
''' Reports over a month range and the NIIF statements: balance by CGN CHIP and NIIF balance (CON-16), NIIF financial
''' statements and disclosures (CON-17), withholding certificate (CON-21). Each opened from its menu item.
''' </summary>
Public Class InformesNiifTests
    ''' <summary>
    ''' This returns the project's default instance of the main form, the same window on each call
    ''' while it is not disposed.
    ''' </summary>
    Private Shared ReadOnly Property Mdi As Form
        Get
            Return Global.contabilidad.My.MyProject.Forms.mdiContabilidad
        End Get
    End Property

    ''' <summary>A balanced voucher of the given type and date with lines (account, debit, credit), NIIF lines too.</summary>
    Friend Shared Sub Movimiento(Tipo As String, Fecha As Date, Descripcion As String, Tercero As String, ParamArray Lineas As Object()())
        Dim id = CInt(Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
        Dim det = CInt(Valor("SELECT COALESCE(MAX(ide_det), 0) FROM con_detalle_movimiento"))
        ' total sums the debit column, which equals the credits when the lines balance. It is
        ' stored as vlr_doc, deb_enc and cre_enc. For the certificate voucher it is 1000.
        Dim total = Lineas.Sum(Function(l) CDbl(l(1)))
        Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p1, @p2, @p3, @p4, @p4, @p4)", id, Tipo, Fecha, Descripcion, total)
        For Each l In Lineas
            det += 1
            ' item repeats ide_det, and the account code also serves as the account name and NIIF
            ' code. l(3) is an optional concept code, with "" when absent. Each line is NIIF "S"
            ' and unreconciled "N".
            Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, cod_ter, niif, reg_det, cod_concepto) " &
                "VALUES (@p0, @p1, @p0, @p2, @p2, @p2, @p2, @p3, @p4, @p5, @p6, @p8, @p9, @p7)", det, id, CStr(l(0)), Descripcion, CDbl(l(1)), CDbl(l(2)), Tercero, If(l.Length > 3, l(3), ""), "S", "N")
        Next
    End Sub

    <Fact>
    Public Sub BalanceClasificadoYBalanceNiifSumanElMovimientoDelRango()
        ' The Ticks suffix keeps the description unique per run.
        Dim desc = "CHIP " & Now.Ticks
        Dim filas As New List(Of DataRow)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ' The 700 is moved in month 2, inside the months 1 to 3 chosen in the
                           ' dialog.
                           Movimiento("CON", New Date(2026, 2, 10), desc, "", {"910505", 700, 0}, {"914105", 0, 700})
                           ' The handler fills the year and month range in frmSelAnoContraloria.
                           ' The report rows checked here are then read from filas.
                           ans.OnForm = ReportesTests.Informe(Sub(f)
                                                                  Dim s = DirectCast(f, frmSelAnoContraloria)
                                                                  s.txtAnno.Text = CStr(Anno)
                                                                  pg.f_intEncontrarCombo(s.cboMesInicio, MonthName(1, False))
                                                                  pg.f_intEncontrarCombo(s.cboMesFin, MonthName(3, False))
                                                                  Ui.Ctl(Of Button)(s, "btnAceptar").PerformClick()
                                                              End Sub, filas)
                           Ui.Item(Mdi, "BalanceSaldosCorrienteToolStripMenuItem").PerformClick()
                           Dim chip = filas.Where(Function(r) CStr(r("cod_cuenta")) = "910505").ToList()
                           Assert.Single(chip)
                           ' The check uses >= because other vouchers in the same database can add
                           ' to account 910505.
                           Assert.True(CDbl(chip(0)("mov_debito")) >= 700)
                           ' filas is emptied so that the NIIF balance's rows are not mixed with
                           ' the CHIP rows.
                           filas.Clear()
                           Ui.Item(Mdi, "BalanceToolStripMenuItem").PerformClick()
                       End Sub)
        Assert.Empty(a.Messages)
        Dim niif = filas.Where(Function(r) CStr(r("cod_cuenta")) = "914105").ToList()
        Assert.Single(niif)
        Assert.True(CDbl(niif(0)("mov_credito")) >= 700)
    End Sub

    <Fact>
    Public Sub EstadosFinancierosYRevelacionesNiifPorTipo()
        ' n falls between 1000 and 8999, so the type, concept ("n1"), note ("Rn") and account
        ' ("81n") codes keep a fixed width and differ between most runs.
        Dim n = CInt(Now.Ticks Mod 8000) + 1000
        Dim tipo = CStr(n), concepto = CStr(n) & "1", nota = "R" & n, cuenta = "81" & n
        Dim desc = "ESTADO NIIF " & n
        Dim filas As New List(Of DataRow)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           Sql("INSERT INTO con_tipo_niif (cod_tipo, nom_tipo) VALUES (@p0, @p1)", tipo, "ESTADO " & tipo)
                           ' The concept belongs to the new type, points to note R n and starts
                           ' with val_enero 0.
                           Sql("INSERT INTO con_concepto_niif (cod_concepto, cod_tipo, nom_concepto, orden, formula, suma, cod_nota, val_enero) VALUES (@p0, @p1, @p3, @p4, @p5, @p6, @p2, @p7)", concepto, tipo, nota, "CAJA DE PRUEBA", "1", "N", "S", 0)
                           ' an account of its own (class 8, parent "-"), mapped to the concept
                           Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_depende_niif, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, sal_0_niif) " &
                               "VALUES (@p0, @p1, @p2, @p2, @p3, @p4, @p5, @p6, @p7, @p7, @p8, @p1, @p3, @p4, @p4, @p9)", Anno, cuenta, "-", "BANCO NIIF DE PRUEBA", "S", 4, "D", "N", "", 0)
                           ' This mapping ties the concept to its account, which is how the report
                           ' finds the account's movements.
                           Sql("INSERT INTO con_concepto_cuenta_niif (cod_concepto, cod_tipo, cod_cue, nom_cue) VALUES (@p0, @p1, @p2, @p3)", concepto, tipo, cuenta, "BANCO NIIF DE PRUEBA")
                           Sql("INSERT INTO con_revelaciones_niif (cod_nota, nota, cod_concepto, cod_tipo, anno, principal, mostrar) VALUES (@p0, @p4, @p1, @p2, @p3, @p5, @p5)", nota, concepto, tipo, Anno, "NOTA DE PRUEBA", "S")
                           ' 640 falls in month 3 and 99 in month 4. With month 3 chosen, the
                           ' concept's balance must be 640, not 739.
                           Movimiento("CON", New Date(2026, 3, 3), desc, "", {cuenta, 640, 0, concepto}, {"914105", 0, 640})
                           Movimiento("CON", New Date(2026, 4, 3), desc, "", {cuenta, 99, 0, concepto}, {"914105", 0, 99})
                           ans.OnForm = ReportesTests.Informe(Sub(f)
                                                                  Dim s = DirectCast(f, frmSeleccionarrevelacion)
                                                                  s.txtAno.Text = CStr(Anno)
                                                                  pg.f_intEncontrarCombo(s.cboMes, MonthName(3, False))
                                                                  pg.f_intEncontrarCombo(s.cbotipo, "ESTADO " & tipo)
                                                                  Ui.Ctl(Of Button)(s, "btnAceptar").PerformClick()
                                                              End Sub, filas)
                           Ui.Item(Mdi, "EstadosFinancierosNIIFToolStripMenuItem").PerformClick()
                           ' the concept adds the movements of its account up to the month chosen
                           Assert.Equal(640.0, CDbl(filas.Single(Function(r) CStr(r("cod_concepto")) = concepto)("sal_cue")))
                           ' filas is cleared before the disclosures report so that only its rows
                           ' are counted.
                           filas.Clear()
                           Ui.Item(Mdi, "RevelacionesNIIFToolStripMenuItem").PerformClick()
                       End Sub)
        Assert.Empty(a.Messages)
        ' Two rows are expected, and each carries the note's code. The first row carries the
        ' note's text.
        Assert.Equal(2, filas.Count)
        Assert.All(filas, Sub(r) Assert.Equal(nota, CStr(r("cod_marca"))))
        Assert.Equal("NOTA DE PRUEBA", CStr(filas(0)("nom_marca")))
    End Sub

    <Fact>
    Public Sub CertificadoDeRetencionesDelTerceroEnElAño()
        ' The code falls between 900000 and 989999, so it stays six digits and differs between
        ' most runs.
        Dim cod = CStr(900000 + CInt(Now.Ticks Mod 90000))
        Dim filas As New List(Of DataRow)
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           Sql("INSERT INTO tercero (cod_ter, nit_ter, nom_ter) VALUES (@p0, @p0, @p1)", cod, "PROVEEDOR DE PRUEBA")
                           ' This voucher has a 1000 expense, 40 withheld on 236540 and 960 paid
                           ' from cash. Its total of debits, 1000, is the taxable base expected
                           ' below.
                           Movimiento("EGR", New Date(2026, 4, 20), "PAGO " & cod, cod, {"511005", 1000, 0}, {"236540", 0, 40}, {"110505", 0, 960})
                           ' The same voucher a year earlier must not count. With it included, the
                           ' value would be 60 and the base 1500.
                           Movimiento("EGR", New Date(2025, 4, 20), "PAGO ANTERIOR " & cod, cod, {"511005", 500, 0}, {"236540", 0, 20}, {"110505", 0, 480})
                           ans.OnForm = ReportesTests.Informe(Sub(f)
                                                                  Dim c = DirectCast(f, frmCertificadoRetenciones)
                                                                  ' rbtBuscar_1 searches by code, so the third party
                                                                  ' is found by cod before the year and date are set.
                                                                  c.rbtBuscar_1.Checked = True
                                                                  c.txtCodigo.Text = cod
                                                                  Ui.Ctl(Of Button)(c, "btnBuscar").PerformClick()
                                                                  c.txtAño.Text = CStr(Anno)
                                                                  c.mskFecha.Text = Format(Today, "dd/MM/yyyy")
                                                                  Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                                              End Sub, filas)
                           Ui.Item(Mdi, "CertificadoDeRetencionesToolStripMenuItem").PerformClick()
                       End Sub)
        Assert.Empty(a.Messages)
        ' one row per withholding account of the year: base = the voucher's total, value = the withheld credit
        Dim r = filas.Single(Function(x) CStr(x("cod_cuenta")) = "236540")
        Assert.Equal(cod, CStr(r("cod_tercero")))
        ' The withheld value is the 40 credit, and the base is the current year's voucher total of
        ' 1000.
        Assert.Equal(40.0, CDbl(r("val_retencion")))
        Assert.Equal(1000.0, CDbl(r("bas_gravable")))
    End Sub
End Class
