''' <summary>CON-10: the year-end balances of classes 1 to 3 become the next year's opening balances, up the account tree.</summary>
Public Class TrasladoSaldosTests
    <Fact>
    Public Sub TrasladoDeSaldosLlevaElSaldoFinalAlAñoNuevo()
        ' The new year's chart is deleted before the run, in case an earlier run left it, and
        ' again in Finally, so rows of the new year are removed whether the assertions pass or
        ' fail.
        Const Nuevo = 2027
        Dim desc = "TRASLADO " & Now.Ticks
        Sql("DELETE FROM contabilidad WHERE anno_con = @p0", Nuevo)
        Try
            Dim a = Ui.Run(Sub(ans)
                               Iniciar()
                               ' the seeded chart of the working year, copied into the new year (CON-09 does this)
                               Sql("INSERT INTO contabilidad (ide_contabilidad, anno_con, cod_cue, cod_depende, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, sal_0) " &
                                   "SELECT @p2 + ROW_NUMBER() OVER (ORDER BY ide_contabilidad), @p0, cod_cue, cod_depende, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, 0 FROM contabilidad WHERE anno_con = @p1", Nuevo, Anno, CInt(Valor("SELECT MAX(ide_contabilidad) FROM contabilidad")))
                               ' id_enc is the next id after the highest one (1 on an empty table,
                               ' through COALESCE); det starts at the highest ide_det and is
                               ' raised before each insert, so the three lines get det+1 to det+3.
                               Dim id = CInt(Valor("SELECT COALESCE(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
                               Dim det = CInt(Valor("SELECT COALESCE(MAX(ide_det), 0) FROM con_detalle_movimiento"))
                               ' num_enc reuses the id (@p0 twice) and vlr_doc, deb_enc and
                               ' cre_enc are all 350, which balances the lines: debits 300 + 50 =
                               ' 350 against a credit of 350.
                               Sql("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, des_enc, vlr_doc, deb_enc, cre_enc) VALUES (@p0, @p0, @p2, @p3, @p1, @p4, @p4, @p4)", id, desc, "CON", New Date(2026, 6, 30), 350)
                               ' Each entry is account, debit and credit as strings; the insert
                               ' turns the amounts into numbers with CDbl.
                               For Each l In {({"1435", "300", "0"}), ({"110505", "50", "0"}), ({"2205", "0", "350"})}
                                   det += 1
                                   ' The account's name is copied from the working year's chart
                                   ' row into both the traditional and the NIIF columns; an
                                   ' account with no row in that year makes the SELECT return
                                   ' nothing, so no line is inserted. cod_ter is empty, and
                                   ' tradicional and niif are "S".
                                   Sql("INSERT INTO con_detalle_movimiento (ide_det, id_enc, item, cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_det, deb_det, cre_det, cod_ter, tradicional, niif) " &
                                       "SELECT @p0, @p1, @p0, cod_cue, nom_cue, cod_cue, nom_cue, @p2, @p3, @p4, @p7, @p8, @p8 FROM contabilidad WHERE anno_con = @p5 AND cod_cue = @p6", det, id, desc, CDbl(l(1)), CDbl(l(2)), Anno, l(0), "", "S")
                               Next
                               ' The DialogResult.Yes passed to Ui.Run answers the confirmations
                               ' the transfer asks.
                               Trasladar(ans, Anno, Nuevo)
                           End Sub, DialogResult.Yes)
            Assert.Contains("El proceso terminó satisfactoriamente.", a.Messages)
            Dim saldo = Function(c As String) CDbl(Valor("SELECT sal_0 FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1", Nuevo, c))
            ' The year's debit minus credit is summed over every voucher of the working year on
            ' that account, not only the one inserted here, so the checks hold whatever else was
            ' posted.
            Dim anterior = Function(c As String) CDbl(Valor("SELECT COALESCE(SUM(deb_det - cre_det), 0) FROM view_con_encabezado_detalle WHERE YEAR(fec_enc) = @p0 AND cod_cue = @p1", Anno, c))
            ' debit accounts carry debits minus credits, credit accounts the other way round
            Assert.Equal(anterior("1435"), saldo("1435"))
            Assert.Equal(anterior("110505"), saldo("110505"))
            ' A credit account's balance has the opposite sign: this voucher alone gives 0 - 350 =
            ' -350 for 2205, so the expected opening balance is 350.
            Assert.Equal(-anterior("2205"), saldo("2205"))
            ' and each parent the sum of its children, up to the class
            For Each c In {"14", "1105", "11", "1", "22", "2"}
                ' Each parent's sal_0 must equal the sum over the rows whose cod_depende names it;
                ' for example, "1" must equal the sum of its direct children such as "11" and
                ' "14".
                Assert.Equal(CDbl(Valor("SELECT COALESCE(SUM(sal_0), 0) FROM contabilidad WHERE anno_con = @p0 AND cod_depende = @p1", Nuevo, c)), saldo(c))
            Next
            ' If every balance were zero, all the parent sums would still match, so this checks
            ' that the transfer wrote a balance at all.
            Assert.NotEqual(0.0, saldo("1"))
        Finally
            Sql("DELETE FROM contabilidad WHERE anno_con = @p0", Nuevo)
        End Try
    End Sub

    <Fact>
    Public Sub TrasladoDeUnAñoSinComprobantesLlevaSusSaldosIniciales()
        ' a year that holds only its opening balances: no voucher was posted in it
        Const Anterior = 2030, Nuevo = 2031
        ' Both years are cleared before the run and again in Finally, in the same way as the first
        ' test.
        Sql("DELETE FROM contabilidad WHERE anno_con IN (@p0, @p1)", Anterior, Nuevo)
        Try
            Dim a = Ui.Run(Sub(ans)
                               Iniciar()
                               ' Each year gets its own copy of the working year's chart with zero
                               ' balances. MAX(ide_contabilidad) is read again on each pass, so
                               ' the ids of the second copy start after those of the first.
                               For Each y In {Anterior, Nuevo}
                                   Sql("INSERT INTO contabilidad (ide_contabilidad, anno_con, cod_cue, cod_depende, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, sal_0) " &
                                       "SELECT @p2 + ROW_NUMBER() OVER (ORDER BY ide_contabilidad), @p0, cod_cue, cod_depende, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_ter, cod_cue_niif, nom_cue_niif, tradicional, niif, 0 FROM contabilidad WHERE anno_con = @p1", y, Anno, CInt(Valor("SELECT MAX(ide_contabilidad) FROM contabilidad")))
                               Next
                               ' The only figure in 2030 is an opening balance of 500 on 110505;
                               ' no voucher is posted in that year.
                               Sql("UPDATE contabilidad SET sal_0 = @p2 WHERE anno_con = @p0 AND cod_cue = @p1", Anterior, "110505", 500)
                               Trasladar(ans, Anterior, Nuevo)
                           End Sub, DialogResult.Yes)
            Assert.Contains("El proceso terminó satisfactoriamente.", a.Messages)
            ' The 500 must reach 2031 unchanged, read from the account's row with an empty
            ' cod_ter.
            Assert.Equal(500.0, CDbl(Valor("SELECT sal_0 FROM contabilidad WHERE anno_con = @p0 AND cod_cue = @p1 AND cod_ter = ''", Nuevo, "110505")))
        Finally
            Sql("DELETE FROM contabilidad WHERE anno_con IN (@p0, @p1)", Anterior, Nuevo)
        End Try
    End Sub

    ''' <summary>Runs the transfer from the menu, answering its form with the two years.</summary>
    Private Shared Sub Trasladar(ans As DialogAnswerer, anterior As Integer, nuevo As Integer)
        ' Returning False leaves other forms to the answerer. The fields are filled through
        ' BeginInvoke so that the work runs once the dialog's message loop is running.
        ans.OnForm = Function(f)
                         If Not TypeOf f Is frmCrearPlanContable Then Return False
                         f.BeginInvoke(Sub()
                                           Dim c = DirectCast(f, frmCrearPlanContable)
                                           c.txtAñoAnterior.Text = CStr(anterior) : c.txtAñoNuevo.Text = CStr(nuevo)
                                           Ui.Ctl(Of Button)(c, "btnAceptar").PerformClick()
                                           ' The form is closed only if btnAceptar has not already
                                           ' closed or disposed it.
                                           If Not c.IsDisposed AndAlso c.Visible Then c.Close()
                                       End Sub)
                         Return True
                     End Function
        ' The toolbar item is clicked on the main form's default instance, which is never shown.
        Ui.Item(Global.contabilidad.My.MyProject.Forms.mdiContabilidad, "tsmTrasladorSaldosCierre").PerformClick()
    End Sub
End Class
