' Shared helper routines for the billing forms: exporting a DataGridView to a SpreadsheetML file
' the user picks, checking date text, opening selection dialogs that pass a code in and out
' through a form field, loading Crystal Reports files over a SELECT built from a table or view
' name and an optional condition, S/N conversions, row coloring and a closed-period check. When
' exporta is 1, the first ImprimirReporte overload also reloads mdisysfacturacion.dgvfactura from
' the same query. It fills fixed cells, derives two computed cells, blanks repeated group cells
' and removes column 0, which it keeps in m_colFacturaQuitada for the next call. The selection
' helpers use default form instances, so values set before ShowDialog and read after it live on
' those shared instances. Failures are mostly reported through f_blnError or a message box instead
' of being raised.
Imports valviza
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Web
Imports System.Reflection
Imports System.Data.SqlTypes
Imports System.Text

Namespace Global.facturacion
Module Procedimientos

    ''' <summary>
    ''' Holds the column removed from dgvfactura at the end of an export pass. The next pass puts it
    ''' back at index 0 if the grid has no column of that name, so the fixed cell indexes used there
    ''' point at the same columns on every call. It stays Nothing until the first export pass.
    ''' </summary>
    Private m_colFacturaQuitada As DataGridViewColumn

    ''' <summary>
    ''' Writes every row and column of Dgv as a single-worksheet SpreadsheetML workbook: a merged
    ''' title row, an upper-cased header row, then one text cell per value. Returns True after a
    ''' complete write and False when writing fails. A cancelled dialog or empty file name jumps to
    ''' L0 and returns the default False without creating a file. An empty grid raises
    ''' ArgumentException.
    ''' </summary>
    Friend Function f_blnExportarXMLExcel2003(Dgv As DataGridView, ByVal strTitulo As String) As Boolean
        Dim strArchivo As String = ""
        Dim intColumnas As Integer = 0
        Dim intFilas As Integer = 0
        Dim dlg As New SaveFileDialog
        Dim col As DataGridViewColumn
        Dim rowl As DataGridViewRow
        ' Creation stamp in the yyyy-MM-ddTHH:mm:ssZ UTC form used by the Created element; both
        ' parts are taken from separate Now calls.
        Dim strDateUTC As String = Format(Now.ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now.ToUniversalTime, "HH:mm:ss") & "Z"
        ' Double-quote character used to wrap every attribute value in the generated markup.
        Dim strComilla As Char = Chr(34)
        Dim stw As StreamWriter = Nothing

        ' Checked before the dialog opens, so the user is never prompted for a file that would
        ' have no data rows.
        If Dgv.Rows.Count = 0 Then
            Throw New ArgumentException("Argumentos no válidos.")
        End If

        With dlg
            .Filter = "Archivos (*.XML)|*.xml|Todos los archivos (*.*)|*.*"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' Suggested name is the title plus local date and time, with dots as separators
            ' because slashes and colons are not valid in file names.
            .FileName = strTitulo & "_" & Format(Now, "dd.MM.yyyy H.mm.ss") & ".xml"
            ' Both Cancel and an empty name skip the Try block entirely, so no stream is opened.
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                GoTo L0
            Else
                If .FileName = "" Then GoTo L0
                strArchivo = .FileName
            End If
        End With

        Try
            ' The False argument overwrites an existing file, which the dialog has already asked
            ' the user to confirm. Text is written in the system's default code page.
            stw = New StreamWriter(strArchivo, False, System.Text.Encoding.Default)
            ' Title text carries the row count grouped with no decimals, for example 1234 rows
            ' gives "Registros (1,234)" under a culture that groups with commas.
            Dim strTituloDatos As String = strTitulo & " - Registros (" & FormatNumber(Dgv.RowCount, 0) & ")"

            Cursor.Current = Cursors.WaitCursor
            Dim strColumnas As String = ""
            ' The header row is built here but written last in the opening block, after the Column
            ' definitions and the title row.
            strColumnas = "            <Row ss:AutoFitHeight=" & strComilla & "0" & strComilla & " ss:Height=" & strComilla & "15" & strComilla & ">" & vbLf
            For Each col In Dgv.Columns
                Application.DoEvents()
                ' The cell is read by the running index intColumnas rather than col, so header
                ' order follows the column collection. SecurityElement.Escape turns markup
                ' characters in the header text into entities.
                strColumnas = strColumnas & "                <Cell ss:StyleID=" & strComilla & "s66" & strComilla & "><Data ss:Type=" & strComilla & "String" & strComilla & ">" & System.Security.SecurityElement.Escape(Dgv.Columns(intColumnas).HeaderText.ToString.ToUpper) & "</Data></Cell>" & vbLf
                intColumnas = intColumnas + 1
                Application.DoEvents()
            Next
            strColumnas = strColumnas & "            </Row>"
            Cursor.Current = Cursors.Arrow
            Cursor.Current = Cursors.WaitCursor

            Dim strWorksheetColumn As String = ""
            ' One Column element per grid column at a fixed width with style s62. This reassigns
            ' intColumnas from 0, and the data loop resets it again before reuse.
            For intColumnas = 0 To Dgv.ColumnCount - 1
                strWorksheetColumn = strWorksheetColumn & "            <Column ss:StyleID=" & strComilla & "s62" & strComilla & " ss:AutoFitWidth=" &
                             strComilla & "0" & strComilla & " ss:Width=" & strComilla & "56.25" & strComilla & "/>" & vbLf
            Next

            Dim strFila_Out As String = ""
            ' Opening block: prolog, the mso-application processing instruction, namespaces,
            ' document properties, window settings, styles (s64 centered bold title, s65 bold, s66
            ' bold header, s67 data cells), the worksheet and the start of the table. The title
            ' cell's MergeAcross is ColumnCount - 1, so 5 columns give MergeAcross="4", spanning
            ' all five.
            strFila_Out = "<?xml version=" & strComilla & "1.0" & strComilla & " encoding=" & strComilla & "ISO-8859-1" & strComilla & "?>" & vbLf &
                "<?mso-application progid=" & strComilla & "Excel.Sheet" & strComilla & "?>" & vbLf &
                "<Workbook xmlns=" & strComilla & "urn:schemas-microsoft-com:office:spreadsheet" & strComilla & vbLf &
                "    xmlns:o=" & strComilla & "urn:schemas-microsoft-com:office:office" & strComilla & vbLf &
                "    xmlns:x=" & strComilla & "urn:schemas-microsoft-com:office:excel" & strComilla & vbLf &
                "    xmlns:ss=" & strComilla & "urn:schemas-microsoft-com:office:spreadsheet" & strComilla & vbLf &
                "    xmlns:html=" & strComilla & "http://www.w3.org/TR/REC-html40" & strComilla & ">" & vbLf &
                "    <DocumentProperties xmlns=" & strComilla & "urn:schemas-microsoft-com:office:office" & strComilla & ">" & vbLf &
                "        <Author>UsuarioSistema</Author>" & vbLf &
                "        <LastAuthor>UsuarioSistema</LastAuthor>" & vbLf &
                "        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>" & vbLf &
                "        <Created>" & strDateUTC & "</Created>" & vbLf &
                "        <Version>12.00</Version>" & vbLf &
                "    </DocumentProperties>" & vbLf &
                "    <ExcelWorkbook xmlns=" & strComilla & "urn:schemas-microsoft-com:office:excel" & strComilla & ">" & vbLf &
                "        <WindowHeight>9525</WindowHeight>" & vbLf &
                "        <WindowWidth>15315</WindowWidth>" & vbLf &
                "        <WindowTopX>0</WindowTopX>" & vbLf &
                "        <WindowTopY>30</WindowTopY>" & vbLf &
                "        <ProtectStructure>False</ProtectStructure>" & vbLf &
                "        <ProtectWindows>False</ProtectWindows>" & vbLf &
                "    </ExcelWorkbook>" & vbLf &
                "    <Styles>" & vbLf &
                "        <Style ss:ID=" & strComilla & "Default" & strComilla & " ss:Name=" & strComilla & "Normal" & strComilla & ">" & vbLf &
                "            <Alignment ss:Vertical=" & strComilla & "Bottom" & strComilla & "/>" & vbLf &
                "            <Borders/>" & vbLf &
                "            <Font ss:FontName=" & strComilla & "Arial" & strComilla & " x:Family=" & strComilla & "Swiss" & strComilla & " ss:Size=" & strComilla & "11" & strComilla & " ss:Color=" & strComilla & "#000000" & strComilla & "/>" & vbLf &
                "            <Interior/>" & vbLf &
                "            <NumberFormat/>" & vbLf &
                "            <Protection/>" & vbLf &
                "        </Style>" & vbLf &
                "        <Style ss:ID=" & strComilla & "s62" & strComilla & ">" & vbLf &
                "            <Font ss:FontName=" & strComilla & "Arial" & strComilla & " x:Family=" & strComilla & "Swiss" & strComilla & " ss:Size=" & strComilla & "11" & strComilla & " ss:Color=" & strComilla & "#000000" & strComilla & "/>" & vbLf &
                "        </Style>" & vbLf &
                "        <Style ss:ID=" & strComilla & "s64" & strComilla & ">" & vbLf &
                "            <Alignment ss:Horizontal=" & strComilla & "Center" & strComilla & " ss:Vertical=" & strComilla & "Bottom" & strComilla & "/>" & vbLf &
                "            <Font ss:FontName=" & strComilla & "Arial" & strComilla & " x:Family=" & strComilla & "Swiss" & strComilla & " ss:Size=" & strComilla & "12" & strComilla & " ss:Color=" & strComilla & "#000000" & strComilla & vbLf &
                "                ss:Bold=" & strComilla & "1" & strComilla & "/>" & vbLf &
                "        </Style>" & vbLf &
                "        <Style ss:ID=" & strComilla & "s65" & strComilla & ">" & vbLf &
                "            <Alignment ss:Vertical=" & strComilla & "Bottom" & strComilla & "/>" & vbLf &
                "            <Font ss:FontName=" & strComilla & "Arial" & strComilla & " x:Family=" & strComilla & "Swiss" & strComilla & " ss:Size=" & strComilla & "12" & strComilla & " ss:Color=" & strComilla & "#000000" & strComilla & vbLf &
                "                ss:Bold=" & strComilla & "1" & strComilla & "/>" & vbLf &
                "        </Style>" & vbLf &
                "        <Style ss:ID=" & strComilla & "s66" & strComilla & ">" & vbLf &
                "            <Font ss:FontName=" & strComilla & "Arial" & strComilla & " x:Family=" & strComilla & "Swiss" & strComilla & " ss:Size=" & strComilla & "11" & strComilla & " ss:Color=" & strComilla & "#000000" & strComilla & vbLf &
                "                ss:Bold=" & strComilla & "1" & strComilla & "/>" & vbLf &
                "        </Style>" & vbLf &
                "        <Style ss:ID=" & strComilla & "s67" & strComilla & " > " & vbLf &
                "            <Font ss:FontName=" & strComilla & "Arial" & strComilla & " x:Family=" & strComilla & "Swiss" & strComilla & " ss:Color=" & strComilla & "#000000" & strComilla & "/>" & vbLf &
                "        </Style>" & vbLf &
                "    </Styles>" & vbLf &
                "    <Worksheet ss:Name=" & strComilla & "Hoja1" & strComilla & " > " & vbLf &
                "        <Table x:FullColumns=" & strComilla & "1" & strComilla & " x:FullRows=" & strComilla & "1" & strComilla & " ss:StyleID=" & strComilla & "s62" & strComilla & " ss:DefaultColumnWidth=" & strComilla & "60" & strComilla & vbLf &
                "            ss:DefaultRowHeight=" & strComilla & "14.25" & strComilla & ">" & vbLf &
                strWorksheetColumn &
                "            <Row ss:AutoFitHeight=" & strComilla & "0" & strComilla & " ss:Height=" & strComilla & "15.75" & strComilla & ">" & vbLf &
                "                <Cell ss:MergeAcross=" & strComilla & CStr(Dgv.ColumnCount - 1) & strComilla & " ss:StyleID=" & strComilla & "s64" & strComilla & "><Data ss:Type=" & strComilla & "String" & strComilla & ">" & System.Security.SecurityElement.Escape(strTituloDatos) & "</Data></Cell>" & vbLf &
                "                <Cell ss:StyleID=" & strComilla & "s65" & strComilla & "/>" & vbLf &
                "            </Row>" & vbLf &
                strColumnas
            ' Everything up to and including the header row goes out in one write. Each data row
            ' is then written as soon as it is built, so the whole grid is never held in one
            ' string.
            stw.WriteLine(strFila_Out)

            Cursor.Current = Cursors.WaitCursor
            Dim strDatos As String = ""
            Dim strContenido As String = ""
            intColumnas = 0
            intFilas = 0
            strDatos = ""
            ' intFilas and intColumnas advance alongside the For Each variables, and cells are
            ' read through Dgv.Rows(intFilas).Cells(intColumnas). Both counters must be reset at
            ' the right moments for the positions to match.
            For Each rowl In Dgv.Rows
                Application.DoEvents()
                strDatos = "            <Row ss:AutoFitHeight=" & strComilla & "0" & strComilla & ">" & vbLf
                For Each col In Dgv.Columns
                    Application.DoEvents()

                    ' Nothing and empty text both become "-", so no data cell is left empty.
                    If Dgv.Rows(intFilas).Cells(intColumnas).Value Is Nothing Then
                        strContenido = "-"
                    ElseIf Dgv.Rows(intFilas).Cells(intColumnas).Value.ToString = "" Then
                        strContenido = "-"
                    Else
                        ' The value is converted implicitly to String. The ampersand is replaced
                        ' first so the entities added by the later replacements are not escaped
                        ' again: "A<B" becomes "A&lt;B", not "A&amp;lt;B".
                        strContenido = Dgv.Rows(intFilas).Cells(intColumnas).Value
                        strContenido = Replace(strContenido, "&", "&amp;")
                        strContenido = Replace(strContenido, "<", "&lt;")
                        strContenido = Replace(strContenido, ">", "&gt;")
                        strContenido = Replace(strContenido, strComilla, "&quot;")
                    End If

                    ' Every data cell is typed String, so numbers and dates reach the spreadsheet
                    ' as text.
                    strDatos = strDatos & "                <Cell ss:StyleID=" & strComilla & "s67" & strComilla & "><Data ss:Type=" & strComilla & "String" & strComilla & ">" & strContenido & "</Data></Cell>" & vbLf
                    intColumnas = intColumnas + 1

                    Application.DoEvents()
                Next
                strDatos = strDatos & "            </Row>"
                intFilas = intFilas + 1
                ' Column index restarts for the next row; without this reset the second row would
                ' read past the last column.
                intColumnas = 0

                Application.DoEvents()
                stw.WriteLine(strDatos)
            Next
            Cursor.Current = Cursors.Arrow

            strFila_Out = ""
            ' Closing block: it ends the table, adds worksheet options (page margins, print
            ' settings, pane selection) and closes the worksheet and workbook. It must follow all
            ' rows for the document to be well formed.
            strFila_Out = "        </Table>" & vbLf &
                "        <WorksheetOptions xmlns=" & strComilla & "urn:schemas-microsoft-com:office:excel" & strComilla & ">" & vbLf &
                "            <PageSetup>" & vbLf &
                "                <Header x:Margin=" & strComilla & "0.31496062992125984" & strComilla & "/>" & vbLf &
                "                <Footer x:Margin=" & strComilla & "0.31496062992125984" & strComilla & "/>" & vbLf &
                "                <PageMargins x:Bottom=" & strComilla & "0.78740157480314965" & strComilla & " x:Left=" & strComilla & "0.39370078740157483" & strComilla & " x:Right=" & strComilla & "0.39370078740157483" & strComilla & " x:Top=" & strComilla & "0.78740157480314965" & strComilla & "/>" & vbLf &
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
            stw.WriteLine(strFila_Out)
            ' Closing here flushes the file before the result is set. The Finally block closes
            ' again, which a StreamWriter tolerates.
            stw.Close()
            Cursor.Current = Cursors.Arrow
            f_blnExportarXMLExcel2003 = True

        Catch ex As Exception
            Dim strNombreFuncion As String = ""
            ' Any failure while writing is passed to f_blnError with an empty function name and
            ' turned into a False result instead of an exception.
            f_blnError(strNombreFuncion)
            f_blnExportarXMLExcel2003 = False
        Finally
            ' Runs on success and on failure, so the file handle is released even when a write
            ' fails partway.
            If stw IsNot Nothing Then stw.Close()
            stw = Nothing
        End Try
