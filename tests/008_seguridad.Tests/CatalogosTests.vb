''' <summary>SEG-06 programs and SEG-07 options (Configuración menu).</summary>
Public Class CatalogosTests

    ''' <summary>
    ''' Cells are compared as text, so valor 5 matches "5" but not "05". The result is Nothing when
    ''' no row matches, which the delete test asserts.
    ''' </summary>
    Private Shared Function Fila(dgv As DataGridView, columna As String, valor As Integer) As DataGridViewRow
        Return dgv.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(columna).Value) = CStr(valor))
    End Function

    <Fact>
    Public Sub Programa_SeCreaSeModificaYSeElimina()
        Sesion.Iniciar(SYS)
        Dim n = Unico()
        Ui.Run(Sub(a)
                   ' The Configuración menu must be visible for this session before its items are
                   ' clicked.
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Assert.True(Ui.Item(m, "tsmConfiguracion").Visible)
                   Ui.Item(m, "tsmProgramas").PerformClick()
                   Dim f = Frm.frmPrograma
                   Dim guardado = ""
                   ' Any form other than the program registration makes the handler return False
                   ' and stay unset.
                   a.OnForm = Function(d)                     ' Nuevo: the dialog stays open for the next program
                                  Dim r = TryCast(d, frmProgramaRegistro)
                                  If r Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    r.txtIdePrograma.Text = CStr(n) : r.txtPrograma.Text = "PROGRAMA " & n
                                                    r.btnAceptar.PerformClick()
                                                    ' The name is read from the table right after the
                                                    ' first Aceptar, before the second attempt with the
                                                    ' same code and the name OTRO.
                                                    guardado = Valor("SELECT nom_programa FROM seg_programa WHERE ide_programa=@p0", n)
                                                    r.txtIdePrograma.Text = CStr(n) : r.txtPrograma.Text = "OTRO"
                                                    r.btnAceptar.PerformClick()      ' the same code twice is refused
                                                    r.Close()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Assert.Equal("PROGRAMA " & n, guardado)
                   ' The refusal of the repeated code is checked through the last message shown.
                   Assert.Contains("ya se encuentra registrado", a.LastMessage)
                   Assert.NotNull(Fila(f.dgvPrograma, "ide_programa", n))

                   ' Setting the current cell on the new program's row makes Modificar open that
                   ' program.
                   f.dgvPrograma.CurrentCell = Fila(f.dgvPrograma, "ide_programa", n).Cells("nom_programa")
                   a.OnForm = Function(d)
                                  Dim r = TryCast(d, frmProgramaRegistro)
                                  If r Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    ' When the code box is disabled, the dialog opened
                                                    ' in modify mode and the rename goes in. When it is
                                                    ' enabled, the name is blanked, so the rename check
                                                    ' below fails.
                                                    r.txtPrograma.Text = If(r.txtIdePrograma.Enabled, "", "RENOMBRADO " & n)
                                                    r.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(f, "tsmModificar").PerformClick()
                   Assert.Equal("RENOMBRADO " & n, Valor("SELECT nom_programa FROM seg_programa WHERE ide_programa=@p0", n))

                   f.dgvPrograma.CurrentCell = Fila(f.dgvPrograma, "ide_programa", n).Cells("nom_programa")
                   Ui.Item(f, "tsmEliminar").PerformClick()
                   ' A missing row is expected to read back as "". The grid must also drop the
                   ' row.
                   Assert.Equal("", Valor("SELECT ide_programa FROM seg_programa WHERE ide_programa=@p0", n))
                   Assert.Null(Fila(f.dgvPrograma, "ide_programa", n))
               End Sub, DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub Opcion_SeCreaEnSuProgramaYSeElimina()
        Sesion.Iniciar(SYS)
        Dim n = Unico()
        ' The program is inserted directly so the option has a parent row in the grid.
        Ejecutar("INSERT INTO seg_programa(ide_programa, nom_programa) VALUES(@p0, @p1)", n, "PROGRAMA " & n)
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Assert.True(Ui.Item(m, "tsmConfiguracion").Visible)
                   Ui.Item(m, "tsmOpciones").PerformClick()
                   Dim f = Frm.frmOpcion
                   f.dgvPrograma.CurrentCell = Fila(f.dgvPrograma, "ide_programa", n).Cells("nom_programa")
                   Ui.Pump()
                   Dim elegido = ""
                   a.OnForm = Function(d)                     ' Nuevo: the dialog comes with the program chosen
                                  Dim r = TryCast(d, frmOpcionRegistro)
                                  If r Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    ' The combo's ItemData is captured before anything
                                                    ' is typed. This shows the dialog arrived with the
                                                    ' grid's program already chosen.
                                                    elegido = r.cboPrograma.ItemData
                                                    r.txtIdeOpcion.Text = CStr(n) : r.txtOpcion.Text = "OPCION " & n
                                                    r.btnAceptar.PerformClick()
                                                    r.Close()
                                                End Sub)
                                  Return True
                              End Function
                   Ui.Item(f, "tsmNuevo").PerformClick()
                   Assert.Equal(CStr(n), elegido)
                   ' The stored option must point to program n.
                   Assert.Equal(CStr(n), Valor("SELECT ide_programa FROM seg_opcion WHERE ide_opcion=@p0", n))

                   f.dgvPrograma.CurrentCell = Fila(f.dgvPrograma, "ide_programa", n).Cells("nom_programa")
                   Ui.Pump()
                   ' Only the option just created should be listed under the new program, so row 0
                   ' is the one to delete.
                   Assert.Equal(1, f.dgvOpcion.RowCount)
                   f.dgvOpcion.CurrentCell = f.dgvOpcion.Rows(0).Cells("nom_opcion")
                   Ui.Item(f, "tsmEliminar").PerformClick()
                   Assert.Equal("", Valor("SELECT ide_opcion FROM seg_opcion WHERE ide_opcion=@p0", n))
               End Sub, DialogResult.Yes)
    End Sub
End Class
