''' <summary>
''' Printing from the voucher lists (CON-02, CON-03): Imprimir of a voucher found with Buscar hands the report its
''' lines; Imprimir Cheque of a payment voucher hands the cheque report its value.
''' </summary>
Public Class ImpresionTests
    ''' <summary>
    ''' Opens a voucher list as AbrirComprobante does (Tag, MdiParent, Show, Activate, Text), or activates the one of
    ''' that type already open. The main form cannot be shown (its Load ends at the licence check) and a hidden MDI
    ''' parent never activates its children, which build their toolbar buttons on Activated: a shown MDI container
    ''' stands in for it.
    ''' </summary>
    Private Shared Function Lista(Of T As {Form, New})(Host As Form, Tipo As String, Titulo As String) As T
        Dim f = Host.MdiChildren.OfType(Of T)().SingleOrDefault(Function(l) CStr(l.Tag) = Tipo)
        If f IsNot Nothing Then
            f.Activate()
        Else
            mdlVariable.strCadena = UCase(Titulo)
            f = New T With {.Tag = Tipo}
            f.MdiParent = Host
            f.Show()
            f.Activate()
            f.Text = Titulo
        End If
        Ui.Pump(200)
        Return f
    End Function

    Private Shared Function Principal() As Form
        Dim host As New Form With {.IsMdiContainer = True, .Width = 1000, .Height = 700}
        host.Show()
        Return host
    End Function

    ''' <summary>Finds the voucher by its number with the list's Buscar and makes it the current row.</summary>
    Private Shared Sub Buscar(f As Form, Descripcion As String)
        Ui.Item(f, "tsmBuscar").PerformClick()
        Ui.Ctl(Of RadioButton)(f, "rbtBuscar_0").Checked = True
        Ui.Ctl(Of TextBox)(f, "txtNoComprobante").Text = CStr(Valor("SELECT num_enc FROM con_encabezado_movimiento WHERE des_enc = @p0", Descripcion))
        Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
        Dim dgv = Ui.Ctl(Of DataGridView)(f, "dgvMovimiento")
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("des_enc").Value) = Descripcion).Cells("num_enc")
    End Sub

    ''' <summary>Reads the report viewer with Leer and closes it.</summary>
    Private Shared Function Informe(Leer As Action(Of frmReporteNet)) As Func(Of Form, Boolean)
        Return Function(f)
                   If Not TypeOf f Is frmReporteNet Then Return False
                   Leer(DirectCast(f, frmReporteNet))
                   f.BeginInvoke(Sub() f.Close())
                   Return True
               End Function
    End Function

    ''' <summary>Imprimir of the list of type Tipo prints the found voucher's two lines, with its value in words.</summary>
    Private Shared Sub ImprimeSusLineas(Of T As {Form, New})(Tipo As String, Titulo As String)
        Dim desc = "IMPRESION " & Tipo & " " & Now.Ticks
        Dim informes As New List(Of List(Of DataRow))
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ReportesTests.Comprobante(desc, New Date(2026, 3, 10), 250, Tipo)
                           Dim f = Lista(Of T)(Principal(), Tipo, Titulo)
                           Buscar(f, desc)
                           ans.OnForm = Informe(Sub(v) informes.Add(v.g_Reporte.Rows.Cast(Of DataRow)().ToList()))
                           Ui.Item(f, "tsmImprimir").PerformClick()
                           Ui.Pump(200)
                       End Sub)
        Assert.Empty(a.Messages)
        Dim lineas = informes.Single()
        Assert.Equal({"910505", "914105"}, lineas.Select(Function(r) CStr(r("cod_cue"))).OrderBy(Function(s) s).ToArray())
        Assert.All(lineas, Sub(r) Assert.Equal(desc, CStr(r("des_enc"))))
        Assert.All(lineas, Sub(r) Assert.StartsWith("DOSCIENTOS CINCUENTA", CStr(r("tot_let"))))
    End Sub

    <Fact>
    Public Sub ComprobanteDeContabilidadSeImprimeConSusLineas()
        ImprimeSusLineas(Of frmMovContabilidad)("CDC", "Comprobante de Contabilidad")
    End Sub

    <Fact>
    Public Sub ComprobanteDeEgresoSeImprimeConSusLineas()
        ImprimeSusLineas(Of frmMovContabilidadEgreso)("EGR", "Comprobante de Egreso")
    End Sub

    <Fact>
    Public Sub ChequeDelEgresoSeImprimeConSuValorDesdeSuUnicoBoton()
        Dim desc = "CHEQUE EGR " & Now.Ticks
        Dim letras As New List(Of String)
        Dim filas As New List(Of DataRow)
        Dim botones As Integer
        Dim a = Ui.Run(Sub(ans)
                           Iniciar()
                           PlanContable()
                           ReportesTests.Comprobante(desc, New Date(2026, 3, 12), 480, "EGR")
                           Dim host = Principal()
                           Dim f = Lista(Of frmMovContabilidadEgreso)(host, "EGR", "Comprobante de Egreso")
                           Buscar(f, desc)
                           ' the user goes to another voucher list and back before printing the cheque
                           Lista(Of frmMovContabilidad)(host, "CDC", "Comprobante de Contabilidad")
                           Lista(Of frmMovContabilidadEgreso)(host, "EGR", "Comprobante de Egreso")
                           Dim cheque = mdlVariable.ts.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Text = "Imprimir Cheque").ToList()
                           botones = cheque.Count
                           ans.OnForm = Function(d)
                                            If TypeOf d Is frmChequeImprimir Then
                                                d.BeginInvoke(Sub()
                                                                  DirectCast(d, frmChequeImprimir).btnImprimir.PerformClick()
                                                                  d.Close()
                                                              End Sub)
                                                Return True
                                            End If
                                            Return Informe(Sub(v)
                                                               letras.Add(v.g_Reporte.DataDefinition.FormulaFields("valor_letras").Text)
                                                               filas.AddRange(v.g_Reporte.Rows.Cast(Of DataRow)())
                                                           End Sub)(d)
                                        End Function
                           cheque.First().PerformClick()
                           Ui.Pump(200)
                       End Sub)
        Assert.Empty(a.Messages)
        Assert.Equal(1, botones)
        Assert.StartsWith("'CUATROCIENTOS OCHENTA", letras.Single().ToUpper())
        Assert.NotEmpty(filas)
        Assert.All(filas, Sub(r) Assert.Equal(480.0, CDbl(r("vlr_doc"))))
    End Sub

    <Fact>
    Public Sub ChequeDelEgresoSinComprobanteEnLaListaNoFalla()
        Dim a = Ui.Run(Sub()
                           Iniciar()
                           Dim f = Lista(Of frmMovContabilidadEgreso)(Principal(), "EGR", "Comprobante de Egreso")
                           ' a number that no voucher has: the list is left empty
                           Ui.Item(f, "tsmBuscar").PerformClick()
                           Ui.Ctl(Of RadioButton)(f, "rbtBuscar_0").Checked = True
                           Ui.Ctl(Of TextBox)(f, "txtNoComprobante").Text = "NINGUNO"
                           Ui.Ctl(Of Button)(f, "btnBuscar").PerformClick()
                           mdlVariable.ts.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Imprimir Cheque").PerformClick()
                           Ui.Pump(200)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub
End Class
