''' <summary>
''' Registro de un comprobante contable: encabezado (número, fecha, descripción, documento) y sus líneas
''' (cuenta, cuenta NIIF, tercero, centro de costo, débito, crédito). El tipo de comprobante llega en Tag y el
''' título en g_strText. Al editar, el listado llena los campos y las líneas, y dIdEncabezado trae el encabezado.
''' Sólo guarda un comprobante cuadrado, con fecha del año de trabajo y fuera de un período cerrado.
''' Un recibo de caja (cartera) o un egreso (acreedores) abona a las cuotas pendientes del tercero que el usuario
''' digita en dgvPago; al editarlo, primero deshace sus propios abonos, como lo hace Eliminar en su listado.
''' </summary>
Public Class frmMovimientoContabilidadRegistro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Window title, set by the caller and applied in Load.
    ''' </summary>
    Friend g_strText As String
    ''' <summary>
    ''' Table suffix. It is empty for the ordinary voucher, "1" for NIIF and "_sal_ini" for initial
    ''' balances. Every header and detail query appends it.
    ''' </summary>
    Protected m_strSufijo As String = ""
    ''' <summary>
    ''' Prefix of the receivable/payable tables. While it is empty, no instalments are listed or
    ''' paid.
    ''' </summary>
    Protected m_strCartera As String = ""
    Protected pnlEncabezado As New FlowLayoutPanel
    Protected pnlLinea As New FlowLayoutPanel
    Friend txtNro As New TextBox, txtFecha As New TextBox, txtDia As New TextBox, txtAño As New TextBox
    Friend cboMes As New ComboBox
    Friend txtDes As New TextBox, txtObs As New TextBox, txtVlrDoc As New TextBox
    ''' <summary>Caja de la que se escribe num_doc (Documento, salvo en los tipos con número propio) y la del código de presupuesto de las líneas, si la hay.</summary>
    Protected m_txtNumDoc As TextBox = txtObs, m_txtPresupuesto As TextBox
    Friend WithEvents txtCodC As New TextBox
    Friend txtnomcue As New TextBox, txtcodniif As New TextBox, txtnomcueniif As New TextBox
    Friend txtcodcosto As New TextBox, txtnomcosto As New TextBox
    Friend WithEvents txtCodTer As New TextBox
    Friend txtNomTer As New TextBox, txtDeb As New TextBox, txtCre As New TextBox
    Friend WithEvents btnAgregar As New Button, btnQuitar As New Button, btnGuardar As New Button, btnCancelar As New Button
    Friend WithEvents dgv As New DataGridView
    Friend dgvPago As New DataGridView
    Friend lblDeb As New Label, lblCre As New Label, lblDif As New Label

    Public Sub New()
        pnlEncabezado.Dock = DockStyle.Top : pnlEncabezado.Height = 90
        pnlLinea.Dock = DockStyle.Top : pnlLinea.Height = 90
        Campo(pnlEncabezado, "Número", txtNro, 70)
        Campo(pnlEncabezado, "Fecha", txtFecha, 80)
        Campo(pnlEncabezado, "Día", txtDia, 30)
        Campo(pnlEncabezado, "Mes", cboMes, 100)
        Campo(pnlEncabezado, "Año", txtAño, 45)
        Campo(pnlEncabezado, "Descripción", txtDes, 250)
        Campo(pnlEncabezado, "Documento", txtObs, 90)
        Campo(pnlEncabezado, "Valor", txtVlrDoc, 100)
        ' Month names come out in the current culture, in upper case, and cboMes.Text is later
        ' matched against them.
        For m As Integer = 1 To 12
            cboMes.Items.Add(UCase(MonthName(m, False)))
        Next
        Campo(pnlLinea, "Cuenta", txtCodC, 90)
        Campo(pnlLinea, "Nombre", txtnomcue, 180)
        Campo(pnlLinea, "NIIF", txtcodniif, 90)
        Campo(pnlLinea, "Nombre NIIF", txtnomcueniif, 150)
        Campo(pnlLinea, "Tercero", txtCodTer, 80)
        Campo(pnlLinea, "Nombre tercero", txtNomTer, 150)
        Campo(pnlLinea, "C. Costo", txtcodcosto, 60)
        Campo(pnlLinea, "", txtnomcosto, 100)
        Campo(pnlLinea, "Débito", txtDeb, 90)
        Campo(pnlLinea, "Crédito", txtCre, 90)
        txtnomcue.ReadOnly = True : txtNomTer.ReadOnly = True
        btnAgregar.Text = "Agregar" : btnQuitar.Text = "Quitar" : btnGuardar.Text = "Guardar" : btnCancelar.Text = "Cancelar"
        pnlLinea.Controls.AddRange(New Control() {btnAgregar, btnQuitar})
        Dim pnlPie As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
        For Each l As Label In New Label() {lblDeb, lblCre, lblDif}
            l.Text = "0.00" : l.AutoSize = True : l.Margin = New Padding(10, 8, 10, 0)
        Next
        pnlPie.Controls.AddRange(New Control() {New Label With {.Text = "Débitos", .AutoSize = True, .Margin = New Padding(3, 8, 0, 0)}, lblDeb,
                                                New Label With {.Text = "Créditos", .AutoSize = True, .Margin = New Padding(3, 8, 0, 0)}, lblCre,
                                                New Label With {.Text = "Diferencia", .AutoSize = True, .Margin = New Padding(3, 8, 0, 0)}, lblDif,
                                                btnGuardar, btnCancelar})
        With dgv
            .Dock = DockStyle.Fill
            .AllowUserToAddRows = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            ' These names are the keys every cell lookup uses. btnAgregar fills them in this order
            ' and puts the tercero code in "nit" as well.
            For Each c As String In New String() {"item", "Codigo", "cuenta", "Codigoniif", "cuentaniif", "codigo_tercero", "nit", "tercero",
                                                  "cod_costo", "debito", "credito", "ide_detalle", "cod_tipo", "cod_concepto"}
                .Columns.Add(c, c)
            Next
        End With
        With dgvPago
            .Dock = DockStyle.Bottom : .Height = 110 : .Visible = False
            .AllowUserToAddRows = False
            For Each c As String In New String() {"descuento", "numero", "cuota_pago", "valor_actual", "abono_pago", "ide_cxc", "codigo_tercero_pago", "cuenta_pago"}
                .Columns.Add(c, c)
                ' Only abono_pago can be typed into. The other columns describe the pending
                ' instalment.
                .Columns(c).ReadOnly = c <> "abono_pago"
            Next
        End With
        ' The Fill grid is added first so the panels docked at top and bottom are laid out before
        ' it.
        Controls.Add(dgv)
        Controls.Add(dgvPago)
        Controls.Add(pnlLinea)
        Controls.Add(pnlEncabezado)
        Controls.Add(pnlPie)
        ClientSize = New Size(900, 520)
        StartPosition = FormStartPosition.CenterScreen
        ' Enter adds the current line.
        AcceptButton = btnAgregar
        CancelButton = btnCancelar
    End Sub

    Protected Shared Sub Campo(ByVal pnl As FlowLayoutPanel, ByVal Titulo As String, ByVal ctl As Control, ByVal Ancho As Integer)
        ' Stacks a caption above the control, then adds the pair to the given panel.
        Dim p As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False}
        p.Controls.Add(New Label With {.Text = Titulo, .AutoSize = True})
        ctl.Width = Ancho
        p.Controls.Add(ctl)
        pnl.Controls.Add(p)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = g_strText
        ' Set in Load because Tag is assigned after construction. The egreso form sets
        ' con_acreedor in its constructor instead.
        If Convert.ToString(Tag) = RECIBO_CAJA Then m_strCartera = "con_cartera"
        If g_blnEditando Then
            ' When editing, the list has already filled the lines, so only the pending instalments
            ' are rebuilt, once per line. The number and date are kept.
            For Each r As DataGridViewRow In dgv.Rows
                BuscarCuotas(r)
            Next
            Exit Sub
        End If
        txtNro.Text = f_strSiguienteNumero(Convert.ToString(Tag))
        ' Today's date if it falls in the working year. Otherwise 1 January of the working year.
        Dim dtmFecha As Date = IIf(Today.Year = g_intAñoActual, Today, New Date(g_intAñoActual, 1, 1))
        txtFecha.Text = Format(dtmFecha, "dd/MM/yyyy")
        txtDia.Text = dtmFecha.Day
        cboMes.Text = UCase(MonthName(dtmFecha.Month, False))
        txtAño.Text = dtmFecha.Year
        ' Zero marks a new voucher. btnGuardar computes its id when saving.
        dIdEncabezado = 0
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>Consecutivo siguiente del tipo de comprobante en el año de trabajo.</summary>
    Private Function f_strSiguienteNumero(ByVal TipoComprobante As String) As String
        ' Numbers count per voucher type and year in the suffixed header table, so the largest
        ' number used plus one is returned, e.g. 57 gives "58".
        Dim dt As DataTable = f_dtConsulta("SELECT MAX(num_enc) AS num FROM con_encabezado_movimiento" & m_strSufijo &
                                           " WHERE cod_tmc = @p0 AND YEAR(fec_enc) = @p1", TipoComprobante, g_intAñoActual)
        Return CStr(pg.f_Val(dt.Rows(0)("num")) + 1)
    End Function

    Private Sub txtCodC_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodC.Leave
        If txtCodC.TextLength = 0 Then Exit Sub
        Dim dt As DataTable = f_dtConsulta("SELECT * FROM contabilidad WHERE cod_cue = @p0 AND anno_con = @p1", txtCodC.Text.Trim, g_intAñoActual)
        If dt.Rows.Count = 0 Then
            txtnomcue.Text = ""
            Exit Sub
        End If
        txtnomcue.Text = pg.f_strNulo(dt.Rows(0)("nom_cue"))
        ' A NIIF account the user already typed is kept. Only an empty box takes the account's
        ' default NIIF mapping.
        If txtcodniif.TextLength = 0 Then
            txtcodniif.Text = pg.f_strNulo(dt.Rows(0)("cod_cue_niif"))
            txtnomcueniif.Text = pg.f_strNulo(dt.Rows(0)("nom_cue_niif"))
        End If
    End Sub

    Private Sub txtCodTer_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCodTer.Leave
        If txtCodTer.TextLength = 0 Then txtNomTer.Text = "" : Exit Sub
        Dim dt As DataTable = f_dtConsulta("SELECT * FROM tercero WHERE cod_ter = @p0", txtCodTer.Text.Trim)
        txtNomTer.Text = If(dt.Rows.Count = 0, "", pg.f_strNulo(dt.Rows(0)("nom_ter")))
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregar.Click
        ' Both lookups run again because Enter through AcceptButton does not fire Leave on the box
        ' being typed in.
        txtCodC_Leave(Nothing, Nothing)
        txtCodTer_Leave(Nothing, Nothing)
        Dim dblDeb As Double = pg.f_Val(txtDeb.Text), dblCre As Double = pg.f_Val(txtCre.Text)
        If txtnomcue.TextLength = 0 Then
            MsgBox("La cuenta no existe en el plan contable del año de trabajo.", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus()
        ElseIf f_dtConsulta("SELECT * FROM contabilidad WHERE cod_cue = @p0 AND anno_con = @p1 AND rec_mov = 'S'", txtCodC.Text.Trim, g_intAñoActual).Rows.Count = 0 Then
            MsgBox("La cuenta no es auxiliar: no recibe movimiento.", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus()
        ElseIf txtCodTer.TextLength > 0 And txtNomTer.TextLength = 0 Then
            MsgBox("El tercero no existe.", MsgBoxStyle.Information, g_strApp)
            txtCodTer.Focus()
        ElseIf (dblDeb = 0) = (dblCre = 0) Or dblDeb < 0 Or dblCre < 0 Then
            MsgBox("Digite un valor débito o un valor crédito.", MsgBoxStyle.Information, g_strApp)
            txtDeb.Focus()
        Else
            ' The values follow the column order. ide_detalle, cod_tipo and cod_concepto start
            ' empty, and any column a derived form adds stays empty.
            dgv.Rows.Add(dgv.RowCount + 1, txtCodC.Text.Trim, txtnomcue.Text, txtcodniif.Text.Trim, txtnomcueniif.Text, txtCodTer.Text.Trim, txtCodTer.Text.Trim,
                         txtNomTer.Text, txtcodcosto.Text.Trim, dblDeb, dblCre, "", "", "")
            BuscarCuotas(dgv.Rows(dgv.RowCount - 1))
            CalcularTotales()
            ' The tercero and cost center are kept for the next line.
            For Each t As TextBox In New TextBox() {txtCodC, txtnomcue, txtcodniif, txtnomcueniif, txtDeb, txtCre}
                t.Text = ""
            Next
            txtCodC.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cuotas pendientes del tercero de una línea crédito de un recibo (cartera) o débito de un egreso (acreedores), en la
    ''' cuenta de la línea, una vez por tercero y cuenta, para digitar en abono_pago lo que se paga de cada una. Al editar,
    ''' las cuotas que este comprobante pagó se listan con su saldo antes del pago y con lo abonado.
    ''' </summary>
    Private Sub BuscarCuotas(ByVal r As DataGridViewRow)
        Dim strTer As String = pg.f_strNulo(r.Cells("codigo_tercero").Value), strCue As String = pg.f_strNulo(r.Cells("Codigo").Value)
        ' Receipts look at credit lines and egresos at debit lines. Lines without a tercero, or
        ' forms without cartera, are skipped.
        If m_strCartera = "" Or strTer = "" Or pg.f_Val(r.Cells(IIf(m_strCartera = "con_cartera", "credito", "debito")).Value) = 0 Then Exit Sub
        ' Each tercero and account pair is listed once, however many lines repeat it.
        If dgvPago.Rows.Cast(Of DataGridViewRow)().Any(Function(p) p.Cells("codigo_tercero_pago").Value = strTer And p.Cells("cuenta_pago").Value = strCue) Then Exit Sub
        For Each c As DataRow In f_dtConsulta("SELECT * FROM view_" & m_strCartera & "_encabezado_detalle WHERE cod_cuenta = @p0 AND cod_ter = @p1 ORDER BY num_encabezado, num_cuota", strCue, strTer).Rows
            ' When editing, the abono recorded for this same type and number is added back, so the
            ' balance shown is the one before this payment. For example, a 1000 instalment with
            ' 400 paid here shows 1000 with 400 in abono_pago. Fully paid instalments of other
            ' vouchers are left out.
            Dim dblPropio As Double = IIf(g_blnEditando And pg.f_strNulo(c("tip_movimiento")) = Convert.ToString(Tag) And pg.f_strNulo(c("num_movimiento")) = txtNro.Text, pg.f_Val(c("vlr_abono")), 0)
            Dim dblSaldo As Double = pg.f_Val(c("vlr_cuota")) - pg.f_Val(c("vlr_abono")) + dblPropio
            If dblSaldo <> 0 Then dgvPago.Rows.Add(c("cod_tmc"), c("num_encabezado"), c("num_cuota"), dblSaldo, IIf(dblPropio = 0, "", dblPropio), c("ide_encabezado"), strTer, strCue)
        Next
        ' The payments grid is visible only while there are instalments to pay.
        dgvPago.Visible = dgvPago.RowCount > 0
    End Sub

    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuitar.Click
        If dgv.CurrentRow Is Nothing Then Exit Sub
        dgv.Rows.RemoveAt(dgv.CurrentRow.Index)
        ' Renumbers the items so they stay 1..n after a removal.
        For i As Integer = 0 To dgv.RowCount - 1
            dgv.Rows(i).Cells("item").Value = i + 1
        Next
        CalcularTotales()
    End Sub

    Private Sub CalcularTotales()
        Dim dblDeb As Double, dblCre As Double
        For Each r As DataGridViewRow In dgv.Rows
            dblDeb += pg.f_Val(r.Cells("debito").Value)
            dblCre += pg.f_Val(r.Cells("credito").Value)
        Next
        ' btnGuardar reads the totals back from these labels, which is why it recalculates them
        ' first.
        lblDeb.Text = Format(dblDeb, "N2")
        lblCre.Text = Format(dblCre, "N2")
        lblDif.Text = Format(dblDeb - dblCre, "N2")
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        CalcularTotales()
        If Not IsDate(txtFecha.Text) Then
            MsgBox("Digite una fecha válida.", MsgBoxStyle.Information, g_strApp)
            txtFecha.Focus() : Exit Sub
        ElseIf Year(CDate(txtFecha.Text)) <> g_intAñoActual Then
            MsgBox("La fecha debe corresponder al año de trabajo " & g_intAñoActual & ".", MsgBoxStyle.Information, g_strApp)
            txtFecha.Focus() : Exit Sub
        ElseIf txtDes.TextLength = 0 Then
            MsgBox("Digite la descripción del comprobante.", MsgBoxStyle.Information, g_strApp)
            txtDes.Focus() : Exit Sub
        ElseIf dgv.RowCount < 2 Then
            MsgBox("El comprobante debe tener por lo menos dos líneas.", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus() : Exit Sub
        ElseIf pg.f_Val(lblDif.Text) <> 0 Then
            MsgBox("El comprobante no está cuadrado: los débitos y los créditos difieren en " & lblDif.Text & ".", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus() : Exit Sub
        ElseIf Not Procedimientos.f_dblPeriodoCerrado(txtFecha.Text, "") Then
            Exit Sub
        End If
        Try
            ' Header, lines and abonos are written in one transaction that is committed only at
            ' the end.
            g_Tran = cn.BeginTransaction()
            Dim dtmFecha As Date = CDate(txtFecha.Text)
            Dim lngId As Long = dIdEncabezado
            If g_blnEditando Then
                ' Editing keeps the header id, updates it and deletes all its lines so they can be
                ' written again.
                EjecutarSQL("UPDATE con_encabezado_movimiento" & m_strSufijo & " SET fec_enc = @p0, des_enc = @p1, num_doc = @p2, vlr_doc = @p3, " &
                            "deb_enc = @p4, cre_enc = @p5, obs_enc = @p7 WHERE id_enc = @p6", dtmFecha, txtDes.Text, m_txtNumDoc.Text, pg.f_Val(txtVlrDoc.Text),
                            pg.f_Val(lblDeb.Text), pg.f_Val(lblCre.Text), lngId, txtObs.Text)
                EjecutarSQL("DELETE FROM con_detalle_movimiento" & m_strSufijo & " WHERE id_enc = @p0", lngId)
                ' Undoes the abonos this voucher's type and number made earlier. The loop over
                ' dgvPago below writes them again.
                If m_strCartera <> "" Then EjecutarSQL("UPDATE " & m_strCartera & "_detalle SET vlr_abono = 0, tip_movimiento = '', num_movimiento = '', des_detalle = '' " &
                                                       "WHERE num_movimiento = @p0 AND tip_movimiento = @p1", txtNro.Text, Convert.ToString(Tag))
            Else
                ' A new header takes the largest id plus one. The number is fetched again here, so
                ' vouchers saved while the form was open are counted.
                lngId = pg.f_Val(f_dtConsulta("SELECT MAX(id_enc) AS id FROM con_encabezado_movimiento" & m_strSufijo).Rows(0)("id")) + 1
                txtNro.Text = f_strSiguienteNumero(Convert.ToString(Tag))
                EjecutarSQL("INSERT INTO con_encabezado_movimiento" & m_strSufijo & " (id_enc, num_enc, cod_tmc, fec_enc, des_enc, num_doc, vlr_doc, " &
                            "deb_enc, cre_enc, obs_enc) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", lngId, txtNro.Text,
                            Convert.ToString(Tag), dtmFecha, txtDes.Text, m_txtNumDoc.Text, pg.f_Val(txtVlrDoc.Text), pg.f_Val(lblDeb.Text),
                            pg.f_Val(lblCre.Text), txtObs.Text)
                ' Stores the number just used as the last one for this type and year.
                EjecutarSQL("UPDATE con_tipo_movimiento SET con_tmc = @p0 WHERE cod_tmc = @p1 AND anno = @p2", txtNro.Text, Convert.ToString(Tag), g_intAñoActual)
            End If
            ' Detail ids continue from the largest existing id, one for each line.
            Dim lngDet As Long = pg.f_Val(f_dtConsulta("SELECT MAX(ide_det) AS id FROM con_detalle_movimiento" & m_strSufijo).Rows(0)("id"))
            For Each r As DataGridViewRow In dgv.Rows
                lngDet += 1
                ' Each line takes the header description as des_det. bas_gra comes from the base
                ' column only where a form adds it. cod_pre comes from the budget box, or is null
                ' when there is none.
                EjecutarSQL("INSERT INTO con_detalle_movimiento" & m_strSufijo & " (ide_det, id_enc, cod_ter, item, cod_cue, nom_cue, cod_cue_niif, " &
                            "nom_cue_niif, des_det, cod_centro_costo, deb_det, cre_det, cod_tmc, bas_gra, cod_pre) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14)",
                            lngDet, lngId, pg.f_strNulo(r.Cells("codigo_tercero").Value), r.Cells("item").Value, pg.f_strNulo(r.Cells("Codigo").Value),
                            pg.f_strNulo(r.Cells("cuenta").Value), pg.f_strNulo(r.Cells("Codigoniif").Value), pg.f_strNulo(r.Cells("cuentaniif").Value),
                            txtDes.Text, pg.f_strNulo(r.Cells("cod_costo").Value), pg.f_Val(r.Cells("debito").Value), pg.f_Val(r.Cells("credito").Value),
                            Convert.ToString(Tag), If(dgv.Columns.Contains("base"), pg.f_Val(r.Cells("base").Value), 0),
                            If(m_txtPresupuesto Is Nothing, CObj(DBNull.Value), m_txtPresupuesto.Text))
            Next
            For Each r As DataGridViewRow In dgvPago.Rows
                ' Only positive abonos are written. They are added onto vlr_abono, and the
                ' instalment is stamped with this voucher's type, number and description.
                If pg.f_Val(Convert.ToString(r.Cells("abono_pago").Value)) > 0 Then EjecutarSQL("UPDATE " & m_strCartera & "_detalle SET fec_abono = @p0, vlr_abono = vlr_abono + @p1, tip_movimiento = @p2, num_movimiento = @p3, " &
                            "des_detalle = @p4 WHERE ide_encabezado = @p5 AND num_cuota = @p6 AND cod_tercero = @p7 AND cod_cuenta = @p8", dtmFecha, pg.f_Val(Convert.ToString(r.Cells("abono_pago").Value)),
                            Convert.ToString(Tag), txtNro.Text, txtDes.Text, r.Cells("ide_cxc").Value, r.Cells("cuota_pago").Value, r.Cells("codigo_tercero_pago").Value,
                            r.Cells("cuenta_pago").Value)
            Next
            g_Tran.Commit()
            ' Publishes the saved id before closing with OK.
            dIdEncabezado = lngId
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' Any error rolls back every write and leaves the form open for a retry.
            SqlS.DeshacerTransaccion(g_Tran)
            MsgBox(ex.Message, MsgBoxStyle.Critical, g_strApp)
        End Try
    End Sub
End Class

''' <summary>Comprobantes NIIF: las mismas líneas sobre con_encabezado_movimiento1 y con_detalle_movimiento1.</summary>
Public Class frmMovimientoContabilidadRegistroniif
    Inherits frmMovimientoContabilidadRegistro
    Public Sub New()
        ' NIIF vouchers use the tables ending in "1".
        m_strSufijo = "1"
    End Sub
End Class

Public Class frmMovimientoContabilidadEgresoRegistro
    Inherits frmMovimientoContabilidadRegistro
    Friend txtNroDoc As New TextBox, txtCodigoPresupuesto As New TextBox
    Public Sub New()
        ' Egresos pay supplier instalments. num_doc comes from the Nro. Documento box, cod_pre
        ' from the budget box, and lines gain a base column.
        m_strCartera = "con_acreedor"
        m_txtNumDoc = txtNroDoc : m_txtPresupuesto = txtCodigoPresupuesto
        Campo(pnlEncabezado, "Nro. Documento", txtNroDoc, 90)
        Campo(pnlEncabezado, "Presupuesto", txtCodigoPresupuesto, 90)
        dgv.Columns.Add("base", "base")
    End Sub
End Class

Public Class frmMovimientoContabilidadFacturaRegistro
    Inherits frmMovimientoContabilidadRegistro
    Friend txtNumDocumento As New TextBox
    Public Sub New()
        ' num_doc comes from the Factura box, while obs_enc still comes from Documento.
        m_txtNumDoc = txtNumDocumento
        Campo(pnlEncabezado, "Factura", txtNumDocumento, 90)
    End Sub
End Class

Public Class frmMovimientoContabilidadDiarioRegistro
    Inherits frmMovimientoContabilidadRegistro
    ''' <summary>
    ''' txtDetalle is the same box as txtDes. Lines gain a descripcion_detalle column that
    ''' btnAgregar leaves empty.
    ''' </summary>
    Friend txtDetalle As TextBox = txtDes, txtCodigoContable As New TextBox
    Public Sub New()
        dgv.Columns.Add("descripcion_detalle", "descripcion_detalle")
        Campo(pnlLinea, "Código contable", txtCodigoContable, 90)
    End Sub
End Class

Public Class frmMovimientoContabilidadSaldoInicialRegistro
    Inherits frmMovimientoContabilidadRegistro
    Friend txtcuenta As New TextBox
    Public Sub New()
        ' Initial-balance vouchers use the _sal_ini tables.
        m_strSufijo = "_sal_ini"
        Campo(pnlLinea, "Cuenta", txtcuenta, 90)
    End Sub
End Class

Public Class frmMovimientopresupuestoSaldoInicialRegistro
    Inherits frmMovimientoContabilidadRegistro
    Public Sub New()
        ' Uses the same _sal_ini tables as the accounting initial balances.
        m_strSufijo = "_sal_ini"
    End Sub
End Class
