' Shared helpers for the Windows Forms screens: exporting a DataGridView to an Excel 2003 XML
' spreadsheet, validating typed dates, opening modal picker forms, printing reports from a view
' query, converting S/N flags, colouring account rows, computing ages and checking closed
' accounting periods. Each picker procedure preloads the current code into a field of a default
' form instance, shows the form and reads that field back into a ByRef argument. The report
' procedures check the select permission, load a report file, fill its formula fields from global
' values and bind the query result. Globals such as g_strConexion, the entity name and the exporta
' flag are read here and never declared.
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing

Module Procedimientos
    ''' <summary>
    ''' Writes the grid to an XML spreadsheet file chosen by the user and returns True on success,
    ''' or False on cancel or error. The file is streamed in three parts: a prologue with styles,
    ''' column definitions, a title row and a header row; one Row element per grid row; and a
    ''' closing block with worksheet options. Every cell is typed as String, so numbers and dates
    ''' reach the spreadsheet as text.
    ''' </summary>
    Friend Function f_blnExportarXMLExcel2003(Dgv As DataGridView, ByVal strTitulo As String) As Boolean
        Dim m_strNombreArchivo As String = ""
        Dim m_SaveFile As New SaveFileDialog
        Dim m_Col As Integer = 0
        Dim m_Fila As Integer = 0
        Dim m_Cm_row As DataGridViewRow
        Dim m_Cn_col As DataGridViewColumn
        ' The creation stamp is taken in UTC and laid out as year-month-day, a T, the time and a
        ' trailing Z.
        Dim m_strFechaCreacion As String = Format(Now.ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now.ToUniversalTime, "HH:mm:ss") & "Z"
        ' d holds the double-quote character, so attribute values can be quoted without escaping
        ' quotes inside the string literals.
        Dim d As Char = Chr(34)
        ' An empty grid is rejected before any dialog opens. The exception is thrown outside the
        ' Try, so the caller must handle it.
        If Dgv.Rows.Count = 0 Then
            Throw New ArgumentException("Argumentos no válidos.")
        End If

        With m_SaveFile
            .Filter = "Archivos (*.XML)|*.xml|Todos los archivos (*.*)|*.*"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' The suggested name joins the title with a local timestamp that uses dots instead of
            ' colons, because colons are not valid in Windows file names.
            .FileName = strTitulo & "_" & Format(Now, "dd.MM.yyyy H.mm.ss") & ".xml"
        End With
        ' Cancelling, or confirming an empty name, leaves the function with its default Boolean
        ' False and writes nothing.
        If m_SaveFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Function
        Else
            If m_SaveFile.FileName = "" Then
                Exit Function
            Else
                m_strNombreArchivo = m_SaveFile.FileName
            End If
        End If

        m_SaveFile = Nothing

        Dim Writer As StreamWriter
        Try
            ' Append is False, so an existing file is overwritten. Text is written in the system
            ' default encoding.
            Writer = New StreamWriter(m_strNombreArchivo, False, System.Text.Encoding.Default)
            ' The sheet title shows the row count with no decimals, for example 1234 rows gives
            ' "Registros (1,234)" or "(1.234)", depending on regional separators.
            Dim strNombreHoja As String = strTitulo & " - Registros (" & FormatNumber(Dgv.RowCount, 0) & ")"
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'Genera celdas de los encabezados
            Dim StrFilaEncab As String = ""
            ' The header row is built here but written later, because inside the Table element it
            ' must follow the Column elements and the title row.
            StrFilaEncab = "            <Row ss:AutoFitHeight=" & d & "0" & d & " ss:Height=" & d & "15" & d & ">" & vbLf
            For Each m_Cn_col In Dgv.Columns
                Application.DoEvents()
                ' Header text is upper-cased and XML-escaped. m_Col advances alongside the For
                ' Each, so columns are read by index in collection order. Style s66 is the bold
                ' 11-point style declared in the prologue.
                StrFilaEncab = StrFilaEncab & "                <Cell ss:StyleID=" & d & "s66" & d & "><Data ss:Type=" & d & "String" & d & ">" & System.Security.SecurityElement.Escape(Dgv.Columns(m_Col).HeaderText.ToString.ToUpper) & "</Data></Cell>" & vbLf
                m_Col = m_Col + 1
                Application.DoEvents()
            Next
            StrFilaEncab = StrFilaEncab & "            </Row>"
            Windows.Forms.Cursor.Current = Cursors.Arrow

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim StrDatos As String = ""
            ' One Column element is written per grid column, each at a fixed 56.25-point width
            ' with style s62. AutoFitWidth 0 keeps that width.
            For m_Col = 0 To Dgv.ColumnCount - 1
                StrDatos = StrDatos & "            <Column ss:StyleID=" & d & "s62" & d & " ss:AutoFitWidth=" & d & "0" & d & " ss:Width=" & d & "56.25" & d & "/>" & vbLf
            Next
            Dim strNodoExcel As String = ""
            ' The prologue holds the XML declaration, the mso-application processing instruction,
            ' the workbook namespaces, document properties, window settings and the styles that
            ' the cells reference. The title cell merges across ColumnCount - 1 extra cells so it
            ' spans the whole table; for example, 6 columns gives MergeAcross 5.
            strNodoExcel = "<?xml version=" & d & "1.0" & d & " encoding=" & d & "ISO-8859-1" & d & "?>" & vbLf &
                            "<?mso-application progid=" & d & "Excel.Sheet" & d & "?>" & vbLf &
                            "<Workbook xmlns=" & d & "urn:schemas-microsoft-com:office:spreadsheet" & d & vbLf &
                                "    xmlns:o=" & d & "urn:schemas-microsoft-com:office:office" & d & vbLf &
                                "    xmlns:x=" & d & "urn:schemas-microsoft-com:office:excel" & d & vbLf &
                                "    xmlns:ss=" & d & "urn:schemas-microsoft-com:office:spreadsheet" & d & vbLf &
                                "    xmlns:html=" & d & "http://www.w3.org/TR/REC-html40" & d & ">" & vbLf &
                                "    <DocumentProperties xmlns=" & d & "urn:schemas-microsoft-com:office:office" & d & ">" & vbLf &
                                "        <Author>UsuarioEjemplo</Author>" & vbLf &
                                "        <LastAuthor>UsuarioEjemplo</LastAuthor>" & vbLf &
                                "        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>" & vbLf &
                                "        <Created>" & m_strFechaCreacion & "</Created>" & vbLf &
                                "        <Version>12.00</Version>" & vbLf &
                                "    </DocumentProperties>" & vbLf &
                                "    <ExcelWorkbook xmlns=" & d & "urn:schemas-microsoft-com:office:excel" & d & ">" & vbLf &
                                "        <WindowHeight>9525</WindowHeight>" & vbLf &
                                "        <WindowWidth>15315</WindowWidth>" & vbLf &
                                "        <WindowTopX>0</WindowTopX>" & vbLf &
                                "        <WindowTopY>30</WindowTopY>" & vbLf &
                                "        <ProtectStructure>False</ProtectStructure>" & vbLf &
                                "        <ProtectWindows>False</ProtectWindows>" & vbLf &
                                "    </ExcelWorkbook>" & vbLf &
                                "    <Styles>" & vbLf &
                                "        <Style ss:ID=" & d & "Default" & d & " ss:Name=" & d & "Normal" & d & ">" & vbLf &
                                "            <Alignment ss:Vertical=" & d & "Bottom" & d & "/>" & vbLf &
                                "            <Borders/>" & vbLf &
                                "            <Font ss:FontName=" & d & "Arial" & d & " x:Family=" & d & "Swiss" & d & " ss:Size=" & d & "11" & d & " ss:Color=" & d & "#000000" & d & "/>" & vbLf &
                                "            <Interior/>" & vbLf &
                                "            <NumberFormat/>" & vbLf &
                                "            <Protection/>" & vbLf &
                                "        </Style>" & vbLf &
                                "        <Style ss:ID=" & d & "s62" & d & ">" & vbLf &
                                "            <Font ss:FontName=" & d & "Arial" & d & " x:Family=" & d & "Swiss" & d & " ss:Size=" & d & "11" & d & " ss:Color=" & d & "#000000" & d & "/>" & vbLf &
                                "        </Style>" & vbLf &
                                "        <Style ss:ID=" & d & "s64" & d & ">" & vbLf &
                                "            <Alignment ss:Horizontal=" & d & "Center" & d & " ss:Vertical=" & d & "Bottom" & d & "/>" & vbLf &
                                "            <Font ss:FontName=" & d & "Arial" & d & " x:Family=" & d & "Swiss" & d & " ss:Size=" & d & "12" & d & " ss:Color=" & d & "#000000" & d & vbLf &
                                    "                ss:Bold=" & d & "1" & d & "/>" & vbLf &
                                "        </Style>" & vbLf &
                                "        <Style ss:ID=" & d & "s65" & d & ">" & vbLf &
                                "            <Alignment ss:Vertical=" & d & "Bottom" & d & "/>" & vbLf &
                                "            <Font ss:FontName=" & d & "Arial" & d & " x:Family=" & d & "Swiss" & d & " ss:Size=" & d & "12" & d & " ss:Color=" & d & "#000000" & d & vbLf &
                                    "                ss:Bold=" & d & "1" & d & "/>" & vbLf &
                                "        </Style>" & vbLf &
                                "        <Style ss:ID=" & d & "s66" & d & ">" & vbLf &
                                "            <Font ss:FontName=" & d & "Arial" & d & " x:Family=" & d & "Swiss" & d & " ss:Size=" & d & "11" & d & " ss:Color=" & d & "#000000" & d & vbLf &
                                    "                ss:Bold=" & d & "1" & d & "/>" & vbLf &
                                "        </Style>" & vbLf &
                                "        <Style ss:ID=" & d & "s67" & d & " > " & vbLf &
                                "            <Font ss:FontName=" & d & "Arial" & d & " x:Family=" & d & "Swiss" & d & " ss:Color=" & d & "#000000" & d & "/>" & vbLf &
                                "        </Style>" & vbLf &
                                "    </Styles>" & vbLf &
                                "    <Worksheet ss:Name=" & d & "Hoja1" & d & " > " & vbLf &
                                "        <Table x:FullColumns=" & d & "1" & d & " x:FullRows=" & d & "1" & d & " ss:StyleID=" & d & "s62" & d & " ss:DefaultColumnWidth=" & d & "60" & d & vbLf &
                                "            ss:DefaultRowHeight=" & d & "14.25" & d & ">" & vbLf &
                                            StrDatos &
                                "            <Row ss:AutoFitHeight=" & d & "0" & d & " ss:Height=" & d & "15.75" & d & ">" & vbLf &
                                "                <Cell ss:MergeAcross=" & d & Dgv.ColumnCount - 1 & d & " ss:StyleID=" & d & "s64" & d & "><Data ss:Type=" & d & "String" & d & ">" & System.Security.SecurityElement.Escape(strNombreHoja) & "</Data></Cell>" & vbLf &
                                "                <Cell ss:StyleID=" & d & "s65" & d & "/>" & vbLf &
                                "            </Row>" & vbLf &
                                            StrFilaEncab
            ' The prologue ends inside the open Table element. Table, Worksheet and Workbook stay
            ' open until the closing block is written.
            Writer.WriteLine(strNodoExcel)

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim StrFila As String = ""
            Dim StrDato As String = ""
            m_Col = 0
            m_Fila = 0
            StrFila = ""
            ' m_Fila and m_Col run alongside the two For Each loops and index the cells. m_Col is
            ' set back to 0 after every row so each row starts at its first column.
            For Each m_Cm_row In Dgv.Rows
                Application.DoEvents()
                StrFila = "            <Row ss:AutoFitHeight=" & d & "0" & d & ">" & vbLf
                For Each m_Cn_col In Dgv.Columns
                    Application.DoEvents()
                    ' Nothing and empty values are written as "-", so no Data element is left
                    ' empty.
                    If Dgv.Rows(m_Fila).Cells(m_Col).Value Is Nothing Then
                        StrDato = "-"
                    Else
                        If Dgv.Rows(m_Fila).Cells(m_Col).Value.ToString() = "" Then
                            StrDato = "-"
                        Else
                            ' The value is converted to String implicitly. The ampersand is
                            ' replaced first; replacing it later would turn the &lt;, &gt; and
                            ' &quot; entities just produced into &amp;lt; and so on.
                            StrDato = Dgv.Rows(m_Fila).Cells(m_Col).Value
                            StrDato = Replace(StrDato, "&", "&amp;")
                            StrDato = Replace(StrDato, "<", "&lt;")
                            StrDato = Replace(StrDato, ">", "&gt;")
                            StrDato = Replace(StrDato, d, "&quot;")
                        End If
                    End If
                    StrFila = StrFila & "                <Cell ss:StyleID=" & d & "s67" & d & "><Data ss:Type=" & d & "String" & d & ">" & StrDato & "</Data></Cell>" & vbLf
                    m_Col = m_Col + 1
                    Application.DoEvents()
                Next
                StrFila = StrFila & "            </Row>"

                m_Fila = m_Fila + 1
                m_Col = 0
                Application.DoEvents()

                ' Each row is written as soon as it is built, so only one row's markup is held at
                ' a time, unlike the header, which is built up in full.
                Writer.WriteLine(StrFila)
            Next

            Windows.Forms.Cursor.Current = Cursors.Arrow
            strNodoExcel = ""
            ' The closing block ends Table, adds page margins, print settings and pane state, then
            ' closes Worksheet and Workbook so the document is well-formed XML.
            strNodoExcel = "        </Table>" & vbLf &
                            "        <WorksheetOptions xmlns=" & d & "urn:schemas-microsoft-com:office:excel" & d & ">" & vbLf &
                                "            <PageSetup>" & vbLf &
                                "                <Header x:Margin=" & d & "0.31496062992125984" & d & "/>" & vbLf &
                                "                <Footer x:Margin=" & d & "0.31496062992125984" & d & "/>" & vbLf &
                                "                <PageMargins x:Bottom=" & d & "0.78740157480314965" & d & " x:Left=" & d & "0.39370078740157483" & d & " x:Right=" & d & "0.39370078740157483" & d & " x:Top=" & d & "0.78740157480314965" & d & "/>" & vbLf &
                                "            </PageSetup>" & vbLf &
                                "            <Unsynced/>" & vbLf &
                                "            <Print>" & vbLf &
                                "                <ValidPrinterInfo/>" & vbLf &
                                "                <PaperSizeIndex>5</PaperSizeIndex>" & vbLf &
                                "                <HorizontalResolution>300</HorizontalResolution>" & vbLf &
                                "                <VerticalResolution>300</VerticalResolution>" & vbLf &
                                "            </Print>" & vbLf &
                                "            <Selected/>" & vbLf &
                                "            <Panes>" & vbLf &
                                "                <Pane>" & vbLf &
                                "                    <Number>3</Number>" & vbLf &
                                "                    <ActiveRow>1</ActiveRow>" & vbLf &
                                "                    <ActiveCol>3</ActiveCol>" & vbLf &
                                "                </Pane>" & vbLf &
                                "            </Panes>" & vbLf &
                                "            <ProtectObjects>False</ProtectObjects>" & vbLf &
                                "            <ProtectScenarios>False</ProtectScenarios>" & vbLf &
                                "        </WorksheetOptions>" & vbLf &
                            "    </Worksheet>" & vbLf &
                            "</Workbook>"
            Writer.WriteLine(strNodoExcel)

            Writer.Close()
            Windows.Forms.Cursor.Current = Cursors.Arrow

            Return True
        Catch ex As Exception
            Dim m_strMenError As String = ""
            f_blnError(m_strMenError)
            Return False
        Finally
            ' Finally runs on both the success path and the error path, so the writer is closed
            ' even when an exception interrupts the row loop.
            If Writer IsNot Nothing Then Writer.Close()
            Writer = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Checks a date held in a masked box, or passed as a string, and returns True only when IsDate
    ''' accepts it and its four-digit year falls between 1900 and 2100. When bMotrarMensaje is True,
    ''' a failure shows a message, focuses the control and selects the offending text.
    ''' </summary>
    Friend Function f_blnFechaCorrecta(mskFecha As Object, Optional ByVal bMotrarMensaje As Boolean = True) As Boolean
        ' With Resume Next, errors are skipped and execution moves to the next statement. When a
        ' plain string is passed, the failed .Text read leaves m_CampoFecha empty and the argument
        ' itself is used. Control calls in the message branches are skipped in the same way.
        On Error Resume Next
        Dim strMensaje As String = ""
        Dim m_CampoFecha As String
        m_CampoFecha = mskFecha.Text
        If m_CampoFecha Is Nothing Or m_CampoFecha.ToString.Length = 0 Then
            m_CampoFecha = mskFecha
        End If
        f_blnFechaCorrecta = False
        If Not IsDate(m_CampoFecha) Then
            strMensaje = "Fecha o formato incorrecto."
            If bMotrarMensaje Then
                MsgBox(strMensaje, MsgBoxStyle.Exclamation, "Atención")
                mskFecha.Focus()
                mskFecha.SelectionStart = 0
                mskFecha.SelectionLength = 10
            End If
            Exit Function
        End If
        Dim m_intAñoCampoFecha As Integer
        ' The year is looked for first at characters 7 to 10, the dd/mm/yyyy layout; "25/12/2023"
        ' gives 2023 with m_int 7. If those characters are not numeric, the first four characters
        ' are tried as a year-first layout, and a non-numeric result exits with False.
        m_intAñoCampoFecha = Val(Mid(m_CampoFecha, 7, 4))
        Dim m_int As Byte
        If IsNumeric(Mid(m_CampoFecha, 7, 4)) Then
            m_int = 7
        Else
            m_int = 1
            m_intAñoCampoFecha = Val(Mid(m_CampoFecha, m_int, 4))
            If Not IsNumeric(Mid(m_CampoFecha, m_int, 4)) Then
                Exit Function
            End If
        End If
        ' The range is inclusive. "05/03/1850" passes IsDate but fails here and returns False,
        ' while "01/01/2100" passes.
        If Not (Val(Mid(m_CampoFecha, m_int, 4)) >= 1900 And Val(Mid(m_CampoFecha, m_int, 4)) <= 2100) Then
            strMensaje = "El año " & Val(Mid(m_CampoFecha, 7, 4)) & " no es válido, debe estar entre [1900-2100]."
            If bMotrarMensaje Then
                MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
                mskFecha.Focus()
                ' Selecting 4 characters from position 6 highlights the year part of a dd/mm/yyyy
                ' mask.
                mskFecha.SelectionStart = 6
                mskFecha.SelectionLength = 4
            End If
        Else
            f_blnFechaCorrecta = True
        End If
    End Function
    ''' <summary>
    ''' Shows the brand picker modally with strCodigo preloaded in g_strEnviar, then copies the
    ''' field back, so strCodigo changes only when the form changes that field. The Seleccionar
    ''' procedures below follow the same round trip with their own forms.
    ''' </summary>
    Friend Sub SeleccionarMarca(ByRef strCodigo As String)
        On Error Resume Next
        With frmMarcaSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    ''' <summary>
    ''' Uses the same round trip, and also tells the form before showing it whether its
    ''' representative part is visible.
    ''' </summary>
    Friend Sub SeleccionarTercero(ByRef strCodigo As String, Optional ByVal blnVisibleRepresentante As Boolean = True)
        On Error Resume Next
        With frmTerceroSeleccionar
            .g_strEnviar = strCodigo
            .blnVisibleRepresentante = blnVisibleRepresentante
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarArticulo(ByRef strCodigo As String)
        On Error Resume Next
        With frmArticuloSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarCotizacion(ByRef strCodigo As String)
        On Error Resume Next
        With frmCotizacionSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarFactura(ByRef strCodigo As String)
        On Error Resume Next
        With frmFacturaSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    Friend Sub SeleccionarRemision(ByRef strCodigo As String)
        On Error Resume Next
        With frmRemisionSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub
    ''' <summary>
    ''' Returns silently without the select permission for shoConstantePermiso. Otherwise it loads
    ''' the report file from the Reportes folder under the application directory and fills the
    ''' entity, information and heading formula fields, upper-cased and wrapped in single quotes as
    ''' string literals. It then binds the query result and shows the viewer modally. If exporta is
    ''' 1 afterwards, the same query also fills the invoice grid of mdisysfacturacion.
    ''' </summary>
    Friend Sub ImprimirReporte(ByVal strTablaVista As String, ByVal strReporte As String,
                                ByVal shoConstantePermiso As Short, ByVal strTitulos As String,
                                Optional ByVal strCondicion As String = Nothing, Optional ByVal blnIncluyeWHERE As Boolean = False)
        On Error GoTo Falla
        Dim g_objPermisos As clsPermiso
        g_objPermisos = SqlS.f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
        If g_objPermisos.PermisoSelect = False Then Exit Sub
        Dim strSQL As String
        With frmReporteNet
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            .Text = strTitulos
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strReporte)
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"
                ' Comparing a String to Nothing with = is also True for "", so a missing or empty
                ' condition selects the whole view. With blnIncluyeWHERE True, strCondicion
                ' carries its own clause text; otherwise WHERE is placed before it.
                If strCondicion = Nothing Then
                    strSQL = "SELECT * FROM " & strTablaVista
                Else
                    If blnIncluyeWHERE Then
                        strSQL = "SELECT * FROM " & strTablaVista & " " & strCondicion
                    Else
                        strSQL = "SELECT * FROM " & strTablaVista & " WHERE " & strCondicion
                    End If
                End If

                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With
            Windows.Forms.Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
        ' exporta is reset to 0 before the grid is filled, so this path runs once per request.
        If exporta = 1 Then
            exporta = 0
            With mdisysfacturacion.dgvfactura
                ' With AutoGenerateColumns False, the grid keeps its designed columns and no new
                ' ones are added from the data.
                .AutoGenerateColumns = False
            End With
            mdisysfacturacion.dgvfactura.Columns(1).DefaultCellStyle.Format = ""

            Dim i As Integer
            Dim sql As String = strSQL
            With mdisysfacturacion.dgvfactura
                ' The query used for the report is run again into a dataset table named "tercero",
                ' which then becomes the grid's DataMember.
                .DataSource = SqlS.f_dsDataSet(sql, "tercero", cn, Nothing)
                .Refresh()
                .DataMember = "tercero"
            End With
            mdisysfacturacion.dgvfactura.Columns(2).DefaultCellStyle.Format = ""

            ' Fixed values are written into the same cell positions of every row. These positions
            ' must match the grid's column layout.
            For i = 0 To mdisysfacturacion.dgvfactura.Rows.Count - 1
                mdisysfacturacion.dgvfactura.Rows(i).Cells(4).Value = "10"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(5).Value = "INVOIC"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(6).Value = "01"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(7).Value = "COP"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(14).Value = g_strResolucionFacturacionp
                mdisysfacturacion.dgvfactura.Rows(i).Cells(15).Value = "FEV"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(17).Value = "10"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(25).Value = "999"
                mdisysfacturacion.dgvfactura.Rows(i).Cells(37).Value = "01"
            Next

            For i = 0 To mdisysfacturacion.dgvfactura.Rows.Count - 1
                ' Column 16 becomes "Credito" when it holds "CR". Any other value, including
                ' empty, becomes "Contado".
                If mdisysfacturacion.dgvfactura.Rows(i).Cells(16).Value = "CR" Then
                    mdisysfacturacion.dgvfactura.Rows(i).Cells(16).Value = "Credito"
                Else
                    mdisysfacturacion.dgvfactura.Rows(i).Cells(16).Value = "Contado"
                End If
                mdisysfacturacion.dgvfactura.Columns(2).DefaultCellStyle.Format = "MM/dd/yyyy"
                mdisysfacturacion.dgvfactura.Columns(12).DefaultCellStyle.Format = "MM/dd/yyy"
                mdisysfacturacion.dgvfactura.Columns(18).DefaultCellStyle.Format = "MM/dd/yyyy"
                ' Column 38 is column 19 times column 24, and column 42 applies column 39 as a
                ' percentage of it. For example, 2 × 5000 gives 10000, and with 19 in column 39
                ' the product is 10000 × 0.19 = 1900 before f_Val.
                mdisysfacturacion.dgvfactura.Rows(i).Cells(38).Value = mdisysfacturacion.dgvfactura.Rows(i).Cells(19).Value * mdisysfacturacion.dgvfactura.Rows(i).Cells(24).Value
                mdisysfacturacion.dgvfactura.Rows(i).Cells(42).Value = f_Val(mdisysfacturacion.dgvfactura.Rows(i).Cells(38).Value * f_Val(mdisysfacturacion.dgvfactura.Rows(i).Cells(39).Value / 100))
            Next
            ' A row whose column 0 matches the row above is treated as a continuation line. Its
            ' heading cells are blanked, with dates set to DBNull, so only the first row of each
            ' run keeps them. This relies on rows with the same key being adjacent; the i > 0 test
            ' avoids reading above the first row.
            For i = 0 To mdisysfacturacion.dgvfactura.Rows.Count - 1
                If i > 0 Then
                    If mdisysfacturacion.dgvfactura.Rows(i - 1).Cells(0).Value = mdisysfacturacion.dgvfactura.Rows(i).Cells(0).Value Then
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(1).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(2).Value = DBNull.Value
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(4).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(5).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(6).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(7).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(12).Value = DBNull.Value
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(14).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(15).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(16).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(17).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(i).Cells(18).Value = DBNull.Value
                    Else
                    End If
                End If
            Next
            ' Column 0 is removed only after the grouping pass, because that pass compares it.
            mdisysfacturacion.dgvfactura.Columns.RemoveAt(0)
            If mdisysfacturacion.dgvfactura.RowCount > 0 Then
            Else
                ' A grid left empty tells the user that there is nothing to export.
                MsgBox("No existen registros para exportar. ", MsgBoxStyle.Information, g_strApp)
            End If

        End If


