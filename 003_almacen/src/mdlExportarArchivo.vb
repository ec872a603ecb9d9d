''' <summary>
''' Writes tabular data to a file the user picks, either as delimited text or as an Excel 2003 XML
''' spreadsheet (SpreadsheetML). Each format has two overloads. One reads the cells of a
''' DataGridView. The other runs a SQL command through SqlS.f_dtDataTable with g_strConexion and
''' reads the returned DataTable. Every function checks for rows, asks for a path with a
''' SaveFileDialog, returns False on cancel, and then opens a StreamWriter that overwrites the
''' chosen file. Only the SQL overloads read and set the two module flags, one per format, so a
''' second SQL export of the same format is refused while one is running.
''' </summary>
Module mdlExportarArchivo

    'Inicializar variables
    Friend blnExportandoArchivoPlano As Boolean
    ''' <summary>
    ''' Same guard as blnExportandoArchivoPlano, but used only by the SQL overload of
    ''' f_blnExportarXMLExcel2003. The DataGridView overloads neither check nor set either flag.
    ''' </summary>
    Friend blnExportandoArchivoXML As Boolean

    ''' <summary>
    ''' Writes every row and column of xDgv in grid order as one line of separator-joined fields. An
    ''' optional title line and header line come first, and an optional record count comes last. It
    ''' returns True only after the file is written. An empty grid, a cancelled dialog or an
    ''' exception all give False, because Exit Function leaves the Boolean at its default. When
    ''' blnPonerComilla is True, every field is quoted, numbers and dates included.
    ''' </summary>
    Friend Function f_blnExportarArchivoPlano(xDgv As DataGridView, ByVal strTitulo As String, Optional ByVal chCaraterSeparador As Char = ";"c, Optional ByVal blnIcluirTitulo As Boolean = True, Optional ByVal blnIncluirEncabezados As Boolean = True, Optional ByVal blnIncluirTotalRegistros As Boolean = True, Optional ByVal strNombreArchivo As String = Nothing, Optional ByVal strNombreExtencionArchivo As String = "csv", Optional ByVal blnPonerComilla As Boolean = True, Optional ByVal blnIncluirHoraNombreArchivo As Boolean = True) As Boolean
        'Exporta los datos de un DataGridView a un archivo plano

        Dim fName As String = ""
        Dim CurFecha As String = ""
        Dim Col As Int32 = 0
        Dim Row As Integer = 0
        Dim strRegistroArchivoPlano As String = ""
        Dim SfdFile As New SaveFileDialog
        Dim strComilla As String

        ' Holds only the optional timestamp suffix that is appended to the suggested file name,
        ' not a full path.
        Dim strPathArchivo As String = "" 'Contendra el TotalPath del archivo a crear

        ' Checked before the dialog opens, so an empty grid shows a notice and returns False
        ' without creating any file.
        If xDgv.RowCount = 0 Then
            MessageBox.Show("No hay datos a exportar.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        'Indicar si se van a exportar los campos de cualquier tipo (número, fecha, texto...) entre comillas
        If blnPonerComilla Then
            strComilla = Chr(34)
        Else
            ' With quoting off, strComilla is empty. VB's Replace returns the text unchanged when
            ' the search string is empty, so the quote-doubling step below does nothing and fields
            ' are written raw.
            strComilla = ""
        End If

        'Incluir la hora del momento en que se exporta el archivo
        If blnIncluirHoraNombreArchivo Then
            ' Dots stand in for the time colons because colons are not allowed in Windows file
            ' names. H gives a 24-hour hour with no leading zero.
            strPathArchivo = "_" & Format(Now, "yyyy.MM.dd_H.mm.ss")
        Else
            strPathArchivo = ""
        End If

        With SfdFile
            .Filter = "Archivos (*.CSV)|*.csv|Archivos (*.TXT)|*.txt"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = strNombreExtencionArchivo
            .CheckFileExists = False
            ' The user is asked before an existing file is replaced. This matters because the
            ' writer below truncates the file instead of appending to it.
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' strNombreArchivo, when given, replaces the title as the base of the suggested name.
            ' Either way the timestamp suffix is appended, so a title of Inventario becomes
            ' Inventario_ followed by the formatted time.
            If strNombreArchivo Is Nothing Then
                .FileName = strTitulo & strPathArchivo
            Else
                .FileName = strNombreArchivo & strPathArchivo
            End If

            ' Cancel leaves before any file is touched, and the function returns False.
            If .ShowDialog = DialogResult.Cancel Then
                Exit Function
            End If

            If .FileName = "" Then
                Exit Function
            Else
                'Tomar el valor del Contexto
                fName = .FileName
            End If
        End With

        'Exportar datos
        Dim swStreamWriter As IO.StreamWriter = Nothing
        Try
            ' The False argument truncates an existing file. The bytes use Encoding.Default, the
            ' process default encoding.
            swStreamWriter = New IO.StreamWriter(fName, False, System.Text.Encoding.Default)

            'Inluir el titulo 
            If blnIcluirTitulo Then
                ' The title line carries a trailing separator, so it parses as two fields with the
                ' second one empty.
                swStreamWriter.WriteLine(strTitulo & chCaraterSeparador)
                swStreamWriter.Flush()
            End If

            'Crear encabezados de las columnas del DataGridView
            'Incluir los nombres (HeaderText) del DataGridView
            If blnIncluirEncabezados Then
                With xDgv
                    For Col = 0 To .ColumnCount - 1
                        ' A missing HeaderText still produces an empty quoted field. This keeps
                        ' every header line at ColumnCount fields, aligned with the data lines
                        ' below.
                        If .Columns(Col).HeaderText Is Nothing Then
                            strRegistroArchivoPlano += strComilla & strComilla & chCaraterSeparador
                        Else
                            strRegistroArchivoPlano += strComilla & .Columns(Col).HeaderText & strComilla & chCaraterSeparador
                        End If
                    Next

                    ' Each field was appended with a trailing separator, so the last character is
                    ' cut. With quotes and ';', headers A and B build "A";"B"; and are written as
                    ' "A";"B". With zero columns the string is empty, Remove throws, and the Catch
                    ' shows the message.
                    swStreamWriter.WriteLine(strRegistroArchivoPlano.Remove(strRegistroArchivoPlano.Length - 1, 1))
                    swStreamWriter.Flush()
                End With
            End If

            ' Cleared after the header line so the first data row does not start with the header
            ' text. It is already empty when headers are skipped.
            strRegistroArchivoPlano = ""

            'Exportar información
            With xDgv
                For Row = 0 To .RowCount - 1
                    For Col = 0 To .ColumnCount - 1
                        ' A cell whose Value is Nothing becomes an empty quoted field. A DBNull
                        ' value is not Nothing, but its ToString is empty, so it ends up the same.
                        If .Rows(Row).Cells(Col).Value Is Nothing Then
                            strRegistroArchivoPlano += strComilla & strComilla & chCaraterSeparador
                        Else
                            ' Quotes inside a value are doubled before the value is wrapped, the
                            ' usual CSV escape. For example, She said "hi" is written as "She said
                            ' ""hi""".
                            strRegistroArchivoPlano += strComilla & Replace(.Rows(Row).Cells(Col).Value.ToString, strComilla, strComilla & strComilla) & strComilla & chCaraterSeparador 'se cambio debido a que no convertia unas columnas a String (boleanos)
                        End If
                    Next

                    ' The trailing separator is removed for each row as well. The row buffer is
                    ' then cleared so rows do not pile up.
                    swStreamWriter.WriteLine(strRegistroArchivoPlano.Remove(strRegistroArchivoPlano.Length - 1, 1))
                    swStreamWriter.Flush()
                    strRegistroArchivoPlano = "" 'Limpiar
                Next
            End With

            'Adicionar al final el total de registros
            If blnIncluirTotalRegistros Then
                ' FormatNumber with 0 decimals groups digits by the current culture, so 1234 rows
                ' may appear as 1,234 or 1.234. The line starts with a space and ends with a
                ' separator.
                swStreamWriter.WriteLine(" Total Registros (" & FormatNumber(xDgv.RowCount, 0) & ")" & chCaraterSeparador)
                swStreamWriter.Flush()
            End If

            ' Closed here so the file is complete before the success message appears. The Finally
            ' closes it again, and a StreamWriter accepts a repeated Close.
            swStreamWriter.Close()
            MessageBox.Show("Información exportada con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True

        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " _
            & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Return Nothing in a Boolean function gives False, so callers see the same result as
            ' for a cancel.
            Return Nothing
        Finally
            ' Runs on every path out of the Try, including the Return statements, so the file
            ' handle is released after an exception too.
            If swStreamWriter IsNot Nothing Then swStreamWriter.Close()
            swStreamWriter = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Runs StrComandoSQLExportar and writes the resulting DataTable as '|'-separated lines by
    ''' default. It writes a title line with the record count, a line of quoted column names, and
    ''' then one line per row with every field quoted. Unlike the grid overload it takes no layout
    ''' options, always quotes, and shows no message on success or failure. Refusal, cancel and
    ''' exceptions all return False.
    ''' </summary>
    Friend Function f_blnExportarArchivoPlano(ByVal StrComandoSQLExportar As String, ByVal strTitulo As String, Optional ByVal chCaraterSeparador As Char = "|"c) As Boolean
        'Exporta los datos de una consulta SQL a un archivo plano

        Dim fName As String = ""
        Dim SfdFile As New SaveFileDialog
        Dim dtFuente As DataTable
        Dim col As Integer = 0
        Dim row As Integer = 0
        Dim strMensaje As String
        Dim strRegistroArchivoPlano As String = String.Empty

        ' Refuses a second plain export while one is still running, such as one started from a
        ' click that DoEvents lets through during the loops below. The refused call returns False.
        If blnExportandoArchivoPlano Then
            strMensaje = "En éste momento no se puede realizar ésta acción ya que se encuentra exportando otra información. Imposible continuar."
            MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
        Else

            ' The query runs before the dialog, so it runs in full even if the user then cancels.
            dtFuente = SqlS.f_dtDataTable(StrComandoSQLExportar, g_strConexion)
            ' This throw is outside the Try, so an empty result reaches the caller as an
            ' ArgumentException rather than a False return. No file is created and the flag is not
            ' touched.
            If dtFuente.Rows.Count = 0 Then Throw New ArgumentException("Argumentos no válidos.")

            'Pedir la ubicación donde se va a guardar el documento
            With SfdFile
                .Filter = "Archivos (*.CSV)|*.csv|Archivos (*.TXT)|*.txt|Todos los archivos (*.*)|*.*"
                .InitialDirectory = My.Application.Info.DirectoryPath
                .DefaultExt = "csv"
                .CheckFileExists = False
                .OverwritePrompt = True
                .Title = "Guardar archivo [" & strTitulo & "]"
                ' The suggested name already ends in .csv and uses a day-first timestamp
                ' containing a space, unlike the grid overload's suffix.
                .FileName = strTitulo & "_" & Format(Now, "dd.MM.yyyy H.mm.ss") & ".csv"

                If .ShowDialog = DialogResult.Cancel Then Exit Function
                If .FileName = "" Then Exit Function Else fName = .FileName 'Tomar el valor del Contexto
            End With

            'Exportar datos
            Dim swEv As IO.StreamWriter = Nothing
            Try
                ' Set only once a path is known, so a cancelled dialog never leaves the flag on.
                blnExportandoArchivoPlano = True

                ' Truncates any existing file at the chosen path before writing the title line,
                ' which includes the formatted row count.
                swEv = New IO.StreamWriter(fName, False, System.Text.Encoding.Default)

                'Apuntar encabezados
                swEv.WriteLine(strTitulo & chCaraterSeparador & " - Registros (" & FormatNumber(dtFuente.Rows.Count, 0) & ")")

                Cursor.Current = Cursors.WaitCursor

                'Obtener el encabezado
                For col = 0 To dtFuente.Columns.Count - 1
                    My.Application.DoEvents()
                    ' Header fields are always wrapped in quotes here; this overload has no option
                    ' to turn quoting off.
                    strRegistroArchivoPlano &= Chr(34) & dtFuente.Columns(col).ColumnName & Chr(34) & chCaraterSeparador
                Next

                'Escribir los encabezados
                swEv.WriteLine(strRegistroArchivoPlano.Remove(strRegistroArchivoPlano.Length - 1, 1)) 'Evitar enviar el último separador
                strRegistroArchivoPlano = String.Empty 'Limpiar

                col = 0

                Cursor.Current = Cursors.Arrow
                Cursor.Current = Cursors.WaitCursor

                ' Rows are written in DataTable order, one WriteLine per row, with each row
                ' assembled in strRegistroArchivoPlano first.
                For row = 0 To dtFuente.Rows.Count - 1 'Apuntar cada registro
                    My.Application.DoEvents()

                    For col = 0 To dtFuente.Columns.Count - 1
                        My.Application.DoEvents()
                        ' Concatenating with an empty string turns a DBNull value into an empty
                        ' string before Replace runs. Embedded quotes are doubled, so 5" pipe is
                        ' written as "5"" pipe".
                        strRegistroArchivoPlano &= Chr(34) & Replace(dtFuente.Rows(row).Item(col) & "", Chr(34), Chr(34) & Chr(34)) & Chr(34) & chCaraterSeparador
                    Next

                    'Escribir registro
                    swEv.WriteLine(strRegistroArchivoPlano.Remove(strRegistroArchivoPlano.Length - 1, 1)) 'Evitar enviar el último separador

                    strRegistroArchivoPlano = String.Empty 'Limpiar
                    col = 0 'Reiniciar el valor
                Next

                swEv.Close()

                ' Cleared here on success, and again in Finally, which also covers the exception
                ' path.
                blnExportandoArchivoPlano = False
                Cursor.Current = Cursors.Arrow

                Return True
            Catch ex As Exception
                blnExportandoArchivoPlano = False
                ' The exception is swallowed; the caller only sees False and no message is shown.
                Return False
            Finally
                blnExportandoArchivoPlano = False
                ' Releases the file on every exit from the Try, including the Return statements.
                If swEv IsNot Nothing Then swEv.Close()
                swEv = Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' Writes xDgv as a one-sheet SpreadsheetML workbook. It has a fixed header with document
    ''' properties, window settings, and the Default style plus five named styles. Then come a
    ''' merged title row, an upper-case header row and one row per grid row, followed by fixed
    ''' page-setup options. Every data cell is typed String, so numbers and dates arrive as text.
    ''' Lines are flushed as they are written. Returns True on success and False on an empty grid,
    ''' cancel or exception.
    ''' </summary>
    Friend Function f_blnExportarXMLExcel2003(ByVal xDgv As DataGridView, ByVal strTitulo As String) As Boolean
        'Exporta los datos de un DataGridView a un archivo XML

        Dim Fname As String = ""
        Dim CurFecha As String = ""
        Dim Col As Int32 = 0
        Dim Row As Integer = 0
        Dim SfdFile As New SaveFileDialog
        ' The creation time in UTC with a Z suffix, the form the Created document property uses.
        Dim strFormatoFecha As String = Format(Now.ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now.ToUniversalTime, "HH:mm:ss") & "Z" '2012-05-04T22:49:42Z
        ' The double-quote character, used to build every attribute value below.
        Dim Q As Char = Chr(34)
        Dim strEstilos As String
        Dim strTotalRegistros As String
        Dim strCuerpoDGV As String
        Dim strCampos As String
        Dim strbEncabezado As String

        strEstilos = ""
        strTotalRegistros = ""
        strCuerpoDGV = ""
        strCampos = ""
        strbEncabezado = ""

        ' Checked before the dialog opens, so an empty grid creates no file.
        If xDgv.RowCount = 0 Then
            MessageBox.Show("No hay datos a exportar.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        'Pedir la ubicación donde se va a guardar el documento
        With SfdFile
            .Filter = "Archivos (*.XML)|*.xml"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' The suggested name includes .xml and a year-first timestamp that has no colons.
            .FileName = strTitulo & "_" & Format(Now, "yyyy.MM.dd_H.mm.ss") & ".xml"
            If .ShowDialog = DialogResult.Cancel Then
                Exit Function
            End If

            If .FileName = "" Then
                Exit Function
            Else
                Fname = .FileName
            End If
        End With

        'Exportar datos
        Dim swEv As IO.StreamWriter = Nothing
        Try
            swEv = New IO.StreamWriter(Fname, False, System.Text.Encoding.Default)
            Dim strTA001 As String

            ' SecurityElement.Escape replaces <, >, &, double quote and apostrophe with entities,
            ' so the title is valid inside the Data element of the merged cell.
            strTA001 = System.Security.SecurityElement.Escape(strTitulo)
            Cursor.Current = Cursors.WaitCursor
            'Por defecto Excel incorpora 2 separadores (SheetNames), en dado caso estos separadores huerfanos harian que no se pudiera exportar el correcto 
            'Entonces inicializar variables de excel con los parámetros para poder exportar correctamente la información

            swEv.WriteLine("<?xml version=" & Q & "1.0" & Q & " encoding=" & Q & "ISO-8859-1" & Q & "?>")
            ' The mso-application processing instruction tells Windows to open the .xml file with
            ' Excel.
            swEv.WriteLine("<?mso-application progid=" & Q & "Excel.Sheet" & Q & "?>")
            swEv.WriteLine("<Workbook xmlns=" & Q & "urn:schemas-microsoft-com:office:spreadsheet" & Q)
            swEv.WriteLine("    xmlns:o=" & Q & "urn:schemas-microsoft-com:office:office" & Q)
            swEv.WriteLine("    xmlns:x=" & Q & "urn:schemas-microsoft-com:office:excel" & Q)
            swEv.WriteLine("    xmlns:ss=" & Q & "urn:schemas-microsoft-com:office:spreadsheet" & Q)
            swEv.WriteLine("    xmlns:html=" & Q & "http://www.w3.org/TR/REC-html40" & Q & ">" & Q)
            swEv.WriteLine("    <DocumentProperties xmlns=" & Q & "urn:schemas-microsoft-com:office:office" & Q & ">")
            swEv.WriteLine("        <Author>AutorEjemplo</Author>")
            swEv.WriteLine("        <LastAuthor>AutorEjemplo</LastAuthor>")
            swEv.WriteLine("        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>")
            swEv.WriteLine("        <Created>" & strFormatoFecha & "</Created>")
            swEv.WriteLine("        <Version>12.00</Version>")
            swEv.WriteLine("    </DocumentProperties>")
            swEv.WriteLine("    <ExcelWorkbook xmlns=" & Q & "urn:schemas-microsoft-com:office:excel" & Q & ">")
            swEv.WriteLine("        <WindowHeight>9525</WindowHeight>")
            swEv.WriteLine("        <WindowWidth>15315</WindowWidth>")
            swEv.WriteLine("        <WindowTopX>0</WindowTopX>")
            swEv.WriteLine("        <WindowTopY>30</WindowTopY>")
            swEv.WriteLine("        <ProtectStructure>False</ProtectStructure>")
            swEv.WriteLine("        <ProtectWindows>False</ProtectWindows>")
            swEv.WriteLine("    </ExcelWorkbook>")
            ' Rows and cells below refer to these style IDs. The table and columns use s62, the
            ' merged title cell s64 and the empty cell after it s65. Header cells use s66 and data
            ' cells s67, so renaming a style means changing its references too.
            swEv.WriteLine("    <Styles>")
            swEv.WriteLine("        <Style ss:ID=" & Q & "Default" & Q & " ss:Name=" & Q & "Normal" & Q & ">")
            swEv.WriteLine("            <Alignment ss:Vertical=" & Q & "Bottom" & Q & "/>")
            swEv.WriteLine("            <Borders/>")
            swEv.WriteLine("            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "11" & Q & " ss:Color=" & Q & "#000000" & Q & "/>")
            swEv.WriteLine("            <Interior/>")
            swEv.WriteLine("            <NumberFormat/>")
            swEv.WriteLine("            <Protection/>")
            swEv.WriteLine("        </Style>")
            swEv.WriteLine("        <Style ss:ID=" & Q & "s62" & Q & ">")
            swEv.WriteLine("            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "11" & Q & " ss:Color=" & Q & "#000000" & Q & "/>")
            swEv.WriteLine("        </Style>")
            swEv.WriteLine("        <Style ss:ID=" & Q & "s64" & Q & ">")
            swEv.WriteLine("            <Alignment ss:Horizontal=" & Q & "Center" & Q & " ss:Vertical=" & Q & "Bottom" & Q & "/>")
            swEv.WriteLine("            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "12" & Q & " ss:Color=" & Q & "#000000" & Q)
            swEv.WriteLine("                ss:Bold=" & Q & "1" & Q & "/>")
            swEv.WriteLine("        </Style>")
            swEv.WriteLine("        <Style ss:ID=" & Q & "s65" & Q & ">")
            swEv.WriteLine("            <Alignment ss:Vertical=" & Q & "Bottom" & Q & "/>")
            swEv.WriteLine("            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "12" & Q & " ss:Color=" & Q & "#000000" & Q)
            swEv.WriteLine("                ss:Bold=" & Q & "1" & Q & "/>")
            swEv.WriteLine("        </Style>")
            swEv.WriteLine("        <Style ss:ID=" & Q & "s66" & Q & ">")
            swEv.WriteLine("            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "11" & Q & " ss:Color=" & Q & "#000000" & Q)
            swEv.WriteLine("                ss:Bold=" & Q & "1" & Q & "/>")
            swEv.WriteLine("        </Style>")
            swEv.WriteLine("        <Style ss:ID=" & Q & "s67" & Q & " > ")
            swEv.WriteLine("            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Color=" & Q & "#000000" & Q & "/>")
            swEv.WriteLine("        </Style>")
            swEv.WriteLine("    </Styles>")
            swEv.WriteLine("    <Worksheet ss:Name=" & Q & "Hoja1" & Q & " > ")
            ' These defaults apply to any column or row that sets no width or height of its own.
            swEv.WriteLine("        <Table x:FullColumns=" & Q & "1" & Q & " x:FullRows=" & Q & "1" & Q & " ss:StyleID=" & Q & "s62" & Q & " ss:DefaultColumnWidth=" & Q & "60" & Q)
            swEv.WriteLine("            ss:DefaultRowHeight=" & Q & "14.25" & Q & ">")
            swEv.Flush()

            With xDgv
                ' One Column element per grid column, each with AutoFitWidth off and a fixed width
                ' of 56.25. This gives the Table as many column definitions as cells per row.
                For Col = 0 To .ColumnCount - 1
                    swEv.WriteLine("            <Column ss:StyleID=" & Q & "s62" & Q & " ss:AutoFitWidth=" & Q & "0" & Q & " ss:Width=" & Q & "56.25" & Q & "/>")
                    swEv.Flush()
                Next
                swEv.WriteLine("            <Row ss:AutoFitHeight=" & Q & "0" & Q & " ss:Height=" & Q & "15.75" & Q & ">")
                ' MergeAcross counts the extra cells to span, so ColumnCount - 1 makes the title
                ' cover every column; 5 columns give MergeAcross="4". The s65 cell after it falls
                ' one column past the last grid column.
                swEv.WriteLine("                <Cell ss:MergeAcross=" & Q & CStr(.ColumnCount - 1) & Q & " ss:StyleID=" & Q & "s64" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & strTA001 & "</Data></Cell>")
                swEv.WriteLine("                <Cell ss:StyleID=" & Q & "s65" & Q & "/>")
                swEv.WriteLine("            </Row>")
                swEv.Flush()

                'Exportar las cabeceras de las columnas
                swEv.WriteLine("            <Row ss:AutoFitHeight=" & Q & "0" & Q & " ss:Height=" & Q & "15" & Q & ">")
                swEv.Flush()
                For Col = 0 To .ColumnCount - 1
                    ' Uses HeaderText, not the column Name, upper-cased with the current culture
                    ' and then escaped.
                    strbEncabezado = "                <Cell ss:StyleID=" & Q & "s66" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & System.Security.SecurityElement.Escape(xDgv.Columns(Col).HeaderText.ToString.ToUpper) & _
                                "</Data></Cell>"

                    swEv.WriteLine(strbEncabezado)
                    swEv.Flush()
                Next
                swEv.WriteLine("            </Row>")
                swEv.Flush()

                'Exportar datos
                Cursor.Current = Cursors.Arrow
                Cursor.Current = Cursors.WaitCursor
                strCuerpoDGV = ""
                For Row = 0 To .RowCount - 1
                    ' DoEvents once per row and once per cell keeps the window repainting during
                    ' long exports. It also lets other UI events run in the middle of the export.
                    Application.DoEvents()
                    swEv.WriteLine("            <Row ss:AutoFitHeight=" & Q & "0" & Q & ">")
                    swEv.Flush()
                    For Col = 0 To .ColumnCount - 1
                        Application.DoEvents()
                        'PARA EVITAR CAMPOS EN BLANCO
                        If .Rows(Row).Cells(Col).Value Is Nothing Then
                            ' A cell that is Nothing or empty is written as a dash, so no Data
                            ' element is ever empty.
                            strCampos = "-"
                        ElseIf .Rows(Row).Cells(Col).Value.ToString = "" Then
                            strCampos = "-"
                        Else
                            strCampos = .Rows(Row).Cells(Col).Value.ToString
                            ' The ampersand must be replaced first. Otherwise the "&" produced by
                            ' &lt;, &gt;, &quot; or &apos; would be escaped again, giving &amp;lt;
                            ' instead of &lt;.
                            strCampos = Replace(strCampos, "&", "&amp;")
                            strCampos = Replace(strCampos, "<", "&lt;")
                            strCampos = Replace(strCampos, ">", "&gt;")
                            strCampos = Replace(strCampos, Q, "&quot;")
                            ' Double quotes and apostrophes become entities as well. For example,
                            ' Tom & "Jerry" is written as Tom &amp; &quot;Jerry&quot;.
                            strCampos = Replace(strCampos, "'", "&apos;")
                        End If

                        ' Every data cell is typed String whatever the value, so each cell keeps
                        ' its value's ToString text; for example, 007 stays 007.
                        strbEncabezado = "                <Cell ss:StyleID=" & Q & "s67" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & strCampos & _
                                "</Data></Cell>"

                        swEv.WriteLine(strbEncabezado)
                        swEv.Flush()
                    Next
                    swEv.WriteLine("            </Row>")
                    swEv.Flush()
                Next

            End With

            Cursor.Current = Cursors.Arrow

            ' Closes the Table; the WorksheetOptions that follow are fixed text and do not depend
            ' on the data.
            swEv.WriteLine("        </Table>")
            swEv.WriteLine("        <WorksheetOptions xmlns=" & Q & "urn:schemas-microsoft-com:office:excel" & Q & ">")
            swEv.WriteLine("            <PageSetup>")
            swEv.WriteLine("                <Header x:Margin=" & Q & "0.31496062992125984" & Q & "/>")
            swEv.WriteLine("                <Footer x:Margin=" & Q & "0.31496062992125984" & Q & "/>")
            swEv.WriteLine("                <PageMargins x:Bottom=" & Q & "0.78740157480314965" & Q & " x:Left=" & Q & "0.39370078740157483" & Q & " x:Right=" & Q _
            & "0.39370078740157483" & Q & " x:Top=" & Q & "0.78740157480314965" & Q & "/>")
            swEv.WriteLine("            </PageSetup>")
            swEv.WriteLine("            <Unsynced/>")
            swEv.WriteLine("            <Print>")
            swEv.WriteLine("                <ValidPrinterInfo/>")
            swEv.WriteLine("                <PaperSizeIndex>5</PaperSizeIndex>")
            swEv.WriteLine("                <HorizontalResolution>300</HorizontalResolution>")
            swEv.WriteLine("                <VerticalResolution>300</VerticalResolution>")
            swEv.WriteLine("            </Print>")
            swEv.WriteLine("            <Selected/>")
            swEv.WriteLine("            <Panes>")
            swEv.WriteLine("                <Pane>")
            swEv.WriteLine("                    <Number>3</Number>")
            swEv.WriteLine("                    <ActiveRow>1</ActiveRow>")
            swEv.WriteLine("                    <ActiveCol>3</ActiveCol>")
            swEv.WriteLine("                </Pane>")
            swEv.WriteLine("            </Panes>")
            swEv.WriteLine("            <ProtectObjects>False</ProtectObjects>")
            swEv.WriteLine("            <ProtectScenarios>False</ProtectScenarios>")
            swEv.WriteLine("        </WorksheetOptions>")
            swEv.WriteLine("    </Worksheet>")
            swEv.WriteLine("</Workbook>")

            swEv.Flush()
            ' Closed here so the file is complete before the success message. The Finally closes
            ' it again, which a StreamWriter accepts.
            swEv.Close()

            Cursor.Current = Cursors.Arrow
            MessageBox.Show("Información exportada con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True

        Catch ex As Exception
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " _
            & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Return Nothing gives False for a Boolean function, matching the cancel result.
            Return Nothing
        Finally
            ' Runs on every exit from the Try, so the file handle is released even after an
            ' exception while writing.
            If swEv IsNot Nothing Then swEv.Close()
            swEv = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Runs StrComandoSQLExportar and writes the result in the same SpreadsheetML layout as the
    ''' grid overload, but builds the whole document in memory as one string and writes it at the
    ''' end. Unlike the grid version, it types each cell as Number, DateTime or String based on its
    ''' text, and adds the record count to the title. It reports failure only through a False
    ''' return.
    ''' </summary>
    Friend Function f_blnExportarXMLExcel2003(ByVal StrComandoSQLExportar As String, ByVal strTitulo As String) As Boolean
        'Exporta los datos de una consulta SQL a un archivo XML

        Dim fName As String = ""
        Dim dtDatos As DataTable 'Prepara el DataTable
        Dim Col As Int32 = 0
        Dim Row As Integer = 0
        Dim SfdFile As New SaveFileDialog
        Dim strFormatoFecha As String = Format(Now.ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now.ToUniversalTime, "HH:mm:ss") & "Z" '2012-05-04T22:49:42Z
        Dim Q As Char = Chr(34)
        Dim strMensaje As String
        Dim strCelda As String
        Dim strCeldas As String
        Dim strEncabezadosCeldas As String

        ' Refuses a second XML export while one is running, such as one reached through the
        ' DoEvents calls below. The refused call returns False.
        If blnExportandoArchivoXML Then
            strMensaje = "En éste momento no se puede realizar ésta acción ya que se encuentra exportando otra información. Imposible continuar."
            MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
        Else

            ' The query runs before the dialog, so it runs in full even if the user cancels.
            dtDatos = SqlS.f_dtDataTable(StrComandoSQLExportar, g_strConexion)
            ' Thrown outside the Try, so the caller receives the exception, no file is made and
            ' the flag stays False.
            If dtDatos.Rows.Count = 0 Then Throw New ArgumentException("Argumentos no válidos.")

            'Pedir la ubicación donde se va a guardar el documento
            With SfdFile
                .Filter = "Archivos (*.XML)|*.xml|Todos los archivos (*.*)|*.*"
                .InitialDirectory = My.Application.Info.DirectoryPath
                .DefaultExt = "xml"
                .CheckFileExists = False
                .OverwritePrompt = True
                .Title = "Guardar archivo [" & strTitulo & "]"
                .FileName = strTitulo & "_" & Format(Now, "dd.MM.yyyy H.mm.ss") & ".xml"

                If .ShowDialog = DialogResult.Cancel Then Exit Function
                If .FileName = "" Then Exit Function Else fName = .FileName 'Tomar el valor del contexto
            End With

            'Exportar datos
            Dim swEv As IO.StreamWriter = Nothing
            Try
                ' Set only after a path is chosen, so cancelling never leaves the flag on.
                blnExportandoArchivoXML = True

                'Crear en formato XML
                swEv = New IO.StreamWriter(fName, False, System.Text.Encoding.Default)
                Dim strTA001 As String
                ' The title and formatted count are escaped once for the merged title cell. For
                ' example, Ventas with 1234 rows gives Ventas - Registros (1,234) under a culture
                ' that groups digits with commas.
                strTA001 = System.Security.SecurityElement.Escape(strTitulo & " - Registros (" & FormatNumber(dtDatos.Rows.Count, 0) & ")")

                Cursor.Current = Cursors.WaitCursor

                'Incorporar enceabezados
                strEncabezadosCeldas = String.Empty
                ' The header row is collected separately, with vbLf line breaks, and inserted
                ' after the title row when the document is assembled.
                strEncabezadosCeldas = "            <Row ss:AutoFitHeight=" & Q & "0" & Q & " ss:Height=" & Q & "15" & Q & ">" & vbLf

                For Col = 0 To dtDatos.Columns.Count - 1
                    Application.DoEvents()
                    ' Each result column adds one header cell, with the column name upper-cased
                    ' and escaped.
                    strEncabezadosCeldas &= "                <Cell ss:StyleID=" & Q & "s66" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & System.Security.SecurityElement.Escape(dtDatos.Columns(Col).ColumnName.ToUpper) & "</Data></Cell>" & vbLf
                Next
                strEncabezadosCeldas &= "            </Row>"

                Cursor.Current = Cursors.Arrow
                Cursor.Current = Cursors.WaitCursor

                strCelda = String.Empty
                strCeldas = String.Empty

                Col = 0
                Row = 0

                'Incorporar información
                strCelda = String.Empty
                ' strCelda accumulates the markup of every data row, so memory grows with the size
                ' of the result. strCeldas holds only the current cell's text.
                For Row = 0 To dtDatos.Rows.Count - 1
                    Application.DoEvents()
                    strCelda &= "            <Row ss:AutoFitHeight=" & Q & "0" & Q & ">" & vbLf

                    For Col = 0 To dtDatos.Columns.Count - 1
                        My.Application.DoEvents()

                        ' When pg.f_strNulo returns an empty string for the value, or the trimmed
                        ' value is empty, the cell text becomes a dash, which is later typed
                        ' String.
                        If pg.f_strNulo(dtDatos.Rows(Row)(Col)) = "" Then
                            strCeldas = "-"

                        Else
                            If Trim(dtDatos.Rows(Row)(Col)) = "" Then
                                strCeldas = "-"

                            Else
                                strCeldas = dtDatos.Rows(Row)(Col).ToString

                                ' Only &, <, > and the double quote are replaced here. The & goes
                                ' first so the entities added after it are not escaped a second
                                ' time.
                                strCeldas = Replace(strCeldas, "&", "&amp;")
                                strCeldas = Replace(strCeldas, "<", "&lt;")
                                strCeldas = Replace(strCeldas, ">", "&gt;")
                                strCeldas = Replace(strCeldas, Q, "&quot;")
                            End If
                        End If

                        'En caso de tratarse de un número
                        If IsNumeric(strCeldas) Then
                            ' Numeric text that starts with 0 stays a String so leading zeros
                            ' survive. For example, 00123 is kept as text while 123.5 becomes a
                            ' Number. Values such as 0 or 0.5 also stay String.
                            If Mid(strCeldas, 1, 1) <> "0" Then
                                ' CDbl parses with the current culture and the invariant ToString
                                ' writes a dot as decimal separator, so the file does not depend
                                ' on the machine's locale. Under a comma-decimal culture, 1234,5
                                ' is written as 1234.5.
                                strCelda &= "                <Cell ss:StyleID=" & Q & "s67" & Q & "><Data ss:Type=" & Q & "Number" & Q & ">" & CDbl(strCeldas).ToString(System.Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>" & vbLf
                            Else
                                strCelda &= "                <Cell ss:StyleID=" & Q & "s67" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & strCeldas & "</Data></Cell>" & vbLf
                            End If
                            'Entonces no es un número
                        ElseIf IsDate(strCeldas) Then
                            ' Only text that is not numeric reaches the date test. Dates are
                            ' written in the fixed form that DateTime cells use, so a date with no
                            ' time ends in T00:00:00.
                            strCelda &= "                <Cell ss:StyleID=" & Q & "s67" & Q & "><Data ss:Type=" & Q & "DateTime" & Q & ">" & CDate(strCeldas).ToString("yyyy-MM-dd\THH\:mm\:ss", System.Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>" & vbLf
                        Else
                            strCelda &= "                <Cell ss:StyleID=" & Q & "s67" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & strCeldas & "</Data></Cell>" & vbLf
                        End If
                    Next
                    strCelda &= "            </Row>" & vbLf
                    Col = 0
                Next

                Cursor.Current = Cursors.Arrow
                Cursor.Current = Cursors.WaitCursor

                Dim strEstilos As String = String.Empty 'Preparar la variable que va a almacenar los estilos

                'Preparar la fila de estilos en XML
                For Col = 0 To dtDatos.Columns.Count - 1
                    ' Column definitions, one per result column, are built apart from the rows
                    ' because they must come before the first Row inside the Table.
                    strEstilos = strEstilos & "            <Column ss:StyleID=" & Q & "s62" & Q & " ss:AutoFitWidth=" & Q & "0" & Q & " ss:Width=" & Q & "56.25" & Q & "/>" & vbLf
                Next

                'Plantillas en una sola instrucción
                Dim strFicheroXMLEnCurso As String
                'Se hace en dos instrucciones debido al parámetro de longitud
                strFicheroXMLEnCurso = String.Empty
                ' The parts are assembled in the same order the grid overload writes them. First
                ' come the declaration, workbook properties and styles. Then the Table follows
                ' with the column definitions, title row, header row and data rows, and the fixed
                ' worksheet options close the document.
                strFicheroXMLEnCurso = "<?xml version=" & Q & "1.0" & Q & " encoding=" & Q & "ISO-8859-1" & Q & "?>" & vbLf _
                                        & "<?mso-application progid=" & Q & "Excel.Sheet" & Q & "?>" & vbLf _
                                        & "<Workbook xmlns=" & Q & "urn:schemas-microsoft-com:office:spreadsheet" & Q & vbLf _
                                        & "    xmlns:o=" & Q & "urn:schemas-microsoft-com:office:office" & Q & vbLf _
                                        & "    xmlns:x=" & Q & "urn:schemas-microsoft-com:office:excel" & Q & vbLf _
                                        & "    xmlns:ss=" & Q & "urn:schemas-microsoft-com:office:spreadsheet" & Q & vbLf _
                                        & "    xmlns:html=" & Q & "http://www.w3.org/TR/REC-html40" & Q & ">" & Q & vbLf _
                                        & "    <DocumentProperties xmlns=" & Q & "urn:schemas-microsoft-com:office:office" & Q & ">" & vbLf _
                                        & "        <Author>Empresa Ejemplo</Author>" & vbLf _
                                        & "        <LastAuthor>Empresa Ejemplo</LastAuthor>" & vbLf _
                                        & "        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>" & vbLf _
                                        & "        <Created>" & strFormatoFecha & "</Created>" & vbLf _
                                        & "        <Version>12.00</Version>" & vbLf _
                                        & "    </DocumentProperties>" & vbLf _
                                        & "    <ExcelWorkbook xmlns=" & Q & "urn:schemas-microsoft-com:office:excel" & Q & ">" & vbLf _
                                        & "        <WindowHeight>9525</WindowHeight>" & vbLf _
                                        & "        <WindowWidth>15315</WindowWidth>" & vbLf _
                                        & "        <WindowTopX>0</WindowTopX>" & vbLf _
                                        & "        <WindowTopY>30</WindowTopY>" & vbLf _
                                        & "        <ProtectStructure>False</ProtectStructure>" & vbLf _
                                        & "        <ProtectWindows>False</ProtectWindows>" & vbLf _
                                        & "    </ExcelWorkbook>" & vbLf _
                                        & "    <Styles>" & vbLf _
                                        & "        <Style ss:ID=" & Q & "Default" & Q & " ss:Name=" & Q & "Normal" & Q & ">" & vbLf _
                                        & "            <Alignment ss:Vertical=" & Q & "Bottom" & Q & "/>" & vbLf _
                                        & "            <Borders/>" & vbLf _
                                        & "            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "11" & Q & " ss:Color=" & Q & "#000000" & Q & "/>" & vbLf _
                                        & "            <Interior/>" & vbLf _
                                        & "            <NumberFormat/>" & vbLf _
                                        & "            <Protection/>" & vbLf _
                                        & "        </Style>" & vbLf _
                                        & "        <Style ss:ID=" & Q & "s62" & Q & ">" & vbLf _
                                        & "            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "11" & Q & " ss:Color=" & Q & "#000000" & Q & "/>" & vbLf _
                                        & "        </Style>" & vbLf _
                                        & "        <Style ss:ID=" & Q & "s64" & Q & ">" & vbLf _
                                        & "            <Alignment ss:Horizontal=" & Q & "Center" & Q & " ss:Vertical=" & Q & "Bottom" & Q & "/>" & vbLf _
                                        & "            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "12" & Q & " ss:Color=" & Q & "#000000" & Q & vbLf _
                                        & "                ss:Bold=" & Q & "1" & Q & "/>" & vbLf _
                                        & "        </Style>" & vbLf _
                                        & "        <Style ss:ID=" & Q & "s65" & Q & ">" & vbLf _
                                        & "            <Alignment ss:Vertical=" & Q & "Bottom" & Q & "/>" & vbLf _
                                        & "            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "12" & Q & " ss:Color=" & Q & "#000000" & Q & vbLf _
                                        & "                ss:Bold=" & Q & "1" & Q & "/>" & vbLf _
                                        & "        </Style>" & vbLf _
                                        & "        <Style ss:ID=" & Q & "s66" & Q & ">" & vbLf _
                                        & "            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Size=" & Q & "11" & Q & " ss:Color=" & Q & "#000000" & Q & vbLf _
                                        & "                ss:Bold=" & Q & "1" & Q & "/>" & vbLf _
                                        & "        </Style>" & vbLf _
                                        & "        <Style ss:ID=" & Q & "s67" & Q & " > " & vbLf _
                                        & "            <Font ss:FontName=" & Q & "Arial" & Q & " x:Family=" & Q & "Swiss" & Q & " ss:Color=" & Q & "#000000" & Q & "/>" & vbLf _
                                        & "        </Style>" & vbLf _
                                        & "    </Styles>" & vbLf _
                                        & "    <Worksheet ss:Name=" & Q & "Hoja1" & Q & " > " & vbLf _
                                        & "        <Table x:FullColumns=" & Q & "1" & Q & " x:FullRows=" & Q & "1" & Q & " ss:StyleID=" & Q & "s62" & Q & " ss:DefaultColumnWidth=" & Q & "60" & Q & vbLf _
                                        & "            ss:DefaultRowHeight=" & Q & "14.25" & Q & ">" & vbLf _
                                        & strEstilos _
                                        & "            <Row ss:AutoFitHeight=" & Q & "0" & Q & " ss:Height=" & Q & "15.75" & Q & ">" & vbLf _
                                        & "                <Cell ss:MergeAcross=" & Q & CStr(dtDatos.Columns.Count - 1) & Q & " ss:StyleID=" & Q & "s64" & Q & "><Data ss:Type=" & Q & "String" & Q & ">" & strTA001 & "</Data></Cell>" & vbLf _
                                        & "                <Cell ss:StyleID=" & Q & "s65" & Q & "/>" & vbLf _
                                        & "            </Row>" & vbLf _
                                        & strEncabezadosCeldas & vbLf _
                                        & strCelda & _
                                        "        </Table>" & vbLf _
                                        & "        <WorksheetOptions xmlns=" & Q & "urn:schemas-microsoft-com:office:excel" & Q & ">" & vbLf _
                                        & "            <PageSetup>" & vbLf _
                                        & "                <Header x:Margin=" & Q & "0.31496062992125984" & Q & "/>" & vbLf _
                                        & "                <Footer x:Margin=" & Q & "0.31496062992125984" & Q & "/>" & vbLf _
                                        & "                <PageMargins x:Bottom=" & Q & "0.78740157480314965" & Q & " x:Left=" & Q & "0.39370078740157483" & Q & " x:Right=" & Q & "0.39370078740157483" & Q _
                                        & " x:Top=" & Q & "0.78740157480314965" & Q & "/>" & vbLf _
                                        & "            </PageSetup>" & vbLf _
                                        & "            <Unsynced/>" & vbLf _
                                        & "            <Print>" & vbLf _
                                        & "                <ValidPrinterInfo/>" & vbLf _
                                        & "                <PaperSizeIndex>5</PaperSizeIndex>" & vbLf _
                                        & "                <HorizontalResolution>300</HorizontalResolution>" & vbLf _
                                        & "                <VerticalResolution>300</VerticalResolution>" & vbLf _
                                        & "            </Print>" & vbLf _
                                        & "            <Selected/>" & vbLf _
                                        & "            <Panes>" & vbLf _
                                        & "                <Pane>" & vbLf _
                                        & "                    <Number>3</Number>" & vbLf _
                                        & "                    <ActiveRow>1</ActiveRow>" & vbLf _
                                        & "                    <ActiveCol>3</ActiveCol>" & vbLf _
                                        & "                </Pane>" & vbLf _
                                        & "            </Panes>" & vbLf _
                                        & "            <ProtectObjects>False</ProtectObjects>" & vbLf _
                                        & "            <ProtectScenarios>False</ProtectScenarios>" & vbLf _
                                        & "        </WorksheetOptions>" & vbLf _
                                        & "    </Worksheet>" & vbLf _
                                        & "</Workbook>"

                ' Nothing was written since the writer opened, so an exception while the text was
                ' being built leaves the file created but empty.
                swEv.WriteLine(strFicheroXMLEnCurso)
                swEv.Close()

                ' Cleared on success, and again in Finally for the exception path.
                blnExportandoArchivoXML = False
                Cursor.Current = Cursors.Arrow
                MsgBox("La información se exporto con éxito.", MsgBoxStyle.Information, "Atención")

                Return True
            Catch ex As Exception
                blnExportandoArchivoXML = False
                ' The exception is swallowed; the caller only sees False and no message is shown.
                Return False
            Finally
                blnExportandoArchivoXML = False
                ' Releases the file on every exit from the Try, including the Return statements.
                If swEv IsNot Nothing Then swEv.Close()
                swEv = Nothing
            End Try
        End If

    End Function

End Module
