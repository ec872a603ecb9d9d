''' <summary>Generate (BRA-42, with its CSV export) and liquidate (BRA-43) the payroll of ADMIN BRADEVEX for its open period.</summary>
Public Class NominaTests
    ''' <summary>
    ''' Fills the generate and liquidate dialogs, since both look up the same control names. It
    ''' picks the section, takes the first period (Primero throws if the list is empty), and types
    ''' the date in the dd/MM/yyyy pattern Iniciar sets. Clicking Generar then fills dgvNomina
    ''' before the caller reads it.
    ''' </summary>
    Private Shared Sub Llenar(d As Form)
        Elegir(Ui.Ctl(Of ComboBox)(d, "cboSeccion"), "ADMIN BRADEVEX")
        Primero(d, "cboPeriodo")
        Ui.Ctl(Of Control)(d, "mskFechaNomina").Text = "31/03/2026"
        Ui.Ctl(Of Button)(d, "btnGenerar").PerformClick()
    End Sub

    <Fact>
    Public Sub GenerarNomina()
        Datos()
        ' Clears earlier generations of period 291, so the count at the end sees only the row this
        ' run saves.
        Sql("DELETE FROM nom_generar_nomina WHERE ide_periodo = 291")
        Dim filas As Integer
        ' Eight hex digits of a new GUID give each run its own export file in the temp folder.
        Dim archivo = IO.Path.Combine(IO.Path.GetTempPath(), "nomina-" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".csv")
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmGenerarNomina)
                           ' Clicking Exportar inside the fill step opens the save dialog while
                           ' the registro dialog is still up, so the handler below must be in
                           ' place before Nuevo is clicked.
                           AlAbrir(Of frmGenerarNominaRegistro)(ans, Sub(d)
                                                                        Llenar(d)
                                                                        filas = d.dgvNomina.RowCount
                                                                        d.btnExportar.PerformClick()
                                                                    End Sub)
                           ' The export asks where to save the grid: the file dialog's own form gets the name and Save.
                           Dim Registro = ans.OnForm
                           ans.OnForm = Function(d)
                                            ' A form whose "owner" member is a SaveFileDialog is
                                            ' the save dialog; every other form falls back to
                                            ' Registro.
                                            Dim dlg = TryCast(Ui.Member(d, "owner"), SaveFileDialog)
                                            If dlg Is Nothing Then Return Registro(d)
                                            ' Deferred to the dialog's own message loop, so the
                                            ' name is typed and Save clicked once the dialog is
                                            ' running.
                                            d.BeginInvoke(Sub()
                                                              DirectCast(Ui.Member(dlg, "fileNameComboBox"), ComboBox).Text = archivo
                                                              DirectCast(Ui.Member(dlg, "openSaveButton"), Button).PerformClick()
                                                          End Sub)
                                            Return True
                                        End Function
                           Barra(f, "tsbNuevo")
                       End Sub)
        ' filas is read right after Generar, so zero means the grid came back empty.
        Assert.True(filas >= 1, "nothing generated; messages: " & String.Join(" | ", a.Messages))
        ' ANA PEREZ is the name Datos gives tercero BT91, the employee of section 291.
        Assert.Contains("ANA PEREZ", IO.File.ReadAllText(archivo, Text.Encoding.Default))
        ' Exactly one generation for the period and cargo 291, the employee's cargo row from
        ' Datos.
        Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM nom_generar_nomina WHERE ide_periodo = 291 AND ide_tercero_cargo = 291")))
    End Sub

    ''' <summary>The liquidation is computed, and its save is refused: the program's saves end on 2021-12-10.</summary>
    <Fact>
    Public Sub LiquidarNominaRechazadaPorFechaDeCierre()
        Datos()
        ' Seeds generated payroll 29101 for period 291, dated 2026-03-31, as the payroll that
        ' liquidation works from. INSERT IGNORE keeps an existing row.
        Sql("INSERT IGNORE INTO nom_generar_nomina (ide_nomina, ide_periodo, ide_seccion, ide_tercero_cargo, fec_nomina, fec_generacion, ide_usuario) VALUES (29101, 291, 291, 291, '20260331', '20260331', 1)")
        Sql("DELETE FROM nom_liquidar_nomina WHERE ide_periodo = 291")
        Dim filas As Integer
        Dim a = Ui.Run(Sub(ans)
                           Dim f = Abrir(Iniciar(), Formas.frmLiquidarNomina)
                           AlAbrir(Of frmLiquidarNominaRegistro)(ans, Sub(d)
                                                                         Llenar(d)
                                                                         filas = Ui.Ctl(Of DataGridView)(d, "dgvNomina").RowCount
                                                                     End Sub)
                           Barra(f, "tsbNuevo")
                       End Sub)
        Assert.True(filas >= 1, "nothing liquidated; messages: " & String.Join(" | ", a.Messages))
        ' The refused save shows up only as a message containing "Error crítico", collected by the
        ' answerer.
        Assert.True(a.Messages.Exists(Function(m) m.Contains("Error crítico")), String.Join(" | ", a.Messages))
        ' Nothing may be saved: the earlier DELETE leaves zero rows unless the save went through.
        Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM nom_liquidar_nomina WHERE ide_periodo = 291")))
    End Sub

    ''' <summary>An incentive change of the period is totalled in the totals row, like the other changes.</summary>
    <Fact>
    Public Sub GenerarNominaTotalizaIncentivos()
        Datos()
        Sql("DELETE FROM nom_generar_nomina WHERE ide_periodo = 291")
        ' Incentive concept 29301 of 2026 worth 90,000, with cod_depende 1; INSERT IGNORE leaves
        ' it in place across runs.
        Sql("INSERT IGNORE INTO nom_incentivo (ide_incentivo, nom_incentivo, año_incentivo, val_incentivo, cod_depende) VALUES (29301, 'INCENTIVO TOTALIZADO', 2026, 90000, 1)")
        Sql("DELETE FROM nom_novedad_incentivo WHERE ide_periodo = 291")
        ' One unit of the incentive for BT91 in period 291, at 90,000.
        Sql("INSERT INTO nom_novedad_incentivo (ide_novedad_incentivo, ide_incentivo, ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo) VALUES (29301, 29301, 291, 'BT91', 1, 90000)")
        ' Stays Nothing when the grid has no incentivo_29301 column, which the assertion then
        ' reports.
        Dim total As Object = Nothing
        Try
            Dim a = Ui.Run(Sub(ans)
                               Dim f = Abrir(Iniciar(), Formas.frmGenerarNomina)
                               AlAbrir(Of frmGenerarNominaRegistro)(ans, Sub(d)
                                                                            Llenar(d)
                                                                            With d.dgvNomina
                                                                                ' The column is named "incentivo_" plus the concept
                                                                                ' id, and the last grid row is the totals row.
                                                                                If .Columns.Contains("incentivo_29301") Then total = .Rows(.RowCount - 1).Cells("incentivo_29301").Value
                                                                            End With
                                                                        End Sub)
                               Barra(f, "tsbNuevo")
                           End Sub)
            ' 90,000 prorated over the 31 days of March for the 30 days worked: 87,097.
            Assert.True(total IsNot Nothing AndAlso Math.Round(CDbl(total)) = 87097, "total: " & (total & "") & "; messages: " & String.Join(" | ", a.Messages))
        Finally
            ' Runs even when the run fails, so later generations of period 291 do not pick up this
            ' change.
            Sql("DELETE FROM nom_novedad_incentivo WHERE ide_novedad_incentivo = 29301")
        End Try
    End Sub
End Class
