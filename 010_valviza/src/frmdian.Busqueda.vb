' Lists the working year's electronic invoices and accounting documents in three grids and lets
' the user send an invoice for signing or fetch its PDF from a grid cell. The constructor fills
' the period combo and calls Buscar. Buscar runs three queries with the same name or number
' prefix: non-EPOS invoices go to dgvDatos, EPOS invoices to dgvpos, and DSP movement headers to
' dgvdocs. All grids share m_intRow and m_strCol, and Modificar and Eliminar read m_intRow against
' dgvDatos. m_strSQL keeps the last query Buscar ran, and Imprimir reuses it. The file also holds
' a check-digit routine and two helpers that read CUNE or UUID values from a downloaded XML.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Xml
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json.Linq
Imports System.Xml.Serialization
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math

Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With True it builds the buttons with fixed names; with False it finds them by those same
    ''' names and disposes them, so the two branches must keep matching names. Under On Error Resume
    ''' Next, a missing image or an item already disposed does not stop the rest. After the True
    ''' branch, the tsb field is left holding the last button built ("tsbCerrar"), not "tsbBuscar".
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With mdlVariable.ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = frmImg.img.Images("buscar")
                ' The Buscar button's checked state mirrors whether the search group is shown;
                ' frmdian_Resize reads tsb.Checked to choose the layout.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = frmImg.img.Images("buscar")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    ''' <summary>
    ''' Centers the search group at the top and hides it, then shows it again only when tsb is
    ''' checked. In that case dgvDatos starts 4 pixels below the group. Example: a client area of
    ''' 800x600 with a group of 300x100 puts the group at left 250 and the grid at top 104 with
    ''' height 496.
    ''' </summary>
    Private Sub frmdian_Resize(ByVal sender As Object,
            ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            ' The division gives a Double that is converted when it is assigned to Left, so odd
            ' widths are rounded.
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With
        If Not tsb.Checked Then
            With dgvDatos
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvDatos
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Each of the three blocks clears its grid, builds a WHERE clause from the selected radio
    ''' button (a name or number prefix match), limits the rows to g_intAñoTrabajo, runs the query
    ''' and copies selected columns into the grid cells by name. It then colors each row by a status
    ''' cell: green for "S" and red for any other value. Under On Error GoTo L0, an error in one
    ''' block skips the blocks after it, and L0 also runs after a normal finish.
    ''' </summary>
    Private Sub Buscar()
        On Error GoTo L0
        Dim dtb As DataTable
        Dim intI As Integer
        Dim strSQL As String
        Dim intTx As Integer
        ' Setting RowCount to 0 removes the rows from the previous search so each call shows only
        ' fresh results.
        If dgvDatos.RowCount > 0 Then dgvDatos.RowCount = 0
        ' DISTINCT merges rows that are repeated in the view, so each invoice appears once per
        ' distinct combination of the selected columns.
        strSQL = "SELECT DISTINCT nom_cliente, fec_factura, num_factura, enviodian, archivodian FROM view_alm_factura "
        If rbtBuscar_0.Checked Then strSQL &= "WHERE nom_cliente LIKE '" & txtNombre.Text.Replace("'", "''") & "%'" Else If rbtBuscar_1.Checked Then strSQL &= "WHERE num_factura LIKE '" & txtCodigo.Text.Replace("'", "''") & "%'"
        ' The text filter and this condition are joined with AND; the EPOS filter splits the
        ' view's invoices between dgvDatos (here) and dgvpos (below).
        strSQL &= " AND YEAR(fec_factura) = '" & g_intAñoTrabajo & "'AND archivodian NOT LIKE '%EPOS%'"
        Cursor.Current = Cursors.WaitCursor
        ' m_strSQL is overwritten by each block; after Buscar finishes it holds the documents
        ' query, which Imprimir sends to the report.
        m_strSQL = strSQL
        m_strSQL &= " ORDER BY num_factura, nom_cliente"
        dtb = SqlS.f_dtDataTable(m_strSQL, g_strConexion)
        If dtb.Rows.Count <> 0 Then
            For intI = 0 To dtb.Rows.Count - 1
                dgvDatos.Rows.Add()
                With dgvDatos.Rows(dgvDatos.RowCount - 1)
                    .Cells("num_factura").Value = dtb.Rows(intI).Item("num_factura")
                    .Cells("archivodian").Value = dtb.Rows(intI).Item("archivodian")
                    .Cells("nom_cliente").Value = dtb.Rows(intI).Item("nom_cliente")
                    .Cells("enviodian").Value = dtb.Rows(intI).Item("enviodian")
                End With
            Next
        End If
        Cursor.Current = Cursors.Arrow
        For intTx = 0 To dgvDatos.Rows.Count - 1
            ' An enviodian of "N" is also what dgvDatos_CellClick requires before it offers to
            ' send the invoice for signing.
            Select Case CStr(dgvDatos.Rows(intTx).Cells("enviodian").Value)
                Case "S"
                    dgvDatos.Rows(intTx).DefaultCellStyle.BackColor = Color.Green
                Case Else
                    dgvDatos.Rows(intTx).DefaultCellStyle.BackColor = Color.Red
            End Select
        Next
        'Cargar grid pos'
        If dgvpos.RowCount > 0 Then dgvpos.RowCount = 0
        strSQL = "SELECT DISTINCT nom_cliente, fec_factura, num_factura, enviodian, archivodian FROM view_alm_factura "
        If rbtBuscar_0.Checked Then strSQL &= "WHERE nom_cliente LIKE '" & txtNombre.Text.Replace("'", "''") & "%'" Else If rbtBuscar_1.Checked Then strSQL &= "WHERE num_factura LIKE '" & txtCodigo.Text.Replace("'", "''") & "%'"
        ' This condition is the opposite of the first block's NOT LIKE, so an invoice row from the
        ' view lands in at most one of the two invoice grids.
        strSQL &= " AND YEAR(fec_factura) = '" & g_intAñoTrabajo & "'AND archivodian LIKE '%EPOS%'"
        Cursor.Current = Cursors.WaitCursor
        m_strSQL = strSQL
        m_strSQL &= " ORDER BY num_factura, nom_cliente"
        dtb = SqlS.f_dtDataTable(m_strSQL, g_strConexion)
        If dtb.Rows.Count <> 0 Then
            For intI = 0 To dtb.Rows.Count - 1
                dgvpos.Rows.Add()
                With dgvpos.Rows(dgvpos.RowCount - 1)
                    .Cells("num_facturap").Value = dtb.Rows(intI).Item("num_factura")
                    .Cells("archivodianp").Value = dtb.Rows(intI).Item("archivodian")
                    .Cells("nom_clientep").Value = dtb.Rows(intI).Item("nom_cliente")
                    .Cells("enviodianp").Value = dtb.Rows(intI).Item("enviodian")
                End With
            Next
        End If
        Cursor.Current = Cursors.Arrow
        For intTx = 0 To dgvpos.Rows.Count - 1
            Select Case CStr(dgvpos.Rows(intTx).Cells("enviodianp").Value)
                Case "S"
                    dgvpos.Rows(intTx).DefaultCellStyle.BackColor = Color.Green
                Case Else
                    dgvpos.Rows(intTx).DefaultCellStyle.BackColor = Color.Red
            End Select
        Next
        'Cargar grid documentos'
        If dgvdocs.RowCount > 0 Then dgvdocs.RowCount = 0
        ' Accounting movement headers are searched on des_enc and num_enc in place of the customer
        ' name and invoice number, and are kept only when num_orden_egreso contains "DSP".
        strSQL = "SELECT DISTINCT num_enc, fec_enc, des_enc, vlr_doc, cod_ter, num_orden_egreso, num_orden_ingreso, cargo_elabora FROM dbo.CON_ENCABEZADO_MOVIMIENTO "
        If rbtBuscar_0.Checked Then strSQL &= "WHERE des_enc LIKE '" & txtNombre.Text.Replace("'", "''") & "%'" Else If rbtBuscar_1.Checked Then strSQL &= "WHERE num_enc LIKE '" & txtCodigo.Text.Replace("'", "''") & "%'"
        strSQL &= " AND YEAR(fec_enc) = '" & g_intAñoTrabajo & "'AND num_orden_egreso LIKE '%DSP%'"
        Cursor.Current = Cursors.WaitCursor
        m_strSQL = strSQL
        m_strSQL &= " ORDER BY num_enc, des_enc"
        dtb = SqlS.f_dtDataTable(m_strSQL, g_strConexion)
        If dtb.Rows.Count <> 0 Then
            For intI = 0 To dtb.Rows.Count - 1
                dgvdocs.Rows.Add()
                With dgvdocs.Rows(dgvdocs.RowCount - 1)
                    .Cells("num_enc").Value = dtb.Rows(intI).Item("num_enc")
                    .Cells("vlr_doc").Value = dtb.Rows(intI).Item("vlr_doc")
                    .Cells("des_enc").Value = dtb.Rows(intI).Item("des_enc")
                    .Cells("cod_ter").Value = dtb.Rows(intI).Item("cod_ter")
                    .Cells("num_orden_ingreso").Value = dtb.Rows(intI).Item("num_orden_ingreso")
                    .Cells("cargo_elabora").Value = dtb.Rows(intI).Item("cargo_elabora")
                End With
            Next
        End If
        Cursor.Current = Cursors.Arrow
        For intTx = 0 To dgvdocs.Rows.Count - 1
            ' For documents, the green/red status comes from num_orden_ingreso being "S".
            Select Case CStr(dgvdocs.Rows(intTx).Cells("num_orden_ingreso").Value)
                Case "S"
                    dgvdocs.Rows(intTx).DefaultCellStyle.BackColor = Color.Green
                Case Else
                    dgvdocs.Rows(intTx).DefaultCellStyle.BackColor = Color.Red
            End Select
        Next intTx