L0:
    End Function

    ''' <summary>
    ''' Accepts text that IsDate parses and whose four year characters lie between 1900 and 2100
    ''' inclusive. On failure it shows a message, selects part of the mask when bMotrarMensaje is
    ''' True, and returns False. On Error Resume Next means a mskFecha that is not a MaskedTextBox
    ''' makes the cast and focus lines fail silently.
    ''' </summary>
    Friend Function f_blnFechaCorrecta(ByVal mskFecha As Object, Optional ByVal bMotrarMensaje As Boolean = True) As Boolean
        On Error Resume Next
        Dim strMensaje As String = ""
        Dim strfecha As String

        ' Text comes from the MaskedTextBox when it has some; otherwise the check falls back to
        ' CStr of mskFecha itself.
        strfecha = DirectCast(mskFecha, MaskedTextBox).Text
        If strfecha Is Nothing Or strfecha.ToString.Length = 0 Then
            strfecha = CStr(mskFecha)
        End If

        f_blnFechaCorrecta = False

        ' IsDate follows the current culture's date rules, so the same text can pass on one
        ' machine and fail on another.
        If Not IsDate(strfecha) Then
            strMensaje = "Fecha o formato incorrecto."
            If bMotrarMensaje Then
                MsgBox(strMensaje, vbExclamation, "Atención")
                DirectCast(mskFecha, MaskedTextBox).Focus()
                DirectCast(mskFecha, MaskedTextBox).SelectionStart = 0
                DirectCast(mskFecha, MaskedTextBox).SelectionLength = 10
            End If
            Exit Function
        Else
            ' Year position: if characters 7 to 10 are numeric the text is read as dd/MM/yyyy with
            ' the year at position 7; otherwise characters 1 to 4 are tried, as in yyyy-MM-dd.
            Dim intAño As Integer = Val(Mid(strfecha, 7, 4))

            Dim intInicio As Byte
            If IsNumeric(Mid(strfecha, 7, 4)) = True Then
                intInicio = 7
            Else
                intInicio = 1
                intAño = Val(Mid(strfecha, intInicio, 4))
                If IsNumeric(Mid(strfecha, intInicio, 4)) = False Then
                    ' If neither position holds digits the function returns False with no message.
                    Exit Function
                End If
            End If

            ' Inclusive range: 1899 fails, while 1900 and 2100 pass.
            If Not ((Val(Mid(strfecha, intInicio, 4)) >= 1900) And (Val(Mid(strfecha, intInicio, 4)) <= 2100)) Then
                strMensaje = "El año " & CStr(Val(Mid(strfecha, 7, 4))) & " no es válido, debe estar entre [1900-2100]."
                If bMotrarMensaje Then
                    MsgBox(strMensaje, vbCritical, "Atención")
                    DirectCast(mskFecha, MaskedTextBox).Focus()
                    ' Selecting from position 6 for 4 characters highlights the year part of a
                    ' dd/MM/yyyy mask.
                    DirectCast(mskFecha, MaskedTextBox).SelectionStart = 6
                    DirectCast(mskFecha, MaskedTextBox).SelectionLength = 4
                End If
            Else
                f_blnFechaCorrecta = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Copies the current code into the form's g_strEnviar, shows it modally, then returns whatever
    ''' the form left there. If the form leaves the field unchanged, the caller gets its own code
    ''' back. Errors are ignored by Resume Next, which can leave strCodigo unchanged.
    ''' </summary>
    Friend Sub SeleccionarMarca(ByRef strCodigo As String)
        On Error Resume Next
        ' The default form instance keeps g_strEnviar between calls, which is why it is assigned
        ' before every ShowDialog.
        With frmMarcaSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Same round trip through frmTerceroSeleccionar, which is also told whether to show its
    ''' representative option before it opens.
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

    ''' <summary>
    ''' Same code round trip through frmArticuloSeleccionar.
    ''' </summary>
    Friend Sub SeleccionarArticulo(ByRef strCodigo As String)
        On Error Resume Next
        With frmArticuloSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Same code round trip through frmCotizacionSeleccionar.
    ''' </summary>
    Friend Sub SeleccionarCotizacion(ByRef strCodigo As String)
        On Error Resume Next
        With frmCotizacionSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Same code round trip through frmFacturaSeleccionar.
    ''' </summary>
    Friend Sub SeleccionarFactura(ByRef strCodigo As String)
        On Error Resume Next
        With frmFacturaSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Same code round trip through frmRemisionSeleccionar.
    ''' </summary>
    Friend Sub SeleccionarRemision(ByRef strCodigo As String)
        On Error Resume Next
        With frmRemisionSeleccionar
            .g_strEnviar = strCodigo
            .ShowDialog()
            strCodigo = .g_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Loads strReporte from the Reportes folder beside the executable and binds it to the rows of
    ''' strTablaVista filtered by strCondicion. The report is shown in frmReporteNet, and the grid
    ''' export follows when exporta is 1. With blnIncluyeWHERE True, strCondicion is appended after
    ''' a space exactly as given; otherwise " WHERE " is inserted before it.
    ''' </summary>
    Friend Sub ImprimirReporte(ByVal strTablaVista As String, ByVal strReporte As String, ByVal shoConstantePermiso As Short,
                      ByVal strTitulos As String, Optional strCondicion As String = Nothing, Optional ByVal blnIncluyeWHERE As Boolean = False)

        ' Errors anywhere in this procedure jump to L0 and are handed to f_blnError.
        On Error GoTo L0
        Dim strSQL As String

        ' Permission is checked before anything loads, so a user without select rights sees no
        ' form and no export.
        With SqlS.f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
            If .PermisoSelect = False Then
                Exit Sub
            End If
        End With

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = strTitulos
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strReporte, OpenReportMethod.OpenReportByDefault)
                ' Formula fields receive upper-cased single-quoted string literals. The report
                ' must define formulas named entidad, informacion and encabezado.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"

                ' In VB, comparing a String to Nothing is also true for "", so an empty condition
                ' produces an unfiltered "SELECT * FROM " plus the table name.
                If strCondicion = Nothing Then
                    strSQL = "SELECT * FROM " & strTablaVista
                Else
                    ' Example: table v_x with condition "id = 5" and the flag False gives "SELECT
                    ' * FROM v_x WHERE id = 5". With the flag True, a condition such as "WHERE id
                    ' = 5 ORDER BY id" is appended unchanged.
                    If blnIncluyeWHERE Then
                        strSQL = "SELECT * FROM " & strTablaVista & " " & strCondicion
                    Else
                        strSQL = "SELECT * FROM " & strTablaVista & " WHERE " & strCondicion
                    End If
                End If

                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
            End With

            Cursor.Current = Cursors.Arrow
            ' Modal: the export block below runs only after the user closes the report window.
            .ShowDialog()
        End With

        If exporta = 1 Then

            ' Reinserts the column removed on the previous pass, so indexes 0 to 42 below refer to
            ' the same columns every time. The check by Name prevents inserting it twice.
            If m_colFacturaQuitada IsNot Nothing AndAlso Not mdisysfacturacion.dgvfactura.Columns.Contains(m_colFacturaQuitada.Name) Then
                mdisysfacturacion.dgvfactura.Columns.Insert(0, m_colFacturaQuitada)
            End If
            ' With AutoGenerateColumns off, binding fills only the grid's designed columns, whose
            ' order the fixed indexes below depend on.
            mdisysfacturacion.dgvfactura.AutoGenerateColumns = False
            mdisysfacturacion.dgvfactura.Columns(1).DefaultCellStyle.Format = ""

            Dim sqlStr As String = strSQL
            With mdisysfacturacion.dgvfactura
                ' Binds the same SQL the report used, so the grid holds the same rows. DataMember
                ' must match the table name passed to f_dsDataSet.
                .DataSource = SqlS.f_dsDataSet(sqlStr, "tercero", cn, Nothing)
                .Refresh()
                .DataMember = "tercero"
            End With
            mdisysfacturacion.dgvfactura.Columns(2).DefaultCellStyle.Format = ""
            Dim i As Integer
            ' Writes the same constant values into fixed cells of every row.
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
            Dim a As Integer
            For a = 0 To mdisysfacturacion.dgvfactura.Rows.Count - 1

                ' Cell 16 holding "CR" becomes "Credito"; any other value, including Nothing or
                ' empty, becomes "Contado".
                If mdisysfacturacion.dgvfactura.Rows(a).Cells(16).Value = "CR" Then
                    mdisysfacturacion.dgvfactura.Rows(a).Cells(16).Value = "Credito"
                Else
                    mdisysfacturacion.dgvfactura.Rows(a).Cells(16).Value = "Contado"
                End If
                ' Display formats apply to whole columns, so setting them on any iteration affects
                ' every row.
                mdisysfacturacion.dgvfactura.Columns(2).DefaultCellStyle.Format = "MM/dd/yyyy"
                mdisysfacturacion.dgvfactura.Columns(12).DefaultCellStyle.Format = "MM/dd/yyy"
                mdisysfacturacion.dgvfactura.Columns(18).DefaultCellStyle.Format = "MM/dd/yyyy"
                ' Cell 38 is cell 19 times cell 24, and cell 42 is cell 38 times one hundredth of
                ' cell 39, passed through f_Val. Example: 2 and 50 give 100 in cell 38, and a cell
                ' 39 of 19 gives 100 × 0.19 = 19 before f_Val.
                mdisysfacturacion.dgvfactura.Rows(a).Cells(38).Value = mdisysfacturacion.dgvfactura.Rows(a).Cells(19).Value * mdisysfacturacion.dgvfactura.Rows(a).Cells(24).Value
                mdisysfacturacion.dgvfactura.Rows(a).Cells(42).Value = f_Val(mdisysfacturacion.dgvfactura.Rows(a).Cells(38).Value * f_Val(mdisysfacturacion.dgvfactura.Rows(a).Cells(39).Value / 100))
            Next

            Dim j As Integer
            ' A row whose cell 0 equals the previous row's is treated as a continuation, and its
            ' group-level cells are blanked. Keys A, A, B blank the second A row and keep B. This
            ' relies on the query returning rows of one group next to each other.
            For j = 0 To mdisysfacturacion.dgvfactura.Rows.Count - 1
                If j > 0 Then
                    If mdisysfacturacion.dgvfactura.Rows(j - 1).Cells(0).Value = mdisysfacturacion.dgvfactura.Rows(j).Cells(0).Value Then
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(1).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(2).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(4).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(5).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(6).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(7).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(12).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(14).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(15).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(16).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(17).Value = ""
                        mdisysfacturacion.dgvfactura.Rows(j).Cells(18).Value = ""
                    Else

                    End If
                End If
            Next

            ' Column 0 is removed only after the grouping loop has used it, and it is saved so the
            ' next pass can restore it. Afterwards every later column index in the grid is one
            ' lower.
            m_colFacturaQuitada = mdisysfacturacion.dgvfactura.Columns(0)
            mdisysfacturacion.dgvfactura.Columns.RemoveAt(0)


            ' Only an empty result produces a message; otherwise the grid is left filled for the
            ' user.
            If mdisysfacturacion.dgvfactura.RowCount > 0 Then
            Else

                MsgBox("No existen registros para exportar. ", vbOKOnly + vbInformation, g_strApp)
            End If

        End If

