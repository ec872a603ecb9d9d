' Menu handlers for the accounting MDI parent window, which open child forms inside it or show
' modal dialogs. The graph items set a report flag and the two-digit codinforme before showing the
' frmRangos default instance, so that form can read which report was chosen. The NIIF document
' items look up an open window with FormularioAbierto, and otherwise create a new
' frmMovContabilidad or frmMovContabilidadniif tagged with the same three-letter code. Two
' routines write to the database through the shared cn connection and the g_Tran transaction: one
' records the update folder in the version table, and one rebuilds the NIIF chart of accounts for
' g_intAñoTrabajo.
Imports CrystalDecisions.CrystalReports.Engine
Imports SySObjects
Imports System.Web.UI.WebControls

Partial Public Class mdiContabilidad
    Inherits System.Windows.Forms.Form

    'Actualiza en la tabla version la ruta física de la actualización
    '-----------------------------------------------------------------------------------------------------------------------
    '   Evento: Actualizalugarinstalacion
    '   Objeto: Actualiza en la tabla versión la ruta física del programa en el cual se realizarán las actualizaciones
    '   Recibe: lugar de instalación
    '   Entrega: nada
    '   Fecha Revisión: Octubre 4 de 2017
    '   Fecha Modificación: Octubre 4 de 2017
    '   Fecha Estándares: Octubre 4 de 2017
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Actualizalugarinstalacion()
        'lugar d einstalación actualización
        m_strVersion1 = Application.StartupPath & "\actualizacion"

        ' Any runtime error in the statements below jumps to fallo. The label is also reached
        ' normally after either commit, so the check there runs on both paths.
        On Error GoTo fallo
        Dim dtt_datos As DataTable
        Dim strsql As String
        ' The read looks for the row keyed by ide_programa 11. The value is concatenated into the
        ' SQL as the text '11'.
        strsql = "SELECT * FROM version WHERE ide_programa ='" & 11 & "'"
        ' The read goes through g_strConexion rather than cn, so it runs outside the transaction
        ' opened below.
        dtt_datos = SqlS.f_dtDataTable(strsql, g_strConexion)

        ' With no row for the program, a new row is inserted with an empty ver_instalada.
        ' Otherwise only ruta is overwritten, and the stored ver_instalada is left untouched.
        If dtt_datos.Rows.Count = 0 Then
            ' Each branch opens its own transaction on cn and commits right after its single
            ' statement.
            g_Tran = cn.BeginTransaction()
            ' Replace doubles every apostrophe in the path so it stays inside the SQL literal,
            ' e.g. C:\A'B\actualizacion is written as C:\A''B\actualizacion.
            strsql = "INSERT INTO version(ide_programa, nom_programa, ver_instalada, ruta) VALUES('" & 11 & "', '" & NOMBRE_PROGRAMA & "', '', '" & Replace(m_strVersion1, "'", "''") & "')"
            SqlS.f_intSQL(strsql, cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction()
            strsql = "UPDATE version SET ruta ='" & Replace(m_strVersion1, "'", "''") & "' WHERE ide_programa ='" & 11 & "'"
            SqlS.f_intSQL(strsql, cn, g_Tran)
            g_Tran.Commit()
        End If
fallo:
        Dim FILENAME As String = ""
        ' When pg.f_blnError returns True, g_Tran is handed to SqlS.DeshacerTransaccion and the
        ' sub exits. FILENAME is passed as an empty string.
        If pg.f_blnError(FILENAME) Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Clicking this parent item does nothing; its submenu entries carry the actions.
    ''' </summary>
    Private Sub GraficosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraficosToolStripMenuItem.Click

    End Sub

    '****************************************************************************
    '* Procedimiento: VentasPorToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub VentasPorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentasPorToolStripMenuItem.Click
        ' Each Gráficos item follows the same pattern: one boolean flag plus a code stored in
        ' codinforme, both left in shared variables for frmRangos to read. The code is a string,
        ' so leading zeros such as the 0 in 03 are kept. Only the flag is set to True; nothing in
        ' this file sets any of them back to False.
        blnventaproductos = True
        codinforme = "03"
        ' frmRangos here is the default instance, so repeated clicks reuse one window rather than
        ' opening another. MdiParent is assigned before Show so the form opens inside this window.
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        ' Activate brings the window to the front when it was already open behind other children.
        Forma.Activate()

    End Sub


    '****************************************************************************
    '* Procedimiento: VentasPorColaboradorToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub VentasPorColaboradorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentasPorColaboradorToolStripMenuItem.Click
        ' Sets blnvendedorproductos with code 04.
        blnvendedorproductos = True
        codinforme = "04"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()

    End Sub

    '****************************************************************************
    '* Procedimiento: ProductoMasVendidoToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub ProductoMasVendidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProductoMasVendidoToolStripMenuItem.Click
        ' Sets blncantidadproductos with code 02.
        blncantidadproductos = True
        codinforme = "02"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()

    End Sub

    '****************************************************************************
    '* Procedimiento: ClientesQueRepitenToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub ClientesQueRepitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesQueRepitenToolStripMenuItem.Click
        ' Sets blnclienterepite with code 01.
        blnclienterepite = True
        codinforme = "01"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()


    End Sub

    Private Sub GraficosYEstadisticasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraficosYEstadisticasToolStripMenuItem.Click

    End Sub
    '****************************************************************************
    '* Procedimiento: MarcasMasVendidasToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub MarcasMasVendidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcasMasVendidasToolStripMenuItem.Click

        ' Sets blnmarcasproductos with code 05.
        blnmarcasproductos = True
        codinforme = "05"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()


    End Sub
    '****************************************************************************
    '* Procedimiento: RentabilidadDeLaEmpresaToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub RentabilidadDeLaEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RentabilidadDeLaEmpresaToolStripMenuItem.Click
        ' Codes assigned in this file are 01, 02, 03, 04, 05, 10, 11, 12, 15, 16, 17, 18, 20 and
        ' 22, each paired with a different flag. A new report needs a code not in this list.
        blnrentabilidad = True
        codinforme = "11"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    '****************************************************************************
    '* Procedimiento: RecuperacionDeCarteraToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub RecuperacionDeCarteraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecuperacionDeCarteraToolStripMenuItem.Click
        ' Sets blnrecuperacioncartera with code 12.
        blnrecuperacioncartera = True
        codinforme = "12"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub


    '****************************************************************************
    '* Procedimiento: ReduccionDeCuentasXPagarToolStripMenuItem_Click
    '*     Objeto: Graficos 
    '*     Recibe: Nada
    '****************************************************************************
    Private Sub ReduccionDeCuentasXPagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReduccionDeCuentasXPagarToolStripMenuItem.Click
        ' Sets blnreduccioncxp with code 10.
        blnreduccioncxp = True
        codinforme = "10"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub OtrosToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub BSCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BSCToolStripMenuItem.Click
        ' Same window as the BSC item of Gráficos y Estadísticas.
        BSCToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub RotacionDeInventariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotacionDeInventariosToolStripMenuItem.Click
        ' Sets blnrotaciondeinventarios with code 18.
        blnrotaciondeinventarios = True
        codinforme = "18"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub RotacionDeCarteraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotacionDeCarteraToolStripMenuItem.Click
        ' The Rotación de Cartera item sets blncarteraedades, with code 16.
        blncarteraedades = True
        codinforme = "16"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub ProduccionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProduccionToolStripMenuItem.Click
        ' Sets blnproduccion with code 17.
        blnproduccion = True
        codinforme = "17"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub CostosDeProduccionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CostosDeProduccionToolStripMenuItem.Click
        ' The Costos de Producción item sets blnreduccioncostos, with code 15.
        blnreduccioncostos = True
        codinforme = "15"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        ' ToolStripMenuItem20 sets blncompetencias with code 20.
        blncompetencias = True
        codinforme = "20"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub RotacionDelPersonalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RotacionDelPersonalToolStripMenuItem.Click
        ' Sets blnrotacionpersonal with code 22.
        blnrotacionpersonal = True
        codinforme = "22"
        Dim Forma As frmRangos = frmRangos
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub tsbBSC_Click(sender As Object, e As EventArgs) Handles tsbBSC.Click
        ' Same window as the BSC item of Gráficos y Estadísticas.
        BSCToolStripMenuItem1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This handler is the single place that opens frmgraficas; the BSC menu item and the toolbar
    ''' button both forward here.
    ''' </summary>
    Private Sub BSCToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BSCToolStripMenuItem1.Click
        Dim Forma As frmgraficas = frmgraficas
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub MisionVisionValoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MisionVisionValoresToolStripMenuItem.Click
        ' Like the other default-instance forms, frmmision is shown non-modally inside the MDI
        ' window and reused on later clicks.
        Dim Forma As frmmision = frmmision
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub EstategiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstategiasToolStripMenuItem.Click
        Dim Forma As frmestrategias = frmestrategias
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub TacticasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TacticasToolStripMenuItem.Click
        Dim Forma As frmtacticas = frmtacticas
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub GraficosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GraficosToolStripMenuItem1.Click
        ' frmgraficas1 is a separate default instance from frmgraficas, so this item and the BSC
        ' item can have different windows open at once.
        Dim Forma As frmgraficas1 = frmgraficas1
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    '----------------------------------------------------------------------------
    '   Evento: CambiarCuentaAComprobanteToolStripMenuItem_Click
    '   Objeto: Lanza el formulario que permite cambiar las cuentas
    '           del movimiento local.
    '   Recibe: nada
    '   Entrega: nada
    '   Fecha Revisión: Noviembre de 2017
    '   Fecha Estándares: Noviembre 27 de 2017
    '----------------------------------------------------------------------------
    Private Sub CambiarCuentaAComprobanteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarCuentaAComprobanteToolStripMenuItem.Click
        ' Opens the account-change form for vouchers as an MDI child; the caller continues at once
        ' because Show does not block.
        Dim Forma As frmCambiarCuentaComprobante = frmCambiarCuentaComprobante
        Forma.MdiParent = Me
        Forma.Show()

        Forma.Activate()
    End Sub

    Private Sub copiarfuentes()
        ' The source is resolved one folder above the application directory. For example,
        ' C:\Prog\bin\..\firebird\FREE3OF9.TTF points at C:\Prog\firebird\FREE3OF9.TTF.
        Dim codeBarFont As String = My.Application.Info.DirectoryPath & "\..\firebird\FREE3OF9.TTF"
        Dim fontDestination As String = "C:\WINDOWS\FONTS\FREE3OF9.TTF"
        Dim codeBarFont1 As String = My.Application.Info.DirectoryPath & "\..\firebird\C128AP.ttf"
        Dim fontDestination1 As String = "C:\WINDOWS\FONTS\C128AP.ttf"

        ' File.Copy without an overwrite flag throws IOException when the target exists, so the
        ' copy runs only when the font is absent from the Fonts folder.
        If IO.File.Exists("C:\WINDOWS\FONTS\FREE3OF9.TTF") Then
        Else
            System.IO.File.Copy(codeBarFont, fontDestination)
        End If

        ' If the copy was skipped, this open is the first access to the source. A missing source
        ' file raises FileNotFoundException here, before the second font is handled.
        IO.File.Open(codeBarFont, IO.FileMode.Open)

        ' The second barcode font repeats the same check, copy and open steps as the first.
        If IO.File.Exists("C:\WINDOWS\FONTS\C128AP.ttf") Then
        Else
            System.IO.File.Copy(codeBarFont1, fontDestination1)
        End If

        System.IO.File.Open(codeBarFont1, IO.FileMode.Open)

    End Sub

    Private Sub CambiarCuentaContableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarCuentaContableToolStripMenuItem.Click
        ' ShowDialog blocks this handler until the default instance of frmCambiarCuentaContable is
        ' closed.
        frmCambiarCuentaContable.ShowDialog()
    End Sub

    Private Sub CerraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CerraToolStripMenuItem.Click
        Dim Forma As frmPeriodoCierre = frmPeriodoCierre
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub RetencionesPorMesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesPorMesToolStripMenuItem.Click
        ' The shared string is set before ShowDialog because the dialog's Load runs during that
        ' call and can read it there.
        g_strRetencionMes = "Retencion en la Fuente"
        frmRetencionesPorMes.ShowDialog()
    End Sub

    Private Sub CertificadoDeRetencionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CertificadoDeRetencionesToolStripMenuItem.Click
        frmCertificadoRetenciones.ShowDialog()
    End Sub

    Private Sub ComprobanteDeConsignacionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprobanteDeConsignacionToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' FormularioAbierto receives the same code that is later stored in Tag. When it returns a
        ' form, that window is activated instead of opening a second one.
        frmDocsRec = FormularioAbierto("CON")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            ' A New instance is used instead of the default one, so several voucher windows can
            ' coexist, told apart only by Tag.
            frmDocsRec = New frmMovContabilidad
            With frmDocsRec
                .Tag = "CON"
                .MdiParent = Me
                .Show()
                .Activate()
                ' The caption is set after Show. Any caption assigned during the form's Load is
                ' therefore replaced here.
                .Text = "Comprobante de Consignacion"
            End With
        End If
    End Sub

    Private Sub SaldoCorrienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaldoCorrienteToolStripMenuItem.Click
        With frmChipConfigiracionCuenta
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Same steps as SaldosInicialesToolStripMenuItem1_Click, with the same NIF tag, so either
    ''' entry reuses one window.
    ''' </summary>
    Private Sub SaldosInicialesNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim frmDocsRec As Form
        frmDocsRec = FormularioAbierto("NIF")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadSaldoInicialniif
            With frmDocsRec
                .Tag = "NIF"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Saldos Iniciales NIIF"
            End With
        End If
    End Sub

    Private Sub BalanceSaldosCorrienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceSaldosCorrienteToolStripMenuItem.Click
        ' Both balance items open the same frmSelAnoContraloria. This one sets the global
        ' blnCGNChip and the form's blnImpniif.
        blnCGNChip = True

        ' A form closed from ShowDialog is hidden rather than disposed, so the default instance
        ' keeps values set on it for later openings.
        frmSelAnoContraloria.blnImpniif = True
        frmSelAnoContraloria.ShowDialog()
    End Sub

    Private Sub BalanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceToolStripMenuItem.Click
        ' This item sets the global blnbalanceniif and the form's blnImpCGNChip, the reverse
        ' pairing of the item above.
        blnbalanceniif = True
        frmSelAnoContraloria.blnImpCGNChip = True
        ' Preselects rbtsi and disables rbtno before the dialog opens, so the user cannot choose
        ' the no option for this balance.
        frmSelAnoContraloria.rbtsi.Checked = True
        frmSelAnoContraloria.rbtno.Enabled = False
        frmSelAnoContraloria.ShowDialog()
    End Sub

    Private Sub TipoDeMovimientoContableNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoDeMovimientoContableNIIFToolStripMenuItem.Click
        ' Opens the NIIF movement-type form as a reused default-instance MDI child.
        Dim Forma As frmTipoMovimientoContableniif = frmTipoMovimientoContableniif
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub SaldosInicialesToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Dim frmDocsRec As Form
        ' The tag lookup prevents a second Saldos Iniciales NIIF window. The duplicate entry above
        ' shares this behaviour.
        frmDocsRec = FormularioAbierto("NIF")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadSaldoInicialniif
            With frmDocsRec
                .Tag = "NIF"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Saldos Iniciales NIIF"
            End With
        End If
    End Sub

    ''' <summary>
    ''' This handler is empty; clicking the item performs no action of its own.
    ''' </summary>
    Private Sub MomovimientoniifToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MomovimientoniifToolStripMenuItem.Click

    End Sub

    Private Sub CancelacionDeCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelacionDeCuentasToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Each NIIF document type has its own tag: ICC, ICV, IDA, IDF, IDT, INC, ICF, IND, IRC and
        ' VNR. Different types can be open side by side, while a second click on the same type
        ' reuses its window.
        frmDocsRec = FormularioAbierto("ICC")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            ' The same frmMovContabilidadniif class serves every NIIF document. Tag and caption
            ' are the only values set here that differ between them.
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "ICC"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Cancelacion de Cuentas"
            End With
        End If
    End Sub

    Private Sub CostoDeVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CostoDeVentasToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Costo de Venta uses tag ICV.
        frmDocsRec = FormularioAbierto("ICV")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "ICV"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Costo de Venta"
            End With
        End If
    End Sub

    Private Sub DepreciacionActivosFijosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepreciacionActivosFijosToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Depreciation of fixed assets uses tag IDA.
        frmDocsRec = FormularioAbierto("IDA")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "IDA"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Depreciaicion de Activos Fijos"
            End With
        End If
    End Sub

    Private Sub DeterioroActivosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeterioroActivosToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Fixed-asset impairment uses tag IDF.
        frmDocsRec = FormularioAbierto("IDF")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "IDF"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Deterioro de Activos Fijos"
            End With
        End If
    End Sub

    Private Sub DeterioroDeCarteraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeterioroDeCarteraToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Portfolio impairment uses tag IDT.
        frmDocsRec = FormularioAbierto("IDT")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "IDT"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Deterioro de Cartera"
            End With
        End If
    End Sub

    Private Sub NotasDeContabilidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeContabilidadToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Accounting notes use tag INC.
        frmDocsRec = FormularioAbierto("INC")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "INC"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Nota de Contabilidad"
            End With
        End If
    End Sub

    Private Sub NotasCreditoCostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasCreditoCostoToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Cost credit notes use tag ICF.
        frmDocsRec = FormularioAbierto("ICF")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "ICF"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Notas Credito Costo"
            End With
        End If
    End Sub

    Private Sub NotasDebitoCostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDebitoCostoToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' Cost debit notes use tag IND.
        frmDocsRec = FormularioAbierto("IND")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "IND"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Notas Debito Costo"
            End With
        End If
    End Sub

    Private Sub ReclasificacionDeCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReclasificacionDeCuentasToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' This document window uses tag IRC. The separate
        ' ReclasificacionDeCuentasToolStripMenuItem1 item opens frmreclasificacioncuentas instead.
        frmDocsRec = FormularioAbierto("IRC")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "IRC"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "Reclasificacion de Cuentas"
            End With
        End If
    End Sub

    Private Sub VNRInventariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VNRInventariosToolStripMenuItem.Click
        Dim frmDocsRec As Form
        ' VNR Inventarios uses tag VNR.
        frmDocsRec = FormularioAbierto("VNR")
        If Not frmDocsRec Is Nothing Then
            frmDocsRec.Activate()
        Else
            frmDocsRec = New frmMovContabilidadniif
            With frmDocsRec
                .Tag = "VNR"
                .MdiParent = Me
                .Show()
                .Activate()
                .Text = "VNR Inventarios"
            End With
        End If
    End Sub

    Private Sub PeridoDeterioroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PeridoDeterioroToolStripMenuItem.Click
        ' The deterioration period form opens as a reused default-instance MDI child.
        Dim Forma As frmperiododeterioro = frmperiododeterioro
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub DeterioroCarteraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeterioroCarteraToolStripMenuItem.Click
        ' The Deterioro Cartera item opens frmConfigurarCausacionPresupuesto.
        Dim Forma As frmConfigurarCausacionPresupuesto = frmConfigurarCausacionPresupuesto
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub ReclasificacionDeCuentasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ReclasificacionDeCuentasToolStripMenuItem1.Click
        Dim Forma As frmreclasificacioncuentas = frmreclasificacioncuentas
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub TiposNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiposNIIFToolStripMenuItem.Click
        ' The Tipos NIIF item opens frmMarca.
        Dim Forma As frmMarca = frmMarca
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub ConceptosNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConceptosNIIFToolStripMenuItem.Click
        ' The Conceptos NIIF item opens frmSubgrupo.
        Dim Forma As frmSubgrupo = frmSubgrupo
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub RevelacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RevelacionesToolStripMenuItem.Click
        Dim Forma As frmrevelaciones = frmrevelaciones
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub RevelacionesNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RevelacionesNIIFToolStripMenuItem.Click
        ' Sets the global blnnotas and the dialog's own blnnotas before ShowDialog, so the dialog
        ' sees both when it loads.
        blnnotas = True

        frmSeleccionarrevelacion.blnnotas = True
        frmSeleccionarrevelacion.ShowDialog()
    End Sub

    Private Sub SeccionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeccionToolStripMenuItem.Click
        Dim Forma As frmseccion = frmseccion
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub PoliticasSeccionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PoliticasSeccionesToolStripMenuItem.Click
        Dim Forma As frmpoliticasniif = frmpoliticasniif
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub CalendarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalendarioToolStripMenuItem.Click
        Dim Forma As frmCalendario = frmCalendario
        Forma.MdiParent = Me
        Forma.Show()
        Forma.Activate()
    End Sub

    Private Sub EstadosFinancierosNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstadosFinancierosNIIFToolStripMenuItem.Click
        ' Opens the same dialog with the same blnnotas value as the Revelaciones NIIF item. Only
        ' the global blnestadosifinanciera distinguishes this entry from that one.
        blnestadosifinanciera = True

        frmSeleccionarrevelacion.blnnotas = True
        frmSeleccionarrevelacion.ShowDialog()
    End Sub

    Private Sub HomologacionNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HomologacionNIIFToolStripMenuItem.Click
        ' Opens frmhomologacionniif as a modal dialog.
        With frmhomologacionniif
            .ShowDialog()
        End With
    End Sub

    Private Sub CargarPlanContableNIIF1ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Crear_Plan_Contable_niif1()
    End Sub

    '----------------------------------------------------------------------------
    '   Función: Crear_Plan_Contable_niif1
    '   Objeto: Crea un plan contable partiendo de un plantilla previa guardada
    '           en la tabla contabilidad_niif_1
    '   Recibe: nada
    '   Entrega: nada
    '   Fecha Revisión: Noviembre de 2017
    '   Fecha Estándares: Diciembre 11 de 2017
    '----------------------------------------------------------------------------

    Private Sub Crear_Plan_Contable_niif1()

        ' Answering No leaves the database untouched. The working year is appended at the end of
        ' the question text.
        If MsgBox("Está Seguro(a) de Cargar un nuevo plan contable NIIF1 para el año Esto borrara el plan contable anterior " & g_intAñoTrabajo & "?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The wait cursor is set before the rebuild, which runs on the UI thread.
        Cursor.Current = Cursors.WaitCursor

        Crear_Nuevo_Plan_Contable_niif1()
    End Sub

    Private Sub Crear_Nuevo_Plan_Contable_niif1()

        ' One transaction covers every delete, copy and insert below, so the commit makes the new
        ' plan and the cleared mappings take effect together.
        g_Tran = cn.BeginTransaction()

        'Obtiene el Plan Contable Tomado del 2017
        Dim strsql As String
        Dim r As Integer
        Dim dts_ini As DataSet

        ' The staging table is emptied completely, with no year filter, before being refilled from
        ' the template.
        strsql = "DELETE FROM CONTABILIDAD_NIIF_AUX"
        SqlS.f_intSQL(strsql, cn, g_Tran)

        ' Removes every row of the working year from CONTABILIDAD_NIIF, so the new plan replaces
        ' the old one rather than merging with it.
        strsql = "DELETE FROM CONTABILIDAD_NIIF WHERE anno_con = '" & g_intAñoTrabajo & "' "
        SqlS.f_intSQL(strsql, cn, g_Tran)

        ' Copies the template rows stored under anno_con 2017 in CONTABILIDAD_NIIF_1 into the
        ' staging table, column for column.
        strsql = "INSERT INTO CONTABILIDAD_NIIF_AUX SELECT * FROM CONTABILIDAD_NIIF_1 WHERE anno_con ='2017'"

        SqlS.f_intSQL(strsql, cn, g_Tran)

        ' Relabels every staged row with the working year before the rows are copied into
        ' CONTABILIDAD_NIIF.
        strsql = "UPDATE CONTABILIDAD_NIIF_AUX SET anno_con ='" & g_intAñoTrabajo & "'"
        SqlS.f_intSQL(strsql, cn, g_Tran)

        strsql = "SELECT * FROM CONTABILIDAD_NIIF_AUX ORDER BY Cod_Cue, Cod_Ter"
        ' The staged rows are read back through the same transaction, so the uncommitted copy is
        ' visible. The order by Cod_Cue then Cod_Ter makes the inserts run in account order.
        dts_ini = SqlS.f_dsDataSet(strsql, "t", cn, g_Tran)

        With dts_ini.Tables(0)
            ' DoEvents runs once before the loop and then only at rows 50, 500 and 1000. For a
            ' 300-row plan it therefore runs twice: at the start and at row 50.
            Application.DoEvents()
            For r = 0 To dts_ini.Tables(0).Rows.Count - 1
                If r = 50 Or r = 500 Or r = 1000 Then
                    Application.DoEvents()
                End If

                ' Every value is written as a quoted literal. The two name columns get & "" before
                ' Replace doubles their apostrophes, e.g. Cuenta 'A' becomes Cuenta ''A''.
                strsql = "INSERT INTO CONTABILIDAD_NIIF(Anno_Con, Cod_Cue, Cod_Depende, Nom_Cue, Rec_Mov, Aux_Ter, Pid_Ter, Nat_Cue, Cod_Ter, Tip_Cuenta,sal_corriente,pid_costo, nom_cue_niif, niif, tradicional, Niv_Cuenta)" &
                    " VALUES('" & .Rows(r).Item("Anno_Con") & "','" & .Rows(r).Item("Cod_Cue") & "','" & .Rows(r).Item("Cod_Depende") & "'," &
                    "'" & Replace(.Rows(r).Item("Nom_Cue") & "", "'", "''") & "','" & .Rows(r).Item("REC_Mov") & "','" & .Rows(r).Item("Aux_Ter") & "','" & .Rows(r).Item("Pid_Ter") & "'," &
                    "'" & .Rows(r).Item("Nat_Cue") & "','" & .Rows(r).Item("Cod_Ter") & "','" & .Rows(r).Item("Tip_Cuenta") & "','" & .Rows(r).Item("sal_corriente") & "','" & .Rows(r).Item("pid_costo") & "','" & Replace(.Rows(r).Item("nom_cue_niif") & "", "'", "''") & "','" & .Rows(r).Item("niif") & "','" & .Rows(r).Item("tradicional") & "','" & .Rows(r).Item("Niv_Cuenta") & "')"
                SqlS.f_intSQL(strsql, cn, g_Tran)
            Next
        End With

        ' Blanks cod_ter on any row whose third-party code compares below 1, across all years in
        ' contabilidad_niif.
        strsql = "UPDATE contabilidad_niif SET cod_ter =''  WHERE cod_ter < 1 "
        SqlS.f_intSQL(strsql, cn, g_Tran)

        ' Clears the NIIF code, name and parent mapping on the working year's traditional
        ' accounts, since those values referred to the plan that was just replaced.
        strsql = "UPDATE contabilidad SET cod_cue_niif ='', nom_cue_niif ='', cod_depende_niif =''  WHERE anno_con = '" & g_intAñoTrabajo & "' "
        SqlS.f_intSQL(strsql, cn, g_Tran)

        ' Nothing is committed until this point, so an exception in any earlier statement leaves
        ' the commit unreached.
        g_Tran.Commit()

        MsgBox("El proceso terminó satisfactoriamente.", MsgBoxStyle.Information, g_strApp)

        ' Close is called on this form, Me, after the user acknowledges the message.
        Close()
    End Sub

    Private Sub CargarPlanContableNIIF2ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Same confirmation as the NIIF1 load, but the handler calls
        ' Crear_Nuevo_Plan_Contable_niif2 directly, with no separate wrapper method.
        If MsgBox("Está Seguro(a) de Cargar un nuevo plan contable NIIF2 para el año Esto borrara el plan contable anterior " & g_intAñoTrabajo & "?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Crear_Nuevo_Plan_Contable_niif2()
    End Sub
End Class
