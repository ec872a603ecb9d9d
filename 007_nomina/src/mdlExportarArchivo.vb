' Exports tabular data to a file the user picks in a save dialog, either as delimited text or as
' an Excel 2003 XML (SpreadsheetML) workbook, and takes its rows either from a DataGridView or
' from the result of a SQL command. The grid overloads write line by line and flush as they go,
' while the SQL XML overload builds the whole document in strings and writes it once at the end.
' Every overload returns True only after the file has been fully written and closed. With no rows,
' the grid overloads show a notice and return False, but the SQL overloads throw before the dialog
' opens. The two module flags stop a second SQL export of the same kind from starting while one is
' running, because the export loops call DoEvents and so let the user click again.
Imports System.IO.StringWriter
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices.RuntimeHelpers
Imports System.Xml
Imports System.Text
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient

Module mdlExportarArchivo

   ''' <summary>
   ''' Set to True only while the SQL-based plain-text export is writing. The Finally block clears
   ''' it again, so a failed export does not leave exports blocked.
   ''' </summary>
   Friend blnExportandoArchivoPlano As Boolean
   ''' <summary>
   ''' Counterpart flag for the SQL-based XML export. The grid-based overloads never read or set
   ''' either flag.
   ''' </summary>
   Friend blnExportandoArchivoXML As Boolean

   ''' <summary>
   ''' Writes the grid's rows in order, one line per row, with cells joined by chCaraterSeparador.
   ''' An optional title line, an optional header line and an optional record-count footer can
   ''' surround the rows. The result is False when the grid is empty, when the dialog is cancelled
   ''' or when writing throws.
   ''' </summary>
   Friend Function f_blnExportarArchivoPlano(
                     ByVal xDgv As System.Windows.Forms.DataGridView,
                     ByVal strTitulo As String, Optional ByVal chCaraterSeparador As Char = ";",
                     Optional ByVal blnIcluirTitulo As Boolean = True,
                     Optional ByVal blnIncluirEncabezados As Boolean = True,
                     Optional ByVal blnIncluirTotalRegistros As Boolean = True,
                     Optional ByVal strNombreArchivo As String = Nothing,
                     Optional ByVal strNombreExtencionArchivo As String = "csv",
                     Optional ByVal blnPonerComilla As Boolean = True,
                     Optional ByVal blnIncluirHoraNombreArchivo As Boolean = True) As Boolean
      Dim strNombreArchivoExportar As String = ""
      Dim n As Integer = 0
      Dim i As Integer = 0
      Dim s As String = ""
      Dim b As New SaveFileDialog
      Dim strCarGuardar As String
      Dim strHoraNombreArchivo As String = ""

      ' An empty grid only shows a notice. The function then ends without an explicit Return, so
      ' VB hands back the Boolean default, False.
      If xDgv.RowCount = 0 Then
         MessageBox.Show("No hay datos a exportar.", "Atención",
                         MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else

         ' The quote wraps every header and cell when enabled. When disabled it becomes the empty
         ' string, and VB's Replace with an empty search string returns the text unchanged, so the
         ' doubling in the row loop does nothing.
         If blnPonerComilla = True Then
            strCarGuardar = Chr(34)
         Else
            strCarGuardar = ""
         End If

         ' The suffix is an underscore followed by the current local time in the pattern
         ' yyyy.MM.dd_H.mm.ss. The hour is not zero-padded, and the dots keep the characters valid
         ' in a file name.
         If blnIncluirHoraNombreArchivo Then
            strHoraNombreArchivo = "_" & Format(Now, "yyyy.MM.dd_H.mm.ss")
         Else
            strHoraNombreArchivo = ""
         End If

         ' The dialog starts in the application folder and asks before overwriting.
         ' CheckFileExists is False so that a new file name is accepted.
         With b
            .Filter = "Archivos (*.CSV)|*.csv" &
                      "|Archivos (*.TXT)|*.txt"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = strNombreExtencionArchivo
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' A caller-supplied name takes precedence over the title. Either way the time suffix
            ' is appended, and DefaultExt supplies the extension when the user types none.
            If strNombreArchivo Is Nothing Then
               .FileName = strTitulo & strHoraNombreArchivo
            Else
               .FileName = strNombreArchivo & strHoraNombreArchivo
            End If
         End With

         ' Cancelling the dialog or leaving the name blank skips all writing, and the function
         ' returns False by default.
         If b.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            If Not b.FileName = "" Then
               strNombreArchivoExportar = b.FileName
               Dim sw As StreamWriter

               Try
                  ' The second argument, False, truncates any existing file. Encoding.Default
                  ' writes with the system's ANSI code page rather than UTF-8.
                  sw = New StreamWriter(strNombreArchivoExportar, False, System.Text.Encoding.Default)

                  ' The separator is appended to the title so that spreadsheet tools read the
                  ' title as a single first field.
                  If blnIcluirTitulo Then
                     sw.WriteLine(strTitulo & chCaraterSeparador)
                     sw.Flush()
                  End If

                  'Encabezados
                  '------------------------------------------------------------------------
                  If blnIncluirEncabezados Then
                     With xDgv
                        ' A column with no header text still gets an empty quoted field, for
                        ' example "" followed by the separator. This keeps the header line aligned
                        ' with the data columns.
                        For n = 0 To .ColumnCount - 1
                           If .Columns(n).HeaderText Is Nothing Then
                              s &= strCarGuardar & strCarGuardar & chCaraterSeparador
                           Else
                              s &= strCarGuardar & .Columns(n).HeaderText & strCarGuardar & chCaraterSeparador
                           End If
                        Next
                        ' Each field is followed by a separator, so removing the final character
                        ' strips the trailing one. For example, "A";"B"; becomes "A";"B".
                        sw.WriteLine(s.Remove(s.Length - 1, 1))
                        sw.Flush()
                     End With
                  End If
                  ' s is cleared here because the row loop appends to the same buffer. Without
                  ' this, the header text would be prefixed to the first data row.
                  s = ""

                  'Filas
                  '------------------------------------------------------------------------
                  With xDgv
                     For i = 0 To .RowCount - 1
                        For n = 0 To .ColumnCount - 1
                           ' Empty cells become an empty quoted field, so that every row has the
                           ' same number of fields as there are columns.
                           If .Rows(i).Cells(n).Value Is Nothing Then
                              s &= strCarGuardar & strCarGuardar & chCaraterSeparador
                           Else
                              ' Quote characters inside a value are doubled before the value is
                              ' wrapped. With ";" as separator, the values Ana and 5" produce the
                              ' line "Ana";"5""", which CSV readers turn back into 5".
                              s &= strCarGuardar & Replace(.Rows(i).Cells(n).Value.ToString, strCarGuardar, strCarGuardar & strCarGuardar) & strCarGuardar & chCaraterSeparador
                           End If
                        Next
                        sw.WriteLine(s.Remove(s.Length - 1, 1))
                        sw.Flush()
                        ' The buffer is reset after every row, so each line holds only the fields
                        ' of its own row.
                        s = ""
                     Next
                     If blnIncluirTotalRegistros Then
                        ' FormatNumber with zero decimals applies the current culture's digit
                        ' grouping. For example, 1234 rows may appear as 1,234 or 1.234 depending
                        ' on the machine's settings.
                        sw.WriteLine(" Total Registros (" & FormatNumber(xDgv.RowCount, 0) & ")" & chCaraterSeparador)
                        sw.Flush()
                     End If
                  End With

                  sw.Close()
                  ' The writer is closed before the success message, so the file is complete on
                  ' disk while the message box is shown.
                  MessageBox.Show("Información exportada con éxito.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

                  Return True
               Catch ex As Exception
                  ' Any failure while opening or writing the file is reported with the exception's
                  ' source and message, and the caller receives False.
                  MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & "Origen: " & ex.Source & " " & vbCrLf & "Descripción: " & vbCrLf & ex.Message, Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                  Return False
               Finally
                  ' This runs on both the success path and the failure path, so the file handle is
                  ' released even when writing throws partway through.
                  If sw IsNot Nothing Then sw.Close()
                  sw = Nothing
               End Try
            End If
         End If
      End If
   End Function

   '=========================================================================================================
   Friend Function f_blnExportarArchivoPlano(ByVal StrComandoSQLExportar As String, ByVal strTitulo As String, Optional ByVal chCaraterSeparador As Char = "|") As Boolean
      ' The SQL overload runs the command, then writes a title line with the record count, a
      ' header line built from the column names, and one line per row. Every field is
      ' double-quoted, and the separator defaults to a pipe character.
      Dim strNombreArchivoExportar As String = ""
      Dim b As New SaveFileDialog
      Dim dtt As DataTable
      Dim c As Integer = 0
      Dim r As Integer = 0
      Dim s As String = String.Empty

      ' A second call while an export of this kind is running only shows a message. It returns
      ' False without running the query.
      If blnExportandoArchivoPlano Then
         MsgBox("En éste momento no se puede realizar ésta acción ya que se encuentra exportando otra información. Imposible continuar.", MsgBoxStyle.Critical, "Atención")
      Else
         ' The command text is handed to SqlS.f_dtDataTable together with the application's
         ' connection string held in Variables. All rows are loaded into memory before any writing
         ' starts.
         dtt = SqlS.f_dtDataTable(StrComandoSQLExportar, Variables.g_strConexion)
         ' An empty result throws an ArgumentException. This happens outside the Try block, so the
         ' exception reaches the caller instead of producing a False result.
         If dtt.Rows.Count = 0 Then Throw New ArgumentException("Argumentos no válidos.")

         With b
            .Filter = "Archivos (*.CSV)|*.csv" &
                      "|Archivos (*.TXT)|*.txt" &
                      "|Todos los archivos (*.*)|*.*"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "csv"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' This name uses day-first order with a space before the time, and it already ends in
            ' .csv. It therefore differs from the year-first name built by the grid overload.
            .FileName = strTitulo & "_" & Format(Now, "dd.MM.yyyy H.mm.ss") & ".csv"
         End With

         If b.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            If Not b.FileName = "" Then
               strNombreArchivoExportar = b.FileName
               Dim sw As StreamWriter

               Try
                  ' The flag is raised only after the file has been chosen. Cancelling the dialog
                  ' never blocks a later export.
                  blnExportandoArchivoPlano = True
                  sw = New StreamWriter(strNombreArchivoExportar, False, System.Text.Encoding.Default)
                  ' The title, the separator and the record count share one line. For example, a
                  ' title Nomina with 1234 rows gives Nomina| - Registros (1,234) under a culture
                  ' that groups with commas.
                  sw.WriteLine(strTitulo & chCaraterSeparador & " - Registros (" & FormatNumber(dtt.Rows.Count, 0) & ")")
                  Cursor.Current = Cursors.WaitCursor
                  For c = 0 To dtt.Columns.Count - 1
                     ' DoEvents processes pending window messages on each iteration. This keeps
                     ' the window responsive, and it is also why the re-entry flag is needed.
                     My.Application.DoEvents()
                     s = s & Chr(34) & dtt.Columns(c).ColumnName & Chr(34) & chCaraterSeparador
                  Next
                  sw.WriteLine(s.Remove(s.Length - 1, 1))
                  s = String.Empty
                  c = 0
                  Cursor.Current = Cursors.Arrow
                  Cursor.Current = Cursors.WaitCursor

                  For r = 0 To dtt.Rows.Count - 1
                     My.Application.DoEvents()
                     For c = 0 To dtt.Columns.Count - 1
                        My.Application.DoEvents()
                        ' Appending "" converts the cell to text before any quotes are doubled. A
                        ' value such as 12"x gives "12""x" followed by the separator.
                        s &= Chr(34) & Replace(dtt.Rows(r).Item(c) & "", Chr(34), Chr(34) & Chr(34)) & Chr(34) & chCaraterSeparador
                     Next
                     sw.WriteLine(s.Remove(s.Length - 1, 1))
                     s = String.Empty
                     c = 0
                  Next
                  sw.Close()
                  ' The flag is cleared on the success path before returning. The Finally block
                  ' clears it again on every path.
                  blnExportandoArchivoPlano = False
                  Cursor.Current = Cursors.Arrow

                  Return True
               Catch ex As Exception
                  ' An exception while writing produces no message in this overload, only a False
                  ' result.
                  blnExportandoArchivoPlano = False
                  Return False
               Finally
                  blnExportandoArchivoPlano = False
                  If sw IsNot Nothing Then sw.Close()
                  sw = Nothing
               End Try
            End If
         End If

      End If
   End Function

   '****************************************************************************************************************
   Friend Function f_blnExportarXMLExcel2003(ByVal xDgv As System.Windows.Forms.DataGridView, ByVal strTitulo As String) As Boolean
      ' This overload writes a SpreadsheetML workbook with one worksheet. A merged title row comes
      ' first, then a bold upper-case header row, then one row per grid row in which every cell is
      ' typed as String.
      Dim strNombreArchivoExportar As String = ""
      Dim n As Integer = 0
      Dim i As Integer = 0
      Dim b As New SaveFileDialog
      ' This is the creation timestamp in the UTC form that SpreadsheetML expects, year-month-day,
      ' then T, the 24-hour time, and a trailing Z.
      Dim fechaCreado As String = Format(Now.ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now.ToUniversalTime, "HH:mm:ss") & "Z"
      Dim c As Char = Chr(34)
      Dim strTitulo2 As String
      Dim strColEncabezado As String = ""
      Dim strColDatos As String = ""

      ' Exit Function leaves the Boolean result at its default of False.
      If xDgv.RowCount = 0 Then
         MessageBox.Show("No hay datos a exportar.", "Atención",
                         MessageBoxButtons.OK, MessageBoxIcon.Information)
         Exit Function
      End If

      With b
         .Filter = "Archivos (*.XML)|*.xml"
         .InitialDirectory = My.Application.Info.DirectoryPath
         .DefaultExt = "xml"
         .CheckFileExists = False
         .OverwritePrompt = True
         .Title = "Guardar archivo [" & strTitulo & "]"
         ' The time-stamped name already carries the .xml extension, and DefaultExt matches it.
         .FileName = strTitulo & "_" & Format(Now, "yyyy.MM.dd_H.mm.ss") & ".xml"
      End With

      If b.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
         If Not b.FileName = "" Then
            strNombreArchivoExportar = b.FileName
            Dim sw As StreamWriter

            Try
               ' The file is written in the system ANSI code page, while the XML declaration below
               ' names ISO-8859-1.
               sw = New StreamWriter(strNombreArchivoExportar, False, System.Text.Encoding.Default)
               ' The title is escaped once here because it is written later inside the merged
               ' title cell.
               strTitulo2 = f_strEscaparXml(strTitulo)
               Cursor.Current = Cursors.WaitCursor
               ' The mso-application processing instruction makes the file open in Excel rather
               ' than in a generic XML viewer.
               sw.WriteLine("<?xml version=" & c & "1.0" & c & " encoding=" & c & "ISO-8859-1" & c & "?>")
               sw.WriteLine("<?mso-application progid=" & c & "Excel.Sheet" & c & "?>")
               sw.WriteLine("<Workbook xmlns=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c)
               sw.WriteLine("    xmlns:o=" & c & "urn:schemas-microsoft-com:office:office" & c)
               sw.WriteLine("    xmlns:x=" & c & "urn:schemas-microsoft-com:office:excel" & c)
               sw.WriteLine("    xmlns:ss=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c)
               sw.WriteLine("    xmlns:html=" & c & "http://www.w3.org/TR/REC-html40" & c & ">" & c)
               sw.WriteLine("    <DocumentProperties xmlns=" & c & "urn:schemas-microsoft-com:office:office" & c & ">")
               sw.WriteLine("        <Author>Usuario Ejemplo</Author>")
               sw.WriteLine("        <LastAuthor>Usuario Ejemplo</LastAuthor>")
               sw.WriteLine("        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>")
               sw.WriteLine("        <Created>" & fechaCreado & "</Created>")
               sw.WriteLine("        <Version>12.00</Version>")
               sw.WriteLine("    </DocumentProperties>")
               sw.WriteLine("    <ExcelWorkbook xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">")
               sw.WriteLine("        <WindowHeight>9525</WindowHeight>")
               sw.WriteLine("        <WindowWidth>15315</WindowWidth>")
               sw.WriteLine("        <WindowTopX>0</WindowTopX>")
               sw.WriteLine("        <WindowTopY>30</WindowTopY>")
               sw.WriteLine("        <ProtectStructure>False</ProtectStructure>")
               sw.WriteLine("        <ProtectWindows>False</ProtectWindows>")
               sw.WriteLine("    </ExcelWorkbook>")
               sw.WriteLine("    <Styles>")
               sw.WriteLine("        <Style ss:ID=" & c & "Default" & c & " ss:Name=" & c & "Normal" & c & ">")
               sw.WriteLine("            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>")
               sw.WriteLine("            <Borders/>")
               sw.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>")
               sw.WriteLine("            <Interior/>")
               sw.WriteLine("            <NumberFormat/>")
               sw.WriteLine("            <Protection/>")
               sw.WriteLine("        </Style>")
               ' Each style ID defined here is referenced later by ID. s62 is used for the table
               ' and columns, s64 and s65 for the title row, s66 for the headers and s67 for data
               ' cells.
               sw.WriteLine("        <Style ss:ID=" & c & "s62" & c & ">")
               sw.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>")
               sw.WriteLine("        </Style>")
               sw.WriteLine("        <Style ss:ID=" & c & "s64" & c & ">")
               sw.WriteLine("            <Alignment ss:Horizontal=" & c & "Center" & c & " ss:Vertical=" & c & "Bottom" & c & "/>")
               sw.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c)
               sw.WriteLine("                ss:Bold=" & c & "1" & c & "/>")
               sw.WriteLine("        </Style>")
               sw.WriteLine("        <Style ss:ID=" & c & "s65" & c & ">")
               sw.WriteLine("            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>")
               sw.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c)
               sw.WriteLine("                ss:Bold=" & c & "1" & c & "/>")
               sw.WriteLine("        </Style>")
               sw.WriteLine("        <Style ss:ID=" & c & "s66" & c & ">")
               sw.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c)
               sw.WriteLine("                ss:Bold=" & c & "1" & c & "/>")
               sw.WriteLine("        </Style>")
               sw.WriteLine("        <Style ss:ID=" & c & "s67" & c & " > ")
               sw.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Color=" & c & "#000000" & c & "/>")
               sw.WriteLine("        </Style>")
               sw.WriteLine("    </Styles>")
               ' The worksheet is named Hoja1. The Table element opens here, and each Column and
               ' Row written later falls inside it until the closing tag.
               sw.WriteLine("    <Worksheet ss:Name=" & c & "Hoja1" & c & " > ")
               sw.WriteLine("        <Table x:FullColumns=" & c & "1" & c & " x:FullRows=" & c & "1" & c & " ss:StyleID=" & c & "s62" & c & " ss:DefaultColumnWidth=" & c & "60" & c)
               sw.WriteLine("            ss:DefaultRowHeight=" & c & "14.25" & c & ">")

               sw.Flush()

               'Encabezados(Columnas)
               '------------------------------------------------------------------------
               With xDgv
                  For n = 0 To .ColumnCount - 1
                     ' One fixed-width Column entry is written per grid column. These must come
                     ' before any Row inside Table, which is why they are written ahead of the
                     ' title row.
                     sw.WriteLine("            <Column ss:StyleID=" & c & "s62" & c & " ss:AutoFitWidth=" & c & "0" & c & " ss:Width=" & c & "56.25" & c & "/>")
                     sw.Flush()
                  Next

                  sw.WriteLine("            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15.75" & c & ">")
                  ' MergeAcross counts the additional cells spanned. With 5 grid columns it is 4,
                  ' so the centred bold title covers all five columns.
                  sw.WriteLine("                <Cell ss:MergeAcross=" & c & CStr(.ColumnCount - 1) & c & " ss:StyleID=" & c & "s64" & c & "><Data ss:Type=" & c & "String" & c & ">" & strTitulo2 & "</Data></Cell>")
                  sw.WriteLine("                <Cell ss:StyleID=" & c & "s65" & c & "/>")
                  sw.WriteLine("            </Row>")
                  sw.Flush()
               End With

               'Datos (encabezado)
               '------------------------------------------------------------------------
               sw.WriteLine("            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15" & c & ">")
               sw.Flush()

               With xDgv
                  For n = 0 To .ColumnCount - 1
                     ' Header text is upper-cased and then escaped, so a header such as a&b is
                     ' written as A&amp;B.
                     strColEncabezado = "                <Cell ss:StyleID=" & c & "s66" & c & "><Data ss:Type=" & c & "String" & c & ">" & f_strEscaparXml(.Columns.Item(n).HeaderText.ToString.ToUpper) & "</Data></Cell>"
                     sw.WriteLine(strColEncabezado)
                     sw.Flush()
                  Next
               End With

               sw.WriteLine("            </Row>")
               sw.Flush()

               'Datos (filas)
               '------------------------------------------------------------------------
               Cursor.Current = Cursors.Arrow
               Cursor.Current = Cursors.WaitCursor

               With xDgv
                  For i = 0 To .RowCount - 1
                     ' Calling DoEvents for every row and every cell keeps the window repainting
                     ' during long exports. This overload has no flag to block a second click.
                     Application.DoEvents()
                     sw.WriteLine("            <Row ss:AutoFitHeight=" & c & "0" & c & ">")
                     sw.Flush()
                     For n = 0 To .ColumnCount - 1
                        Application.DoEvents()
                        ' Missing values and empty strings are both written as "-", so no data
                        ' cell is ever left without text.
                        If .Rows.Item(i).Cells(n).Value Is Nothing Then
                           strColDatos = "-"
                        Else
                           If .Rows.Item(i).Cells(n).Value.ToString = "" Then
                              strColDatos = "-"
                           Else
                              strColDatos = .Rows(i).Cells(n).Value.ToString
                              ' The ampersand is replaced first. If it came after the other
                              ' replacements it would escape the entities they add, so "<" would
                              ' end up as "&amp;lt;".
                              strColDatos = Replace(strColDatos, "&", "&amp;")
                              strColDatos = Replace(strColDatos, "<", "&lt;")
                              strColDatos = Replace(strColDatos, ">", "&gt;")
                              strColDatos = Replace(strColDatos, c, "&quot;")
                              strColDatos = Replace(strColDatos, "'", "&apos;")
                           End If
                        End If

                        ' Every data cell is written with Type String, so numbers and dates from
                        ' the grid arrive in Excel as text.
                        strColDatos = "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "String" & c & ">" & strColDatos & "</Data></Cell>"
                        sw.WriteLine(strColDatos)
                        sw.Flush()
                     Next
                     sw.WriteLine("            </Row>")
                     sw.Flush()
                  Next
               End With

               Cursor.Current = Cursors.Arrow

               ' After the rows, Table is closed and the fixed page setup, print and pane options
               ' are written before the Worksheet and Workbook end tags close the document.
               sw.WriteLine("        </Table>")
               sw.WriteLine("        <WorksheetOptions xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">")
               sw.WriteLine("            <PageSetup>")
               sw.WriteLine("                <Header x:Margin=" & c & "0.31496062992125984" & c & "/>")
               sw.WriteLine("                <Footer x:Margin=" & c & "0.31496062992125984" & c & "/>")
               sw.WriteLine("                <PageMargins x:Bottom=" & c & "0.78740157480314965" & c & " x:Left=" & c & "0.39370078740157483" & c & " x:Right=" & c & "0.39370078740157483" & c & " x:Top=" & c & "0.78740157480314965" & c & "/>")
               sw.WriteLine("            </PageSetup>")
               sw.WriteLine("            <Unsynced/>")
               sw.WriteLine("            <Print>")
               sw.WriteLine("                <ValidPrinterInfo/>")
               sw.WriteLine("                <PaperSizeIndex>5</PaperSizeIndex>")
               sw.WriteLine("                <HorizontalResolution>300</HorizontalResolution>")
               sw.WriteLine("                <VerticalResolution>300</VerticalResolution>")
               sw.WriteLine("            </Print>")
               sw.WriteLine("            <Selected/>")
               sw.WriteLine("            <Panes>")
               sw.WriteLine("                <Pane>")
               sw.WriteLine("                    <Number>3</Number>")
               sw.WriteLine("                    <ActiveRow>1</ActiveRow>")
               sw.WriteLine("                    <ActiveCol>3</ActiveCol>")
               sw.WriteLine("                </Pane>")
               sw.WriteLine("            </Panes>")
               sw.WriteLine("            <ProtectObjects>False</ProtectObjects>")
               sw.WriteLine("            <ProtectScenarios>False</ProtectScenarios>")
               sw.WriteLine("        </WorksheetOptions>")
               sw.WriteLine("    </Worksheet>")
               sw.WriteLine("</Workbook>")
               sw.Flush()

               ' The writer is closed before the cursor is reset and the success message is shown.
               sw.Close()
               Cursor.Current = Cursors.Arrow
               MessageBox.Show("Información exportada con éxito.", Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)

               Return True
            Catch ex As Exception
               ' Any exception during writing is reported in a warning box, and the result is
               ' False.
               MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & "Origen: " & ex.Source & " " & vbCrLf & "Descripción: " & vbCrLf & ex.Message, Variables.g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
               Return False
            Finally
               ' This runs on both the success path and the failure path, so the file handle is
               ' released even when writing throws partway through.
               If sw IsNot Nothing Then sw.Close()
               sw = Nothing
            End Try
         End If
      End If
   End Function

   '===============================================================================================================
   Friend Function f_blnExportarXMLExcel2003(ByVal StrComandoSQLExportar As String, ByVal strTitulo As String) As Boolean
      ' The SQL XML overload loads the query result, builds the header row, the data rows and the
      ' Column list as separate strings, and then splices them into one complete document. That
      ' document is written with a single WriteLine.
      Dim strNombreArchivoExportar As String = ""
      Dim n As Integer = 0
      Dim i As Integer = 0
      Dim b As New SaveFileDialog
      Dim fechaCreado As String = Format(Now.ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now.ToUniversalTime, "HH:mm:ss") & "Z"
      Dim c As Char = Chr(34)

      Dim strTitulo2 As String
      Dim strColEncabezado As String = ""
      Dim strColDatos As String = ""
      Dim dt2 As DataTable

      ' The same re-entry guard as the plain-text SQL export applies, but with its own flag. A
      ' text export and an XML export can therefore overlap.
      If blnExportandoArchivoXML Then
         MsgBox("En éste momento no se puede realizar ésta acción ya que se encuentra exportando otra información. Imposible continuar.", MsgBoxStyle.Critical, "Atención")
      Else
         ' An empty result throws before the dialog opens. This is outside the Try block, so the
         ' caller sees the exception instead of False.
         dt2 = SqlS.f_dtDataTable(StrComandoSQLExportar, Variables.g_strConexion)
         If dt2.Rows.Count = 0 Then Throw New ArgumentException("Argumentos no válidos.")

         With b
            .Filter = "Archivos (*.XML)|*.xml" &
                      "|Todos los archivos (*.*)|*.*"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            .FileName = strTitulo & "_" & Format(Now, "dd.MM.yyyy H.mm.ss") & ".xml"
         End With

         If b.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            If Not b.FileName = "" Then
               strNombreArchivoExportar = b.FileName
               Dim sw As StreamWriter

               Try
                  blnExportandoArchivoXML = True
                  sw = New StreamWriter(strNombreArchivoExportar, False, System.Text.Encoding.Default)
                  ' In this overload the merged title also carries the record count, for example
                  ' Nomina - Registros (1,234), escaped as a whole.
                  strTitulo2 = f_strEscaparXml(strTitulo & " - Registros (" & FormatNumber(dt2.Rows.Count, 0) & ")")
                  Cursor.Current = Cursors.WaitCursor

                  'Datos(Encabezados)
                  '------------------------------------------------------------------------
                  Dim encabezados As String = String.Empty
                  ' The header row is held in a string and inserted after the title row when the
                  ' document is assembled. Column names are upper-cased and escaped.
                  encabezados = "            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15" & c & ">" & vbLf
                  With dt2
                     For n = 0 To .Columns.Count - 1
                        Application.DoEvents()
                        encabezados &= "                <Cell ss:StyleID=" & c & "s66" & c & "><Data ss:Type=" & c & "String" & c & ">" & f_strEscaparXml(dt2.Columns(n).ColumnName.ToUpper) & "</Data></Cell>" & vbLf
                     Next
                     encabezados &= "            </Row>"
                  End With
                  Cursor.Current = Cursors.Arrow

                  'Datos(Filas)
                  '------------------------------------------------------------------------
                  Cursor.Current = Cursors.WaitCursor

                  Dim filas, col As String
                  col = String.Empty : filas = String.Empty
                  n = 0 : i = 0
                  Dim l2 As String = String.Empty
                  ' All data rows accumulate in l2 with repeated concatenation, so memory use and
                  ' time grow with the size of the result set.
                  For i = 0 To dt2.Rows.Count - 1
                     Application.DoEvents()
                     l2 &= "            <Row ss:AutoFitHeight=" & c & "0" & c & ">" & vbLf
                     For n = 0 To dt2.Columns.Count - 1
                        My.Application.DoEvents()
                        If pg.f_strNulo(dt2.Rows.Item(i).Item(n)) = "" Then
                           col = "-"
                        Else
                           ' Values made only of spaces also become "-", in the same way as values
                           ' the previous check reports as empty.
                           If Trim(CType(dt2.Rows.Item(i).Item(n), String)) = "" Then
                              col = "-"
                           Else
                              col = dt2.Rows.Item(i).Item(n).ToString
                              ' Ampersands go first here too, so "&lt;" and the other added
                              ' entities are not escaped a second time. Apostrophes need no
                              ' escaping in element text.
                              col = Replace(col, "&", "&amp;")
                              col = Replace(col, "<", "&lt;")
                              col = Replace(col, ">", "&gt;")
                              col = Replace(col, c, "&quot;")
                           End If
                        End If

                        ' Numeric text becomes a Number cell written with invariant round-trip
                        ' formatting, so 1234.5 is written with a dot whatever the culture.
                        ' IsNumeric follows the current culture, so grouped text such as 1,234 may
                        ' also pass and be written as 1234.
                        If IsNumeric(col) Then
                           ' Text starting with "0" stays a String cell so leading zeros survive.
                           ' For example, 00123 keeps its zeros, but this also sends 0.5 and 0 to
                           ' String.
                           If Mid(col, 1, 1) <> "0" Then
                              l2 &= "                " & "<Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "Number" & c & ">" & CDbl(col).ToString("R", System.Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>" & vbLf
                           Else
                              l2 &= "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "String" & c & ">" & col & "</Data></Cell>" & vbLf
                           End If
                        Else
                           ' Text that IsDate accepts is rewritten in ISO form, year first,
                           ' before it is typed as DateTime.
                           If IsDate(col) Then
                              ' For example, a value read as 5 March at 14:30 is written with a
                              ' four-digit year, then -03-05T14:30:00.
                              l2 &= "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "DateTime" & c & ">" & CDate(col).ToString("s", System.Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>" & vbLf
                           Else
                              ' Text that is neither numeric nor a date is written as a String
                              ' cell, using the already escaped value.
                              l2 &= "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "String" & c & ">" & col & "</Data></Cell>" & vbLf
                           End If
                        End If
                     Next
                     l2 &= "            </Row>" & vbLf
                     n = 0
                  Next
                  Cursor.Current = Cursors.Arrow

                  Cursor.Current = Cursors.WaitCursor

                  ' The Column entries are built separately because SpreadsheetML needs them
                  ' inside Table ahead of the title, header and data rows.
                  Dim cols As String = String.Empty
                  For n = 0 To dt2.Columns.Count - 1
                     cols &= "            <Column ss:StyleID=" & c & "s62" & c & " ss:AutoFitWidth=" & c & "0" & c & " ss:Width=" & c & "56.25" & c & "/>" & vbLf
                  Next

                  'Pie
                  '------------------------------------------------------------------------
                  Dim totales As String = String.Empty
                  ' The assembled document follows a fixed order: the prologue, styles and Table
                  ' opening, then the columns, the merged title row, the header row and the data
                  ' rows, and finally the worksheet options and closing tags.
                  totales = "<?xml version=" & c & "1.0" & c & " encoding=" & c & "ISO-8859-1" & c & "?>" & vbLf &
                     "<?mso-application progid=" & c & "Excel.Sheet" & c & "?>" & vbLf &
                     "<Workbook xmlns=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c & vbLf &
                     "    xmlns:o=" & c & "urn:schemas-microsoft-com:office:office" & c & vbLf &
                     "    xmlns:x=" & c & "urn:schemas-microsoft-com:office:excel" & c & vbLf &
                     "    xmlns:ss=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c & vbLf &
                     "    xmlns:html=" & c & "http://www.w3.org/TR/REC-html40" & c & ">" & c & vbLf &
                     "    <DocumentProperties xmlns=" & c & "urn:schemas-microsoft-com:office:office" & c & ">" & vbLf &
                     "        <Author>Compañía Ejemplo S.A.</Author>" & vbLf &
                     "        <LastAuthor>Compañía Ejemplo S.A.</LastAuthor>" & vbLf &
                     "        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>" & vbLf &
                     "        <Created>" & fechaCreado & "</Created>" & vbLf &
                     "        <Version>12.00</Version>" & vbLf &
                     "    </DocumentProperties>" & vbLf &
                     "    <ExcelWorkbook xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">" & vbLf &
                     "        <WindowHeight>9525</WindowHeight>" & vbLf &
                     "        <WindowWidth>15315</WindowWidth>" & vbLf &
                     "        <WindowTopX>0</WindowTopX>" & vbLf &
                     "        <WindowTopY>30</WindowTopY>" & vbLf &
                     "        <ProtectStructure>False</ProtectStructure>" & vbLf &
                     "        <ProtectWindows>False</ProtectWindows>" & vbLf &
                     "    </ExcelWorkbook>" & vbLf &
                     "    <Styles>" & vbLf &
                     "        <Style ss:ID=" & c & "Default" & c & " ss:Name=" & c & "Normal" & c & ">" & vbLf &
                     "            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>" & vbLf &
                     "            <Borders/>" & vbLf &
                     "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>" & vbLf &
                     "            <Interior/>" & vbLf &
                     "            <NumberFormat/>" & vbLf &
                     "            <Protection/>" & vbLf &
                     "        </Style>" & vbLf &
                     "        <Style ss:ID=" & c & "s62" & c & ">" & vbLf &
                     "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>" & vbLf &
                     "        </Style>" & vbLf &
                     "        <Style ss:ID=" & c & "s64" & c & ">" & vbLf &
                     "            <Alignment ss:Horizontal=" & c & "Center" & c & " ss:Vertical=" & c & "Bottom" & c & "/>" & vbLf &
                     "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c & vbLf &
                     "                ss:Bold=" & c & "1" & c & "/>" & vbLf &
                     "        </Style>" & vbLf &
                     "        <Style ss:ID=" & c & "s65" & c & ">" & vbLf &
                     "            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>" & vbLf &
                     "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c & vbLf &
                     "                ss:Bold=" & c & "1" & c & "/>" & vbLf &
                     "        </Style>" & vbLf &
                     "        <Style ss:ID=" & c & "s66" & c & ">" & vbLf &
                     "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & vbLf &
                     "                ss:Bold=" & c & "1" & c & "/>" & vbLf &
                     "        </Style>" & vbLf &
                     "        <Style ss:ID=" & c & "s67" & c & " > " & vbLf &
                     "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Color=" & c & "#000000" & c & "/>" & vbLf &
                     "        </Style>" & vbLf &
                     "    </Styles>" & vbLf &
                     "    <Worksheet ss:Name=" & c & "Hoja1" & c & " > " & vbLf &
                     "        <Table x:FullColumns=" & c & "1" & c & " x:FullRows=" & c & "1" & c & " ss:StyleID=" & c & "s62" & c & " ss:DefaultColumnWidth=" & c & "60" & c & vbLf &
                     "            ss:DefaultRowHeight=" & c & "14.25" & c & ">" & vbLf &
                     cols &
                     "            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15.75" & c & ">" & vbLf &
                     "                <Cell ss:MergeAcross=" & c & CType(dt2.Columns.Count - 1, String) & c & " ss:StyleID=" & c & "s64" & c & "><Data ss:Type=" & c & "String" & c & ">" & strTitulo2 & "</Data></Cell>" & vbLf &
                     "                <Cell ss:StyleID=" & c & "s65" & c & "/>" & vbLf &
                     "            </Row>" & vbLf &
                     encabezados &
                     vbLf &
                     l2 &
                     "        </Table>" & vbLf &
                     "        <WorksheetOptions xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">" & vbLf &
                     "            <PageSetup>" & vbLf &
                     "                <Header x:Margin=" & c & "0.31496062992125984" & c & "/>" & vbLf &
                     "                <Footer x:Margin=" & c & "0.31496062992125984" & c & "/>" & vbLf &
                     "                <PageMargins x:Bottom=" & c & "0.78740157480314965" & c & " x:Left=" & c & "0.39370078740157483" & c & " x:Right=" & c & "0.39370078740157483" & c & " x:Top=" & c & "0.78740157480314965" & c & "/>" & vbLf &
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

                  '------------------------------------------------------------------------
                  sw.WriteLine(totales)
                  ' The whole document goes out in one WriteLine, so nothing reaches the file
                  ' until every row has been built.
                  sw.Close()

                  blnExportandoArchivoXML = False
                  Cursor.Current = Cursors.Arrow
                  MsgBox("La información se exporto con éxito.", MsgBoxStyle.Information, "Atención")

                  Return True
               Catch ex As Exception
                  blnExportandoArchivoXML = False
                  Return False
               Finally
                  ' The flag is cleared on every path, including the early returns inside Try, so
                  ' later XML exports are not left blocked.
                  blnExportandoArchivoXML = False

                  If sw IsNot Nothing Then sw.Close()
                  sw = Nothing
               End Try
            End If
         End If

      End If
   End Function

   ''' <summary>
   ''' Escapes &amp;, &lt; and &gt; for element text. The ampersand is replaced first, so
   ''' A&amp;B&lt;C becomes A&amp;amp;B&amp;lt;C and the added entities are not escaped a second
   ''' time. Quotes are left unchanged because the result is only placed between tags.
   ''' </summary>
   Private Function f_strEscaparXml(ByVal strTexto As String) As String
      Return Replace(Replace(Replace(strTexto, "&", "&amp;"), "<", "&lt;"), ">", "&gt;")
   End Function

End Module