L0:
        ' Receives the errors trapped by On Error GoTo L0 and passes them to f_blnError with an
        ' empty function name.
        Dim strNombreFuncion As String = ""
        f_blnError(strNombreFuncion)

    End Sub

    ''' <summary>
    ''' Same report flow as the other overload, plus two optional headings, with no grid export.
    ''' Errors inside the Try are shown in a message box with the exception text, while the
    ''' permission check runs before it.
    ''' </summary>
    Friend Sub ImprimirReporte(ByVal strTablaVista As String, ByVal strReporte As String, ByVal shoConstantePermiso As Short,
                      ByVal strTitulos As String, ByVal strTitulos1 As String, ByVal strTitulos2 As String, Optional strCondicion As String = Nothing, Optional ByVal blnIncluyeWHERE As Boolean = False)

        With SqlS.f_Permiso("Seleccionar", shoConstantePermiso, g_strConexion)
            If .PermisoSelect = False Then
                Exit Sub
            End If
        End With

        Try
            Dim sql As String
            With frmReporteNet
                Cursor.Current = Cursors.WaitCursor
                .Text = strTitulos
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\" & strReporte, OpenReportMethod.OpenReportByDefault)
                    .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(strTitulos) & "'"
                    ' And evaluates both sides, but Nothing <> "" is False in VB, so a Nothing
                    ' heading is skipped without an exception. The intervalo and fecha formulas
                    ' keep the report's own text when their argument is empty.
                    If strTitulos1 IsNot Nothing And strTitulos1 <> "" Then
                        .DataDefinition.FormulaFields("intervalo").Text = "'" & UCase(strTitulos1) & "'"
                    End If
                    If strTitulos2 IsNot Nothing And strTitulos2 <> "" Then
                        .DataDefinition.FormulaFields("fecha").Text = "'" & UCase(strTitulos2) & "'"
                    End If


                    If strCondicion = Nothing Then
                        sql = "SELECT * FROM " & strTablaVista
                    Else
                        If blnIncluyeWHERE Then
                            sql = "SELECT * FROM " & strTablaVista & " " & strCondicion
                        Else
                            sql = "SELECT * FROM " & strTablaVista & " WHERE " & strCondicion
                        End If
                    End If
                    .SetDataSource(SqlS.f_dtDataTable(sql, g_strConexion))
                End With

                Cursor.Current = Cursors.Arrow
                .ShowDialog()
            End With


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads Checked late-bound from any object and returns "S" when it is true and "N" when it is
    ''' false. Nothing, an object without Checked, or a value that CBool rejects all end in the
    ''' Catch and return "N".
    ''' </summary>
    Friend Function f_strFalsoVerdadero(ByVal obj As Object) As String
        Try
            Dim strDato As String = ""
            strDato = If(CBool(obj.Checked), "S", "N")
            Return strDato
        Catch
            Return "N"
        End Try
    End Function

    ''' <summary>
    ''' Only "S" maps to True; any other text, including Nothing, maps to False. The If yields 1 or
    ''' 0, which converts to True or False.
    ''' </summary>
    Friend Function f_blnFalsoVerdadero(ByVal strDato As String) As Boolean
        Try
            Dim blnSte As Boolean = False
            blnSte = If(strDato = "S", 1, 0)
            Return blnSte
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Age in years is elapsed days divided by 365.25, the average year length with leap days, then
    ''' rounded. Example: 3652.5 days gives 10. Math.Round rounds midpoints to even, and a future
    ''' date gives a negative age.
    ''' </summary>
    Friend Function f_dblEdad(ByVal FechaNacimiento As Date, Optional ByVal intDecimales As Integer = 0) As Double
        Dim dbl As Double
        dbl = ((DateTime.Now.Subtract(FechaNacimiento).TotalDays) / 365.25)
        Return Math.Round(dbl, intDecimales)

    End Function

    ''' <summary>
    ''' Round trip of Codigo through the form's m_strEnviar. An omitted year is Nothing, which is 0
    ''' for Integer, so 0 or no argument loads g_intAñoProcesar. Naturaleza is upper-cased before
    ''' the form sees it.
    ''' </summary>
    Friend Sub SeleccionarNuevaCuentaContable(ByRef Codigo As String, ByVal Naturaleza As String, Optional ByVal SoloSeleccionarAuxiliar As Boolean = True, Optional ByVal AñoVigenciaCargar As Integer = Nothing)
        With frmSeleccionarNuevaCuentaContable
            .m_strEnviar = Codigo
            .m_intAñoVigenciaCargar = If(AñoVigenciaCargar = Nothing, g_intAñoProcesar, AñoVigenciaCargar)
            .m_blnSoloSeleccionarAuxiliar = SoloSeleccionarAuxiliar
            .m_strNaturalezaCuenta = Naturaleza.ToUpper
            .ShowDialog()
            Codigo = .m_strEnviar
        End With
    End Sub

    ''' <summary>
    ''' Colors every cell of row FilaActual from three case-insensitive S/N flags. Rec_Mov S with
    ''' neither flag gives default text, or DarkBlue for budgets. Only Req_Ter S gives DarkBlue and
    ''' only Req_cec S gives Maroon, whatever Rec_Mov is. Rec_Mov S with both flags gives
    ''' DarkMagenta. Rec_Mov N with both flags, or any value other than S or N, falls to default
    ''' text.
    ''' </summary>
    Friend Sub ColorearAuxiliar(ByVal dgv As DataGridView, ByVal Rec_Mov As String, ByVal FilaActual As Integer, Optional ByVal Req_Ter As String = "N", Optional ByVal Req_cec As String = "N", Optional ByVal EsPresupuesto As Boolean = False)
        Dim row As DataGridViewRow
        Dim i As Integer

        ' FilaActual must be a valid row index of dgv, or the indexer throws.
        row = dgv.Rows(FilaActual)
        For i = 0 To dgv.ColumnCount - 1
            If Rec_Mov.ToUpper = "S" And Req_Ter.ToUpper = "N" And Req_cec.ToUpper = "N" Then
                If EsPresupuesto = False Then
                    row.Cells(i).Style.ForeColor = SystemColors.WindowText
                Else
                    row.Cells(i).Style.ForeColor = Color.DarkBlue
                End If
            ElseIf Rec_Mov.ToUpper = "S" And Req_Ter.ToUpper = "S" And Req_cec.ToUpper = "N" Then
                row.Cells(i).Style.ForeColor = Color.DarkBlue
            ElseIf Rec_Mov.ToUpper = "S" And Req_Ter.ToUpper = "N" And Req_cec.ToUpper = "S" Then
                row.Cells(i).Style.ForeColor = Color.Maroon
            ElseIf Rec_Mov.ToUpper = "S" And Req_Ter.ToUpper = "S" And Req_cec.ToUpper = "S" Then
                row.Cells(i).Style.ForeColor = Color.DarkMagenta
            ElseIf Rec_Mov.ToUpper = "N" And Req_Ter.ToUpper = "S" And Req_cec.ToUpper = "N" Then
                row.Cells(i).Style.ForeColor = Color.DarkBlue
            ElseIf Rec_Mov.ToUpper = "N" And Req_Ter.ToUpper = "N" And Req_cec.ToUpper = "S" Then
                row.Cells(i).Style.ForeColor = Color.Maroon
            Else
                row.Cells(i).Style.ForeColor = SystemColors.WindowText
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns False with a message when any con_periodo_cierre row's range includes the date, and
    ''' True otherwise. Dates are compared as yyyyMMdd text, which orders the same way as the dates.
    ''' A strFecha that CDate cannot parse goes to L0, is passed to f_blnError, and the function
    ''' returns its default False.
    ''' </summary>
    Friend Function f_dblPeriodoCerrado(ByVal strFecha As String, ByVal strCuentaBanco As String) As Boolean
        On Error GoTo L0
        Dim dtbFecha As DataTable
        Dim intMes As Integer = Month(CDate(strFecha))
        Dim intAño As Integer = Year(CDate(strFecha))

        ' The date is formatted as yyyyMMdd on both bounds, so a range whose fecha_inicial and
        ' fecha_final equal the date still counts as closed.
        dtbFecha = SqlS.f_dtDataTable("SELECT * FROM con_periodo_cierre WHERE fecha_inicial <='" & Format(CDate(strFecha), "yyyyMMdd") & "' AND fecha_final >='" & Format(CDate(strFecha), "yyyyMMdd") & "'", g_strConexion)

        If dtbFecha.Rows.Count > 0 Then
            MsgBox("No se puede realizar esta operación porque el período se encuentra cerrado.", vbInformation, g_strApp)
            Return False
        End If

        Return True
L0:
        Dim strFuncion As String = ""
        f_blnError(strFuncion)
    End Function

End Module
End Namespace