L0:
        pg.f_blnError()
    End Sub
    Friend Sub btnBuscar_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles btnBuscar.Click
        Buscar()
    End Sub
    ''' <summary>
    ''' Each text box is toggled by its own radio button, so the box for the criterion not in use
    ''' follows that button's unchecked state.
    ''' </summary>
    Private Sub ActivarObjetos()
        pg.ActDes(txtNombre, rbtBuscar_0.Checked, , "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtBuscar_1.Checked, , "Vacio", "Vacio")
    End Sub
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged,
            rbtBuscar_1.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub frmdian_Shown(ByVal sender As Object,
            ByVal e As System.EventArgs) Handles Me.Shown
        ' Maximizing in Shown, not in the constructor, applies after the form is first displayed;
        ' m_blnMostrado records that this has happened.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Toggles the search group, then points tsb back at "tsbBuscar" before calling the resize
        ' handler, because that handler decides the layout from tsb.Checked.
        grp.Visible = Not grp.Visible
        tsb = mdlVariable.ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frmdian_Resize(Me, New System.EventArgs)
        txtNombre.Focus()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub frmdian_FormClosed(ByVal sender As Object,
            ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        mdlVariable.ts.Visible = False
        Me.Dispose()
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysfacturacion.Close()
    End Sub
    Private Sub rbtBuscar_0_CheckedChanged(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged
        ActivarObjetos()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Only payroll periods whose start date falls in the working year are loaded. Each item
        ' shows "start - end" as formatted dates and carries ide_periodo as its value.
        Dim dtbPeriodo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE YEAR(per_desde)='" & CStr(g_intAñoTrabajo) & "'", g_strConexion)
        For intI As Integer = 0 To dtbPeriodo.Rows.Count - 1
            cboPeriodo.Items.Add(New ItemData(Format(dtbPeriodo.Rows(intI).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtbPeriodo.Rows(intI).Item("per_hasta"), "dd - MMM - yyyy"), CStr(dtbPeriodo.Rows(intI).Item("ide_periodo"))))
        Next
        ' The grids are filled before the form is first shown, using whatever radio button and
        ' text values the designer set.
        Buscar()
    End Sub
    Private Sub dgvDatos_CellClick(ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellClick
        ' A header click (row -1) is on no row; a cell click works on its own row, not on the one last
        ' entered in another grid.
        If e.RowIndex < 0 Then Exit Sub
        ' m_intRow is shared with the other grids' handlers and is overwritten here so the actions
        ' below read this grid's clicked row.
        m_intRow = e.RowIndex
        With dgvDatos
            ' The column index is compared against the named button columns. Clicks on any other
            ' column do nothing.
            If e.ColumnIndex = .Columns("firmar").Index Then
                'Firmar factura'
                If .Rows(m_intRow).Cells("enviodian").Value = "N" Then
                    ' The invoice's file path and number are passed as they are to Mainfacturae
                    ' (signing) or bajarpdf (PDF).
                    Dim ruta As String = .Rows(m_intRow).Cells("archivodian").Value
                    Dim documento As String = .Rows(m_intRow).Cells("num_factura").Value
                    If MsgBox("Desea enviar la factura para la firma dian?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        Mainfacturae(ruta, documento)
                    End If
                End If
            ElseIf e.ColumnIndex = .Columns("pdf").Index Then
                'bajar PDF'
                Dim ruta As String = .Rows(m_intRow).Cells("archivodian").Value
                Dim documento As String = .Rows(m_intRow).Cells("num_factura").Value
                bajarpdf(ruta, documento)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Weights the digits from the rightmost digit with the values in primos, sums them and takes
    ''' the remainder modulo 11. A remainder of 0 or 1 is returned as is; any other remainder r
    ''' gives 11 - r. Example: "12" gives 2*3 + 1*7 = 13, 13 mod 11 = 2, result 9.
    ''' </summary>
    Function CalcularDigitoVerificacion(ByVal numero As String) As Integer
        ' Non-numeric input raises an ArgumentException instead of returning a value.
        If Not IsNumeric(numero) Then Throw New ArgumentException("El número ingresado debe ser numérico.")
        Dim primos() As Integer = {3, 7, 13, 17, 19, 23, 29, 37, 41, 43, 47, 53, 59, 67, 71}
        Dim suma As Long = 0, residuo As Integer
        For i As Integer = 0 To numero.Length - 1
            suma += CInt(numero(numero.Length - i - 1).ToString) * primos(i)
        Next
        residuo = suma Mod 11
        If residuo = 0 Or residuo = 1 Then Return residuo Else Return 11 - residuo
    End Function
    ''' <summary>
    ''' Downloads the XML synchronously by blocking on .Result, then returns the CUNE attribute of
    ''' the first element whose local name is InformacionGeneral, in any namespace. On any failure
    ''' it returns a Spanish message string through the same return value, so callers get either the
    ''' CUNE or that message text and must tell them apart by content.
    ''' </summary>
    Public Function GetCUNEFromXML(url As String) As String
        Try
            ' Descargar el XML
            Using client As New HttpClient()
                Dim xmlContent As String = client.GetStringAsync(url).Result
                ' Parsear el XML
                Dim xmlDoc As XDocument = XDocument.Parse(xmlContent)
                ' Buscar el nodo <InformacionGeneral>
                Dim informacionGeneral = xmlDoc.Descendants().FirstOrDefault(Function(el) el.Name.LocalName = "InformacionGeneral")
                ' Verificar si el nodo fue encontrado
                If informacionGeneral IsNot Nothing Then
                    ' Obtener el atributo CUNE
                    Dim cune As String = informacionGeneral.Attribute("CUNE")?.Value
                    ' Verificar si el atributo fue encontrado
                    If Not String.IsNullOrEmpty(cune) Then
                        Return cune
                    Else
                        Return "El atributo CUNE no fue encontrado."
                    End If
                Else
                    Return "Nodo InformacionGeneral no encontrado."
                End If
            End Using
        Catch ex As Exception
            Return "Error al procesar el XML: " & ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Unlike GetCUNEFromXML, this one matches UUID only in the UBL CommonBasicComponents
    ''' namespace, so a UUID element in another or no namespace is not found. The first match in
    ''' document order is returned, and errors come back as message text in place of the value.
    ''' </summary>
    Public Function GetUUIDFromXML(url As String) As String
        Try
            ' Descargar el XML
            Using client As New HttpClient()
                Dim xmlContent As String = client.GetStringAsync(url).Result
                ' Parsear el XML
                Dim xmlDoc As XDocument = XDocument.Parse(xmlContent)
                ' Definir el namespace del XML
                Dim ns As XNamespace = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
                ' Buscar el nodo UUID
                Dim uuidElement = xmlDoc.Descendants(ns + "UUID").FirstOrDefault()
                ' Verificar si el nodo fue encontrado
                If uuidElement IsNot Nothing Then
                    Return uuidElement.Value
                Else
                    Return "Nodo UUID no encontrado."
                End If
            End Using
        Catch ex As Exception
            Return "Error al procesar el XML: " & ex.Message
        End Try
    End Function


    Private Sub dgvDatos_RowEnter(ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.RowEnter
        ' Entering a row in any of the three grids sets the same m_intRow, so the last grid
        ' entered decides which index Modificar and Eliminar use on dgvDatos.
        m_intRow = e.RowIndex
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        ' Returns True unconditionally, so any check that relies on it always passes.
        Return True
    End Function
    Private Sub tsmNuevo_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Clearing g_blnEditando before opening the dialog marks the registration form as creating
        ' a record; Modificar sets it to True instead.
        g_blnEditando = False
        With frmmesasregistro
            .ShowDialog()
        End With
    End Sub
    Private Sub dgvDatos_CurrentCellDirtyStateChanged(ByVal sender As Object,
            ByVal e As System.EventArgs) Handles dgvDatos.CurrentCellDirtyStateChanged
        On Error Resume Next
        ' Committing as soon as the cell is dirty applies the new value at once, so value-change
        ' events fire without waiting for the cell to lose focus.
        If dgvDatos.IsCurrentCellDirty Then
            dgvDatos.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    Private Sub dgvDatos_CellBeginEdit(ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvDatos.CellBeginEdit
        ' m_strCol holds the name of the column being edited and is shared with the other two
        ' grids' CellBeginEdit handlers.
        m_strCol = dgvDatos.Columns(e.ColumnIndex).Name
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvDatos.RowCount = 0 Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado?. ", MsgBoxStyle.Question + MsgBoxStyle.YesNo +
                MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

        ' The delete runs inside a transaction on cn and is committed before the grid row is
        ' removed, so the grid only drops a row after the commit; a failure rolls it back at L0.
        g_Tran = cn.BeginTransaction()
        With dgvDatos
            ' The codigo value is turned into a string with & "", which maps Nothing to an empty
            ' string, and its quotes are doubled before it goes into the literal.
            SqlS.f_intSQL("DELETE FROM mesas" &
                    " WHERE codigo ='" & Replace(.Rows(m_intRow).Cells("codigo").Value & "", "'", "''") & "'",
                    cn, g_Tran)
        End With
        g_Tran.Commit()
        dgvDatos.Rows.RemoveAt(m_intRow)
L0:
        If pg.f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub Imprimir()
        On Error GoTo L0
        ' Uses the default instance of frmReporteNet, so the same report form is reused between
        ' calls.
        Dim frmReporte As frmReporteNet = frmReporteNet

        Cursor.Current = Cursors.WaitCursor
        frmReporte.Text = "Listado de ahorro interes liquidado"
        With frmReporte.g_Reporte
            ' The report file is loaded from the Reportes folder beside the executable, so a
            ' missing file makes Load fail and sends control to L0.
            .Load(My.Application.Info.DirectoryPath & "\Reportes\tercero.rpt",
            OpenReportMethod.OpenReportByDefault)
            ' The values are wrapped in single quotes so the report formula reads them as string
            ' literals.
            .DataDefinition.FormulaFields("Entidad").Text =
                    "'" & UCase(g_strNombreEntidad) & "'"
            .DataDefinition.FormulaFields("Informacion").Text =
                    "'" & UCase(g_strInformacion) & "'"
            ' The data source comes from re-running m_strSQL, so the report shows the last query
            ' Buscar stored, not the rows currently in the grids.
            .SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
        End With
        Cursor.Current = Cursors.Arrow
        frmReporte.ShowDialog()
L0:
        pg.f_blnError()
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Imprimir()
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtb As DataTable
        Dim strSQL As String
        g_blnEditando = True
        With dgvDatos
            ' The record is loaded fresh from the mesas table by the codigo of the row at
            ' m_intRow, with its quotes doubled.
            strSQL = "SELECT * FROM mesas WHERE codigo= '" &
                    Replace(.Rows(m_intRow).Cells("codigo").Value & "", "'", "''") & "'"
        End With
        Cursor.Current = Cursors.WaitCursor
        dtb = SqlS.f_dtDataTable(strSQL, g_strConexion)
        With frmmesasregistro
            pg.ActDes(.txtcodigo, False, , "Vacio", "Vacio")
            ' If no row matches, Rows(0) raises an error and control jumps to L0 before the dialog
            ' opens.
            .txtcodigo.Text = dtb.Rows(0).Item("codigo")
            .txtnombre.Text = dtb.Rows(0).Item("nombre")
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:
        pg.f_blnError()
    End Sub


    Private Sub dgvDatos_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub

    Private Sub dgvpos_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvpos.CellContentClick

    End Sub


    Private Sub dgvpos_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvpos.CellClick
        ' A header click (row -1) is on no row; a cell click works on its own row.
        If e.RowIndex < 0 Then Exit Sub
        m_intRow = e.RowIndex
        With dgvpos
            If e.ColumnIndex = .Columns("firmarp").Index Then
                'Firmar factura'
                If .Rows(m_intRow).Cells("enviodianp").Value = "N" Then
                    ' POS rows use the same signing and PDF routines as dgvDatos, reading the
                    ' "p"-suffixed cells.
                    Dim ruta As String = .Rows(m_intRow).Cells("archivodianp").Value
                    Dim documento As String = .Rows(m_intRow).Cells("num_facturap").Value
                    If MsgBox("Desea enviar la factura POS para la firma dian?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        Mainfacturae(ruta, documento)
                    End If
                End If
            ElseIf e.ColumnIndex = .Columns("pdf1").Index Then
                'bajar PDF'
                Dim ruta As String = .Rows(m_intRow).Cells("archivodianp").Value
                Dim documento As String = .Rows(m_intRow).Cells("num_facturap").Value
                bajarpdf(ruta, documento)
            End If
        End With
    End Sub

    Private Sub dgvpos_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvpos.CellBeginEdit
        m_strCol = dgvpos.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvpos_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvpos.RowEnter
        m_intRow = e.RowIndex
    End Sub

    Private Sub dgvdocs_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvdocs.CellContentClick

    End Sub

    Private Sub dgvdocs_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvdocs.RowEnter
        ' dgvdocs also writes to the shared m_intRow, even though it has no click actions of its
        ' own.
        m_intRow = e.RowIndex
    End Sub

    Private Sub dgvdocs_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvdocs.CellBeginEdit
        m_strCol = dgvdocs.Columns(e.ColumnIndex).Name
    End Sub
End Class