' Errors raised anywhere above jump here and are reported through f_blnError with an empty
' message.
Falla:
        Dim m_strMensajeError As String = ""
        f_blnError(m_strMensajeError)
    End Sub
    ''' <summary>
    ''' This overload also fills the intervalo and fecha formula fields, but only when strTitulos1
    ''' and strTitulos2 are non-empty. The permission check runs before the Try. Errors while
    ''' loading, querying or showing the report display their message in a message box.
    ''' </summary>
    Friend Sub ImprimirReporte(ByVal strTablaVista As String, ByVal strReporte As String,
                                ByVal shoConstantePermiso As Short, ByVal strTitulos As String, ByVal strTitulos1 As String, ByVal strTitulos2 As String,
                                Optional ByVal strCondicion As String = Nothing, Optional ByVal blnIncluyeWHERE As Boolean = False)
        Dim g_objPermisos As clsPermiso
        g_objPermisos = SqlS.f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
        If g_objPermisos.PermisoSelect = False Then Exit Sub
        Try
            Dim strSQL As String
            With frmReporteNet
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                .Text = strTitulos
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strReporte)
                    .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"
                    ' And evaluates both sides. A Nothing title still compares equal to "" in VB
                    ' string comparison, so no exception arises and the formula field keeps the
                    ' report's own value.
                    If strTitulos1 IsNot Nothing And strTitulos1 <> "" Then
                        .DataDefinition.FormulaFields("intervalo").Text = "'" & UCase(strTitulos1) & "'"
                    End If
                    If strTitulos2 IsNot Nothing And strTitulos2 <> "" Then
                        .DataDefinition.FormulaFields("fecha").Text = "'" & UCase(strTitulos2) & "'"
                    End If
                    If strCondicion = Nothing Then
                        strSQL = "SELECT * FROM " & strTablaVista
                    Else
                        If blnIncluyeWHERE Then
                            strSQL = "SELECT * FROM " & strTablaVista & " " & strCondicion
                        Else
                            strSQL = "SELECT * FROM " & strTablaVista & " WHERE " & strCondicion
                        End If
                    End If

                    .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
                End With
                Windows.Forms.Cursor.Current = Cursors.Arrow
                .ShowDialog()
            End With

        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Reads Checked through late binding and returns "S" when it is True, or "N" otherwise.
    ''' Nothing, or an object without Checked, raises inside the Try and also gives "N".
    ''' </summary>
    Friend Function f_strFalsoVerdadero(ByVal obj As Object) As String
        Try
            Dim strRespuesta As String = ""
            strRespuesta = If(obj.Checked, "S", "N")
            Return strRespuesta
        Catch ex As Exception
            Return "N"
        End Try
    End Function

    ''' <summary>
    ''' Only an exact upper-case "S" gives True; "s", "N", empty or Nothing give False. The Catch
    ''' returns Nothing, which for a Boolean is False.
    ''' </summary>
    Friend Function f_blnFalsoVerdadero(ByVal strDato As String) As Boolean
        Try

            Dim strRespuesta As Boolean = Nothing
            strRespuesta = If(strDato = "S", True, False)
            Return strRespuesta
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The age is the number of days elapsed divided by 365.25, which averages in leap years;
    ''' 3652.5 days gives 10.0. The result is rounded to intDecimales places, with Math.Round using
    ''' its default round-half-to-even rule.
    ''' </summary>
    Friend Function f_dblEdad(ByVal FechaNacimiento As Date, Optional intDecimales As Integer = 0) As Double
        Dim edad As Double = DateTime.Now.Subtract(FechaNacimiento).TotalDays / 365.25
        Return Math.Round(edad, intDecimales)
    End Function
    ''' <summary>
    ''' Opens the account picker with the current code, the year to load (0 means g_intAñoProcesar),
    ''' whether only auxiliary accounts may be chosen, and the upper-cased nature. It then reads the
    ''' chosen code back into Codigo.
    ''' </summary>
    Friend Sub SeleccionarNuevaCuentaContable(ByRef Codigo As String, ByVal Naturaleza As String, Optional ByVal SoloSeleccionarAuxiliar As Boolean = True, Optional ByVal AñoVigenciaCargar As Integer = 0)
        With frmSeleccionarNuevaCuentaContable
            .m_strEnviar = Codigo
            .m_intAñoVigenciaCargar = If(AñoVigenciaCargar = 0, g_intAñoProcesar, AñoVigenciaCargar)
            .m_blnSoloSeleccionarAuxiliar = SoloSeleccionarAuxiliar
            .m_strNaturalezaCuenta = Naturaleza.ToUpper()
            .ShowDialog()
            Codigo = .m_strEnviar
        End With
    End Sub
    ''' <summary>
    ''' Colours every cell of row FilaActual from three S/N flags, compared case-insensitively.
    ''' Movement alone gives the window text colour, or dark blue for budget. With movement,
    ''' requiring a third party gives dark blue, requiring a cost centre gives maroon, and requiring
    ''' both gives dark magenta. Without movement, one requirement alone gives the same colours;
    ''' both requirements, or neither, fall back to the window text colour.
    ''' </summary>
    Friend Sub ColorearAuxiliar(ByVal dgv As DataGridView, ByVal Rec_Mov As String, ByVal FilaActual As Integer, Optional ByVal Req_Ter As String = "N", Optional ByVal Req_cec As String = "N", Optional ByVal EsPresupuesto As Boolean = False)
        Dim m_int As Integer
        Dim r As DataGridViewRow = dgv.Rows(FilaActual)
        For m_int = 0 To dgv.ColumnCount - 1
            If (Rec_Mov.ToUpper = "S") And (Req_Ter.ToUpper = "N") And (Req_cec.ToUpper = "N") Then
                If Not EsPresupuesto Then
                    r.Cells(m_int).Style.ForeColor = SystemColors.WindowText
                Else
                    r.Cells(m_int).Style.ForeColor = Color.DarkBlue
                End If
            ElseIf (Rec_Mov.ToUpper = "S") And (Req_Ter.ToUpper = "S") And (Req_cec.ToUpper = "N") Then
                r.Cells(m_int).Style.ForeColor = Color.DarkBlue
            ElseIf (Rec_Mov.ToUpper = "S") And (Req_Ter.ToUpper = "N") And (Req_cec.ToUpper = "S") Then
                r.Cells(m_int).Style.ForeColor = Color.Maroon
            ElseIf (Rec_Mov.ToUpper = "S") And (Req_Ter.ToUpper = "S") And (Req_cec.ToUpper = "S") Then
                r.Cells(m_int).Style.ForeColor = Color.DarkMagenta
            ElseIf (Rec_Mov.ToUpper = "N") And (Req_Ter.ToUpper = "S") And (Req_cec.ToUpper = "N") Then
                r.Cells(m_int).Style.ForeColor = Color.DarkBlue
            ElseIf (Rec_Mov.ToUpper = "N") And (Req_Ter.ToUpper = "N") And (Req_cec.ToUpper = "S") Then
                r.Cells(m_int).Style.ForeColor = Color.Maroon
            Else
                r.Cells(m_int).Style.ForeColor = SystemColors.WindowText
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns False, after telling the user, when a row of con_periodo_cierre has a date range
    ''' containing strFecha. Returns True when no closed period covers that date.
    ''' </summary>
    Friend Function f_dblPeriodoCerrado(ByVal strFecha As String, ByVal strCuentaBanco As String) As Boolean
        On Error GoTo fallo
        Dim m_dtBanco As DataTable
        Dim m_Mes As Integer = Month(strFecha)
        Dim m_Año As Integer = Year(strFecha)

        ' Dates are formatted as yyyyMMdd, so comparing them as strings keeps date order. Both
        ' bounds are inclusive, so the first and last day of a closed period both count as closed.
        m_dtBanco = SqlS.f_dtDataTable("SELECT * FROM con_periodo_cierre WHERE fecha_inicial <='" & Format(CDate(strFecha), "yyyyMMdd") & "' AND fecha_final >='" & Format(CDate(strFecha), "yyyyMMdd") & "'", g_strConexion)
        If m_dtBanco.Rows.Count > 0 Then
            MsgBox("No se puede realizar esta operación porque el período se encuentra cerrado.", MsgBoxStyle.Information, g_strApp)
            Return False
        End If

        Return True
' This label is reached only through an error, since Return comes before it. After f_blnError
' reports, the function returns its default False.
fallo:
        Dim m_strMenError As String = ""
        f_blnError(m_strMenError)
    End Function

End Module
