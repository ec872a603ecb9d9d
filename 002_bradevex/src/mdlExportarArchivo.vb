' Exports tabular data to files the user picks in a save dialog, either as delimited text or as
' SpreadsheetML XML that Excel opens as a workbook. Each format has two overloads: one reads a
' DataGridView's cells, the other runs an SQL command through SqlS.f_dtDataTable and reads the
' resulting DataTable. All four first check that there is data, then ask for a destination
' starting in the application folder, and return False on Cancel or an empty file name before any
' file is touched. The grid overloads write and flush line by line. The SQL XML overload builds
' the whole document in memory and writes it once. Only the SQL overloads read and set the two
' module-level busy flags.
Imports System.IO

Module mdlExportarArchivo
    ''' <summary>
    ''' Busy flag for the SQL overload of f_blnExportarArchivoPlano. It is set while writing and
    ''' cleared on success, in Catch and in Finally. Because that overload calls DoEvents inside its
    ''' loops, a second call started from the UI during the export finds the flag set and stops with
    ''' a message instead of writing concurrently.
    ''' </summary>
    Friend blnExportandoArchivoPlano As Boolean
    ''' <summary>
    ''' Busy flag for the SQL overload of f_blnExportarXMLExcel2003, handled the same way as
    ''' blnExportandoArchivoPlano. The grid overloads neither read nor set either flag.
    ''' </summary>
    Friend blnExportandoArchivoXML As Boolean

    '''<summary>Valída y exporta informaciòn a archivo plano en formato *.CSV o especificado por el usuario mediante el parámetro strNombreExtencionArchivo, los caracteres separadores también pueden especificarse utilizando el parámetro chCaraterSeparador, El parámetros xDgv identificar el origen de los datos a exportar, el parámetro blnIcluirTitulo indíca si la fila inicial debe incluir la cabecera o no, blnIncluirEncabezados indíca si debe o no incluir los tìtulos de las Columnas como una fila, blnIncluirTotalRegistros indica si debe o no incuir el total de registros que se exportarán. Es importante inidcar que siempre tomará el ultimo valor o registro del datagrid de origen.</summary>
    ''' <param name="xDgv">Especifíca el nombre del objeto Datagrid principal a exportar.</param>
    ''' <param name="strTitulo">Especifica el títlo que aparecerá en la primera fila del archivo CSV generado si se indica que desea incluirlo, utilizando el parámetro blnIcluirTitulo.</param>
    ''' <param name="chCaraterSeparador">Especifíca el caracter que se utilzará para separar los registros.</param>
    ''' <param name="blnIcluirTitulo">Especifíca si el titulo exportado se archivo se debe incluir o no.</param>
    ''' <param name="blnIncluirEncabezados">Especifíca si el archivo CSV generado incluye las cabeceras de las columnas o no.</param>
    ''' <param name="blnIncluirTotalRegistros">Especifica si el archivo generado incluye el total de registros o no.</param>
    ''' <param name="strNombreArchivo">Especifíca el nombre del archivo inicial que se desea generar si es Null se tomará el valor del parámetro strTitulo.</param>
    ''' <param name="strNombreExtencionArchivo">Especifíca la estensión del arhcivo que desea generar, por defecto es "csv" pero si se requiere generar en  formato txt se debe indicar "txt" y en ambos casos se utilizará el caracter definido en el parámetro chCaraterSeparador para separar los campos.</param>
    ''' <param name="blnPonerComilla">Indica si los campos deben ir entre comillas o no. Que no es lo mismo que el caracter separador. (valor por defecto= True).</param>
    ''' <param name="blnIncluirHoraNombreArchivo">Indica se se debe de adjuntar la hora de creación del archivo. (valor por defecto= True).</param>
    '''<remarks>Si todo finaliza correctamente, el archivo se guarda directamente.</remarks>
    Friend Function f_blnExportarArchivoPlano(ByVal xDgv As System.Windows.Forms.DataGridView, ByVal strTitulo As String, Optional ByVal chCaraterSeparador As Char = ";", Optional ByVal blnIcluirTitulo As Boolean = True, Optional ByVal blnIncluirEncabezados As Boolean = True, Optional ByVal blnIncluirTotalRegistros As Boolean = True, Optional ByVal strNombreArchivo As String = Nothing, Optional ByVal strNombreExtencionArchivo As String = "csv", Optional ByVal blnPonerComilla As Boolean = True, Optional ByVal blnIncluirHoraNombreArchivo As Boolean = True) As Boolean
        ' Grid overload: writes an optional title line, an optional header line, one line per grid
        ' row, and an optional total line. Every field is wrapped in strCaracteresComilla,
        ' followed by chCaraterSeparador, and the trailing separator is trimmed before each line
        ' is written.
        Dim strNombreArchivoDestino As String = ""
        Dim strArchivo As String = ""
        Dim intCantRows As Integer = 0
        Dim intCantColumns As Integer = 0
        Dim strResultadoEncabezado As String = ""
        Dim dlgSave As New SaveFileDialog()
        Dim strCaracteresComilla As String
        Dim strNombreArchivoHora As String = ""

        ' Exit Function in a Boolean function returns the default False, so an empty grid gives
        ' the same result as a cancelled dialog, but with a message.
        If xDgv.RowCount = 0 Then
            MessageBox.Show("No hay datos a exportar.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        ' With blnPonerComilla False the wrapper is an empty string, so fields are written bare
        ' and only the separator delimits them.
        If blnPonerComilla = True Then
            strCaracteresComilla = Chr(34)
        Else
            strCaracteresComilla = ""
        End If

        ' The suffix uses the pattern "_yyyy.MM.dd_H.mm.ss". H is the 24-hour value without a
        ' leading zero, so nine o'clock gives "9", not "09". Dots replace colons because colons
        ' cannot appear in Windows file names.
        If blnIncluirHoraNombreArchivo = True Then
            strNombreArchivoHora = "_" & Format(Now(), "yyyy.MM.dd_H.mm.ss")
        Else
            strNombreArchivoHora = ""
        End If

        Dim objTW As StreamWriter

        With dlgSave
            ' DefaultExt only supplies the extension when the user types a name without one. The
            ' filter still offers both csv and txt.
            .Filter = "Archivos (*.CSV)|*.csv|Archivos (*.TXT)|*.txt"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = strNombreExtencionArchivo
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' A Nothing strNombreArchivo falls back to the title. An empty string is not Nothing,
            ' so it produces a name made of the time suffix alone.
            If strNombreArchivo Is Nothing Then
                .FileName = strTitulo & strNombreArchivoHora
            Else
                .FileName = strNombreArchivo & strNombreArchivoHora
            End If

            ' A Cancel result and an empty FileName both end at the retornar label and return
            ' False before any file is opened or created.
            If .ShowDialog() = DialogResult.Cancel Then
retornar:
                Return False
            Else
                If .FileName = "" Then GoTo retornar
                strNombreArchivoDestino = .FileName
            End If
        End With

        Try

            ' append:=False truncates an existing file. OverwritePrompt above is the only
            ' confirmation the user gets before that happens.
            objTW = New StreamWriter(path:=strNombreArchivoDestino, append:=False, encoding:=System.Text.Encoding.Default)

            '*** Titulo del archivo plano generado
            If blnIcluirTitulo Then
                ' The title line also ends with the separator, so a spreadsheet reading it sees
                ' the title in the first field followed by an empty one.
                objTW.WriteLine(strTitulo & chCaraterSeparador)
                objTW.Flush()
            End If
            '*** Termina titulo

            '*** Encabezados de las columnas ***
            If blnIncluirEncabezados Then
                ' Header text comes from each column's HeaderText in column index order, including
                ' columns that are not visible. It is not quote-doubled the way cell values are.
                With xDgv
                    For intCantColumns = 0 To .ColumnCount - 1
                        If .Columns(intCantColumns).HeaderText Is Nothing Then
                            strResultadoEncabezado = strResultadoEncabezado & strCaracteresComilla & "" & strCaracteresComilla & chCaraterSeparador
                        Else
                            strResultadoEncabezado = strResultadoEncabezado & strCaracteresComilla & .Columns(intCantColumns).HeaderText & strCaracteresComilla & chCaraterSeparador
                        End If
                    Next
                    ' Remove drops the final character, which is the separator added after the
                    ' last column. For example, headers A and B with ';' and quotes build "A";"B";
                    ' and are written as "A";"B".
                    objTW.WriteLine(strResultadoEncabezado.Remove(strResultadoEncabezado.Length - 1, 1))
                    objTW.Flush()
                End With
            End If
            '*** Termina Columnas ****

            strResultadoEncabezado = ""
            ' strResultadoEncabezado is reused here as the row buffer. It was emptied just above,
            ' so header text cannot leak into the first data row.
            With xDgv
                For intCantRows = 0 To .RowCount - 1
                    For intCantColumns = 0 To .ColumnCount - 1
                        ' A cell whose Value is Nothing becomes an empty quoted field. Any other
                        ' value is written through ToString.
                        If .Rows(intCantRows).Cells(intCantColumns).Value Is Nothing Then
                            strResultadoEncabezado = strResultadoEncabezado & strCaracteresComilla & "" & strCaracteresComilla & chCaraterSeparador
                        Else
                            ' Embedded wrapper characters are doubled so the field stays
                            ' parseable. For example, the value ab"c becomes "ab""c" followed by
                            ' the separator.
                            strResultadoEncabezado = strResultadoEncabezado & strCaracteresComilla & Replace(.Rows(intCantRows).Cells(intCantColumns).Value.ToString, strCaracteresComilla, strCaracteresComilla & strCaracteresComilla) & strCaracteresComilla & chCaraterSeparador
                        End If
                    Next
                    ' Each row is trimmed, written and flushed on its own, so a failure part way
                    ' through leaves the rows already written in the file.
                    objTW.WriteLine(strResultadoEncabezado.Remove(strResultadoEncabezado.Length - 1, 1))
                    objTW.Flush()
                    ' The buffer is cleared after every row. Otherwise each line would repeat all
                    ' earlier rows.
                    strResultadoEncabezado = ""
                Next
            End With

            If blnIncluirTotalRegistros Then
                ' FormatNumber with zero decimals uses the current culture's digit grouping, so
                ' 1234 rows may appear as 1,234 inside the parentheses.
                objTW.WriteLine(" Total Registros (" & FormatNumber(xDgv.RowCount, 0) & ")" & chCaraterSeparador)
                objTW.Flush()
            End If

            ' The writer is closed before the success message, so the file is complete by the time
            ' the user is told the export worked.
            objTW.Close()

            ' The caption comes from the global g_strApp. This overload shows its own success and
            ' error messages, so callers only need the Boolean result.
            MessageBox.Show(text:="Información exportada con éxito.", caption:=g_strApp, buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Information)
            Return True

        Catch ex As Exception
            ' Any exception from opening or writing the file is reported with its Source and
            ' Message and turned into a False result rather than propagated.
            MessageBox.Show(text:="Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & "Origen: " & ex.Source & " " & vbCrLf & "Descripción: " & vbCrLf & ex.Message, caption:=g_strApp, buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' Finally runs after the Return statements too. Closing a StreamWriter that is already
            ' closed does nothing, so the double close on the success path causes no error.
            If objTW IsNot Nothing Then objTW.Close()
            objTW = Nothing
        End Try

    End Function

    ''' <summary> Métdod obsoleto: Función que exporta información en formato plano (Archivo de texto) utilizando el carácter separador diferente a coma (sin comillas); Devuelve TRUE si la operación se realizó satisfactoriamente, en el caso contrario devuelve FALSE.</summary>
    ''' <param name="StrComandoSQLExportar">Indica la expresión SQL de extracción de datos</param>
    ''' <param name="strTitulo">Indica el nombre del reporte exportado, el cual aparecerá en la primera línea del archivo</param>
    ''' <param name="chCaraterSeparador">Indica el caracter que se utilzará para separar los registros</param>
    Friend Function f_blnExportarArchivoPlano(ByVal StrComandoSQLExportar As String, ByVal strTitulo As String, Optional ByVal chCaraterSeparador As Char = "|"c) As Boolean
        ' SQL overload: runs the query, then writes a title-and-count line, a quoted column-name
        ' line and one quoted line per row, always using the '|' separator by default. Unlike the
        ' grid overload, it shows no success message and returns False from Catch without showing
        ' anything.
        Dim strNombreArchivoDestino As String = ""
        Dim dlgSave As New SaveFileDialog()
        Dim dtbExportar As DataTable
        Dim intCantRows As Integer = 0
        Dim intCantColumns As Integer = 0
        Dim strMensaje As String
        Dim strResultadoEncabezado As String = String.Empty


        ' This check comes before the query runs, so a second request made while an export is
        ' pumping messages neither hits the database nor opens a dialog.
        If blnExportandoArchivoPlano Then
            strMensaje = "En éste momento no se puede realizar ésta acción ya que se encuentra exportando otra información. Imposible continuar."
            MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
            Exit Function
        End If


        ' The query runs before the save dialog, so the user is only asked for a file name when
        ' there is something to export.
        dtbExportar = SqlS.f_dtDataTable(StrComandoSQLExportar, g_strConexion)

        ' This throw happens outside the Try block, so an empty result reaches the caller as an
        ' ArgumentException rather than as a False result.
        If dtbExportar.Rows.Count = 0 Then Throw New ArgumentException("Argumentos no válidos.")

        Dim objTW As StreamWriter

        With dlgSave
            .Filter = "Archivos (*.CSV)|*.csv|Archivos (*.TXT)|*.txt|Todos los archivos (*.*)|*.*"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "csv"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' Unlike the grid overload, the default name uses day.month.year order and already
            ' carries the ".csv" extension, whatever filter the user picks.
            .FileName = strTitulo & "_" & Format(Now(), "dd.MM.yyyy H.mm.ss") & ".csv"
            If .ShowDialog() = DialogResult.Cancel Then
retornar:
                Return False
            Else
                If .FileName = "" Then GoTo retornar
                strNombreArchivoDestino = .FileName
            End If
        End With

        Try

            ' The flag is raised only after the dialog has been confirmed. Cancel returns earlier
            ' and leaves it untouched.
            blnExportandoArchivoPlano = True

            objTW = New StreamWriter(path:=strNombreArchivoDestino, append:=False, encoding:=System.Text.Encoding.Default)

            ' The first line combines title, separator and record count, for example "Ventas| -
            ' Registros (12)" for twelve rows.
            objTW.WriteLine(strTitulo & chCaraterSeparador & " - Registros (" & FormatNumber(dtbExportar.Rows.Count, 0) & ")")

            Cursor.Current = Cursors.WaitCursor
            '*** Titulo de las Columnas ***
            For intCantColumns = 0 To dtbExportar.Columns.Count - 1
                ' DoEvents lets the window repaint and respond during long loops. It also makes
                ' re-entry possible, which blnExportandoArchivoPlano guards against.
                My.Application.DoEvents()
                ' Column names come from the DataTable schema, so they match the SQL column
                ' aliases.
                strResultadoEncabezado = strResultadoEncabezado & Chr(34) & dtbExportar.Columns(intCantColumns).ColumnName & Chr(34) & chCaraterSeparador
            Next
            objTW.WriteLine(strResultadoEncabezado.Remove(strResultadoEncabezado.Length - 1, 1))
            strResultadoEncabezado = String.Empty
            '*** Termina Columnas ****

            intCantColumns = 0
            Cursor.Current = Cursors.Arrow

            '*** Ingresano información ***
            Cursor.Current = Cursors.WaitCursor
            ' Each row is built from the DataTable items in column order, wrapped in double
            ' quotes, and trimmed of its last separator exactly like the header line.
            For intCantRows = 0 To dtbExportar.Rows.Count - 1
                My.Application.DoEvents()
                For intCantColumns = 0 To dtbExportar.Columns.Count - 1
                    My.Application.DoEvents()
                    ' Items are concatenated directly with &, which converts them with the current
                    ' culture. Dates and decimals therefore follow regional settings.
                    strResultadoEncabezado &= Chr(34) & dtbExportar.Rows(intCantRows).Item(intCantColumns) & Chr(34) & chCaraterSeparador
                Next
                objTW.WriteLine(strResultadoEncabezado.Remove(strResultadoEncabezado.Length - 1, 1))
                strResultadoEncabezado = String.Empty
                intCantColumns = 0
            Next
            '*** Terminó la información ***
            objTW.Close()

            ' The flag is cleared here on success, in Catch on failure and again in Finally, so no
            ' path out of the Try leaves it set.
            blnExportandoArchivoPlano = False
            Cursor.Current = Cursors.Arrow

            Return True

        Catch ex As Exception : blnExportandoArchivoPlano = False : Return False
        Finally : blnExportandoArchivoPlano = False
            ' Finally closes the writer whether or not an exception occurred. A partially written
            ' file stays on disk.
            If objTW IsNot Nothing Then objTW.Close()
            objTW = Nothing
        End Try

    End Function

    '''<summary>Función que crea un archivo XML que puede abrirse en Excel 2003 sin pérdida de información y en el formato alternativo, Devuelve TRUE si la función se ejecutó sin errores y devuelve FALSE sí no se pudo crear el archivo de Excel.</summary>    
    ''' <param name="xDgv">Especifíca la tabla de datos que se desea exportar</param>
    ''' <param name="strTitulo">Indica el Nombre de la Hoja generada en el archivo de Excel generado</param>    
    '''<remarks>Si todo finaliza correctamente, el archivo se guarda directamente.</remarks>
    Friend Function f_blnExportarXMLExcel2003(ByVal xDgv As System.Windows.Forms.DataGridView, ByVal strTitulo As String) As Boolean
        ' Grid overload of the SpreadsheetML export: streams the XML prolog, the document
        ' properties, the style table, one Column per grid column, a merged title row, an
        ' upper-cased header row and one row per grid row, then the worksheet options. Every data
        ' cell is typed as String.
        Dim strMensaje As String = ""
        Dim strArchivo As String = ""
        Dim intCantRows As Integer = 0
        Dim intCantColumns As Integer = 0
        Dim dlgSave As New SaveFileDialog()
        ' The creation stamp is UTC in the form yyyy-MM-ddTHH:mm:ssZ, which the Created element
        ' expects.
        Dim FechaCreacion As String = Format(Now().ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now().ToUniversalTime, "HH:mm:ss") & "Z"
        ' c holds the double-quote character. It is used to write attribute values, because a
        ' literal quote cannot appear unescaped inside a VB string.
        Dim c As Char = Chr(34)
        Dim strColumnEx As String = ""
        Dim strValor As String = ""
        Dim strValorActualCelda As String = ""
        Dim SrtTextoCelda As String = ""
        Dim strResultado As String = ""
        Dim strTituloCaracteresEspecial As String

        ' As in the text export, an empty grid shows a message and returns the default False
        ' without opening a dialog.
        If xDgv.RowCount = 0 Then
            MessageBox.Show(text:="No hay datos a exportar.", caption:="Atención", buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Information)
            Exit Function
        End If

        Dim objTW As StreamWriter

        With dlgSave
            .Filter = "Archivos (*.XML)|*.xml"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' The suggested name always ends in ".xml", and the filter offers only XML files.
            .FileName = strTitulo & "_" & Format(Now(), "yyyy.MM.dd_H.mm.ss") & ".xml"
            If .ShowDialog() = DialogResult.Cancel Then
Salir:
                Return False
            Else
                If .FileName = "" Then GoTo Salir
                strArchivo = .FileName
            End If
        End With

        Try

            objTW = New StreamWriter(path:=strArchivo, append:=False, encoding:=System.Text.Encoding.Default)
            ' The title goes into element text, so only &, < and > are escaped. & is replaced
            ' first so the entities added afterwards are not escaped again.
            strTituloCaracteresEspecial = Replace(Replace(Replace(strTitulo, "&", "&amp;"), Chr(60), "&lt;"), Chr(62), "&gt;")
            Cursor.Current = Cursors.WaitCursor

            ''**** Escribiendo la cabecera y los estilos del documento Excel.****
            objTW.WriteLine("<?xml version=" & c & "1.0" & c & " encoding=" & c & "ISO-8859-1" & c & "?>")
            objTW.WriteLine("<?mso-application progid=" & c & "Excel.Sheet" & c & "?>")
            objTW.WriteLine("<Workbook xmlns=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c)
            objTW.WriteLine("    xmlns:o=" & c & "urn:schemas-microsoft-com:office:office" & c)
            objTW.WriteLine("    xmlns:x=" & c & "urn:schemas-microsoft-com:office:excel" & c)
            objTW.WriteLine("    xmlns:ss=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c)
            objTW.WriteLine("    xmlns:html=" & c & "http://www.w3.org/TR/REC-html40" & c & ">" & c)
            objTW.WriteLine("    <DocumentProperties xmlns=" & c & "urn:schemas-microsoft-com:office:office" & c & ">")
            objTW.WriteLine("        <Author>UsuarioDemo</Author>")
            objTW.WriteLine("        <LastAuthor>UsuarioDemo</LastAuthor>")
            objTW.WriteLine("        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>")
            objTW.WriteLine("        <Created>" & FechaCreacion & "</Created>")
            objTW.WriteLine("        <Version>12.00</Version>")
            objTW.WriteLine("    </DocumentProperties>")
            objTW.WriteLine("    <ExcelWorkbook xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">")
            objTW.WriteLine("        <WindowHeight>9525</WindowHeight>")
            objTW.WriteLine("        <WindowWidth>15315</WindowWidth>")
            objTW.WriteLine("        <WindowTopX>0</WindowTopX>")
            objTW.WriteLine("        <WindowTopY>30</WindowTopY>")
            objTW.WriteLine("        <ProtectStructure>False</ProtectStructure>")
            objTW.WriteLine("        <ProtectWindows>False</ProtectWindows>")
            objTW.WriteLine("    </ExcelWorkbook>")
            ' Style table used by the rows below. s62 is the 11-point table default, s64 is bold
            ' 12-point centred for the title, s65 is bold 12-point, s66 is bold 11-point for
            ' column headers, and s67 sets Arial with no size for data cells.
            objTW.WriteLine("    <Styles>")
            objTW.WriteLine("        <Style ss:ID=" & c & "Default" & c & " ss:Name=" & c & "Normal" & c & ">")
            objTW.WriteLine("            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>")
            objTW.WriteLine("            <Borders/>")
            objTW.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>")
            objTW.WriteLine("            <Interior/>")
            objTW.WriteLine("            <NumberFormat/>")
            objTW.WriteLine("            <Protection/>")
            objTW.WriteLine("        </Style>")
            objTW.WriteLine("        <Style ss:ID=" & c & "s62" & c & ">")
            objTW.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>")
            objTW.WriteLine("        </Style>")
            objTW.WriteLine("        <Style ss:ID=" & c & "s64" & c & ">")
            objTW.WriteLine("            <Alignment ss:Horizontal=" & c & "Center" & c & " ss:Vertical=" & c & "Bottom" & c & "/>")
            objTW.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c & "")
            objTW.WriteLine("                ss:Bold=" & c & "1" & c & "/>")
            objTW.WriteLine("        </Style>")
            objTW.WriteLine("        <Style ss:ID=" & c & "s65" & c & ">")
            objTW.WriteLine("            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>")
            objTW.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c & "")
            objTW.WriteLine("                ss:Bold=" & c & "1" & c & "/>")
            objTW.WriteLine("        </Style>")
            objTW.WriteLine("        <Style ss:ID=" & c & "s66" & c & ">")
            objTW.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "")
            objTW.WriteLine("                ss:Bold=" & c & "1" & c & "/>")
            objTW.WriteLine("        </Style>")
            objTW.WriteLine("        <Style ss:ID=" & c & "s67" & c & " > ")
            objTW.WriteLine("            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Color=" & c & "#000000" & c & "/>")
            objTW.WriteLine("        </Style>")
            objTW.WriteLine("    </Styles>")
            objTW.WriteLine("    <Worksheet ss:Name=" & c & "Hoja1" & c & " > ")
            ' The Table element must open before any Column or Row. Its style and default sizes
            ' apply to cells that no Column or Row overrides.
            objTW.WriteLine("        <Table x:FullColumns=" & c & "1" & c & " x:FullRows=" & c & "1" & c & " ss:StyleID=" & c & "s62" & c & " ss:DefaultColumnWidth=" & c & "60" & c & "")
            objTW.WriteLine("            ss:DefaultRowHeight=" & c & "14.25" & c & ">")
            objTW.Flush()
            With xDgv
                ' One fixed-width Column definition is written per grid column. With AutoFitWidth
                ' set to 0, Excel keeps that width instead of sizing to content.
                For intCantColumns = 0 To .ColumnCount - 1
                    objTW.WriteLine("            <Column ss:StyleID=" & c & "s62" & c & " ss:AutoFitWidth=" & c & "0" & c & " ss:Width=" & c & "56.25" & c & "/>")
                    objTW.Flush()
                Next
                objTW.WriteLine("            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15.75" & c & ">")
                ' MergeAcross counts the extra cells to the right, so ColumnCount - 1 makes the
                ' title span the whole table. For example, 4 columns gives MergeAcross 3 and
                ' covers columns 1 to 4.
                objTW.WriteLine("                <Cell ss:MergeAcross=" & c & .ColumnCount - 1 & c & " ss:StyleID=" & c & "s64" & c & "><Data ss:Type=" & c & "String" & c & ">" & strTituloCaracteresEspecial & "</Data></Cell>")
                ' With the merge covering every column, this empty s65 cell lands in the column
                ' just past the table.
                objTW.WriteLine("                <Cell ss:StyleID=" & c & "s65" & c & "/>")
                objTW.WriteLine("            </Row>")
                objTW.Flush()
            End With
            ''*** Columnas de la tabla ***
            objTW.WriteLine("            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15" & c & ">")
            objTW.Flush()
            With xDgv
                For intCantColumns = 0 To .ColumnCount - 1
                    strColumnEx = .Columns(intCantColumns).HeaderText.ToString.ToUpper
                    ' "&" is replaced first. Otherwise the "&" inside "&lt;" and the other
                    ' entities added below would be escaped again into "&amp;lt;".
                    strColumnEx = Replace(strColumnEx, "&", "&amp;")
                    strColumnEx = Replace(strColumnEx, Chr(60), "&lt;")
                    strColumnEx = Replace(strColumnEx, Chr(62), "&gt;")
                    strColumnEx = Replace(strColumnEx, Chr(34), "&quot;")
                    strColumnEx = Replace(strColumnEx, "'", "&apos;")
                    strResultado = "                <Cell ss:StyleID=" & c & "s66" & c & "><Data ss:Type=" & c & "String" & c & ">" & strColumnEx & "</Data></Cell>"
                    objTW.WriteLine(strResultado)
                    objTW.Flush()
                Next
            End With

            objTW.WriteLine("            </Row>")
            objTW.Flush()
            Cursor.Current = Cursors.Arrow

            '' *** Recorriendo las filas ****
            Cursor.Current = Cursors.WaitCursor
            ' Each grid row becomes one Row element, and each cell becomes one s67 Cell typed
            ' String, so numbers and dates arrive in Excel as text.
            strValorActualCelda = ""
            With xDgv
                For intCantRows = 0 To .RowCount - 1
                    Application.DoEvents()
                    objTW.WriteLine("            <Row ss:AutoFitHeight=" & c & "0" & c & ">")
                    objTW.Flush()
                    '' contador para las columnas.
                    For intCantColumns = 0 To .ColumnCount - 1
                        Application.DoEvents()
                        ' Null values and values whose text is empty are both shown as "-", so
                        ' every column still gets a visible Cell and positions stay aligned.
                        If .Rows(intCantRows).Cells(intCantColumns).Value Is Nothing Then
                            SrtTextoCelda = "-"
                        ElseIf .Rows(intCantRows).Cells(intCantColumns).Value.ToString() = "" Then
                            SrtTextoCelda = "-"
                        Else
                            SrtTextoCelda = .Rows(intCantRows).Cells(intCantColumns).Value.ToString()
                            ' Cell text is escaped for element content with & first, followed by
                            ' <, >, double quote and apostrophe.
                            SrtTextoCelda = Replace(SrtTextoCelda, "&", "&amp;")
                            SrtTextoCelda = Replace(SrtTextoCelda, Chr(60), "&lt;")
                            SrtTextoCelda = Replace(SrtTextoCelda, Chr(62), "&gt;")
                            SrtTextoCelda = Replace(SrtTextoCelda, Chr(34), "&quot;")
                            SrtTextoCelda = Replace(SrtTextoCelda, "'", "&apos;")
                        End If
                        strResultado = "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "String" & c & ">" & SrtTextoCelda & "</Data></Cell>"
                        objTW.WriteLine(strResultado)
                        objTW.Flush()
                    Next
                    objTW.WriteLine("            </Row>")
                    objTW.Flush()
                Next
            End With
            '' *** Fin del recorrido del filas. ****
            Cursor.Current = Cursors.Arrow
            ' After the last data row, the table is closed and fixed worksheet options for page
            ' setup, printing and panes are written.
            objTW.WriteLine("        </Table>")
            objTW.WriteLine("        <WorksheetOptions xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">")
            objTW.WriteLine("            <PageSetup>")
            objTW.WriteLine("                <Header x:Margin=" & c & "0.31496062992125984" & c & "/>")
            objTW.WriteLine("                <Footer x:Margin=" & c & "0.31496062992125984" & c & "/>")
            objTW.WriteLine("                <PageMargins x:Bottom=" & c & "0.78740157480314965" & c & " x:Left=" & c & "0.39370078740157483" & c & " x:Right=" & c & "0.39370078740157483" & c & " x:Top=" & c & "0.78740157480314965" & c & "/>")
            objTW.WriteLine("            </PageSetup>")
            objTW.WriteLine("            <Unsynced/>")
            objTW.WriteLine("            <Print>")
            objTW.WriteLine("                <ValidPrinterInfo/>")
            objTW.WriteLine("                <PaperSizeIndex>5</PaperSizeIndex>")
            objTW.WriteLine("                <HorizontalResolution>300</HorizontalResolution>")
            objTW.WriteLine("                <VerticalResolution>300</VerticalResolution>")
            objTW.WriteLine("            </Print>")
            objTW.WriteLine("            <Selected/>")
            objTW.WriteLine("            <Panes>")
            objTW.WriteLine("                <Pane>")
            objTW.WriteLine("                    <Number>3</Number>")
            objTW.WriteLine("                    <ActiveRow>1</ActiveRow>")
            objTW.WriteLine("                    <ActiveCol>3</ActiveCol>")
            objTW.WriteLine("                </Pane>")
            objTW.WriteLine("            </Panes>")
            objTW.WriteLine("            <ProtectObjects>False</ProtectObjects>")
            objTW.WriteLine("            <ProtectScenarios>False</ProtectScenarios>")
            objTW.WriteLine("        </WorksheetOptions>")
            objTW.WriteLine("    </Worksheet>")
            objTW.WriteLine("</Workbook>")
            ' Flush and Close finish the file before the success message is shown, and the Finally
            ' block closes again without harm.
            objTW.Flush()
            objTW.Close()
            Cursor.Current = Cursors.Arrow
            MessageBox.Show(text:="Información exportada con éxito.", caption:=g_strApp, buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Information)
            Return True

        Catch ex As Exception
            ' Failures are reported to the user and turned into False. A partially written XML
            ' file is left on disk.
            MessageBox.Show(text:="Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & "Origen: " & ex.Source & " " & vbCrLf & "Descripción: " & vbCrLf & ex.Message, caption:=g_strApp, buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Exclamation)
            Return False
        Finally
            If objTW IsNot Nothing Then objTW.Close()
            objTW = Nothing
        End Try

    End Function

    '''<summary>Función que crea un archivo XML que puede abrirse en Excel 2003, Devuelve TRUE si la función se ejecutó sin errores y devuelve FALSE sí no se pudo crear el archivo de Excel. Los metodos anteriores del mismo nombre se omite claramente incluye la información.</summary>
    '''<param name="StrComandoSQLExportar">Indica la expresión SQL de extracción de datos a exportar</param>
    '''<param name="strTitulo">Indica el Nombre de la Hoja generada en el archivo de Excel generado</param>    
    '''<remarks>Parámetros: StrComandoSQLExportar (String), Contine el comando SQL que se va exportar.| strTitulo(String), contine el titulo de donde se va originar el reporte | Si todo finaliza correctamente, el archivo se guarda directamente.</remarks>
    Friend Function f_blnExportarXMLExcel2003(ByVal StrComandoSQLExportar As String, ByVal strTitulo As String) As Boolean
        ' SQL overload of the SpreadsheetML export: runs the query, builds the header row, the
        ' body rows and the Column list as separate strings, then joins them with the fixed
        ' prolog, styles and options into one string. That string is written with a single
        ' WriteLine. Unlike the grid overload, it chooses a Number, DateTime or String type for
        ' each cell.
        Dim dlgSave As New SaveFileDialog()
        Dim dtbExportar As DataTable
        Dim intCantRows As Integer = 0
        Dim intCantColumns As Integer = 0
        Dim FechaCreacion As String = Format(Now().ToUniversalTime, "yyyy-MM-dd") & "T" & Format(Now().ToUniversalTime, "HH:mm:ss") & "Z"
        Dim c As Char = Chr(34)
        Dim strMensaje As String
        Dim strArchivoDestino As String = ""
        Dim strVariable As String
        Dim strCuerpoDataTable As String


        ' The busy check runs before the query, so a re-entrant call made during DoEvents does no
        ' database work.
        If blnExportandoArchivoXML Then
            strMensaje = "En éste momento no se puede realizar ésta acción ya que se encuentra exportando otra información. Imposible continuar."
            MsgBox(strMensaje, MsgBoxStyle.Critical, "Atención")
            Exit Function
        End If

        dtbExportar = SqlS.f_dtDataTable(StrComandoSQLExportar, g_strConexion)

        ' This throw is outside the Try block, so an empty result reaches the caller as an
        ' exception rather than as False.
        If dtbExportar.Rows.Count = 0 Then Throw New ArgumentException("Argumentos no válidos.")

        Dim objTW As StreamWriter

        With dlgSave
            .Filter = "Archivos (*.XML)|*.xml|Todos los archivos (*.*)|*.*"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .DefaultExt = "xml"
            .CheckFileExists = False
            .OverwritePrompt = True
            .Title = "Guardar archivo [" & strTitulo & "]"
            ' The suggested name uses day.month.year order and always ends in ".xml".
            .FileName = strTitulo & "_" & Format(Now(), "dd.MM.yyyy H.mm.ss") & ".xml"
            If .ShowDialog() = DialogResult.Cancel Then
Salir:
                Return False
            Else
                If .FileName = "" Then GoTo Salir
                strArchivoDestino = .FileName
            End If
        End With

        Try

            ' The flag is set inside the Try block so that Catch and Finally can always clear it.
            blnExportandoArchivoXML = True

            ' Opening with append:=False truncates the target immediately. If anything fails
            ' before the final WriteLine, the file stays empty.
            objTW = New StreamWriter(path:=strArchivoDestino, append:=False, encoding:=System.Text.Encoding.Default)
            Dim strTituloRegistros As String
            Dim strEncabezadoColumnas As String

            ' Only the title is escaped. The record-count suffix is built from digits, parentheses
            ' and text that need no escaping.
            strTituloRegistros = Replace(Replace(Replace(strTitulo, "&", "&amp;"), Chr(60), "&lt;"), Chr(62), "&gt;") & " - Registros (" & FormatNumber(dtbExportar.Rows.Count, 0) & ")"

            ''**** Escribiendo la cabecera y los estilos del documento Excel.****
            Cursor.Current = Cursors.WaitCursor

            strEncabezadoColumnas = String.Empty
            ' vbLf separates the generated lines. This buffer holds the complete header Row, with
            ' column names from the DataTable schema upper-cased.
            strEncabezadoColumnas = "            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15" & c & ">" & vbLf

            For intCantColumns = 0 To dtbExportar.Columns.Count - 1
                Application.DoEvents()
                strEncabezadoColumnas = strEncabezadoColumnas & "                <Cell ss:StyleID=" & c & "s66" & c & "><Data ss:Type=" & c & "String" & c & ">" & dtbExportar.Columns(intCantColumns).ColumnName.ToUpper & "</Data></Cell>" & vbLf
            Next
            strEncabezadoColumnas = strEncabezadoColumnas & "            </Row>"

            Cursor.Current = Cursors.Arrow

            Cursor.Current = Cursors.WaitCursor
            strCuerpoDataTable = String.Empty
            Dim strValorActualCelda As String = String.Empty
            intCantColumns = 0 : intCantRows = 0
            strCuerpoDataTable = String.Empty
            ' The body is accumulated in strCuerpoDataTable, one Row per DataTable row with a Cell
            ' for each column, and nothing is written to the file until it is finished.
            For intCantRows = 0 To dtbExportar.Rows.Count - 1
                Application.DoEvents()
                strCuerpoDataTable = strCuerpoDataTable & "            <Row ss:AutoFitHeight=" & c & "0" & c & ">" & vbLf
                For intCantColumns = 0 To dtbExportar.Columns.Count - 1
                    My.Application.DoEvents()

                    ' The cell shows "-" when the item passed through pg.f_strNulo compares equal
                    ' to "", or when its trimmed text is empty. Otherwise the item's ToString is
                    ' escaped for element text.
                    If pg.f_strNulo(dtbExportar.Rows(intCantRows).Item(intCantColumns)) = "" Then
                        strValorActualCelda = "-"
                    ElseIf Trim(dtbExportar.Rows(intCantRows).Item(intCantColumns)) = "" Then
                        strValorActualCelda = "-"
                    Else
                        strValorActualCelda = dtbExportar.Rows(intCantRows).Item(intCantColumns).ToString()
                        strValorActualCelda = Replace(strValorActualCelda, "&", "&amp;")
                        strValorActualCelda = Replace(strValorActualCelda, Chr(60), "&lt;")
                        strValorActualCelda = Replace(strValorActualCelda, Chr(62), "&gt;")
                        strValorActualCelda = Replace(strValorActualCelda, Chr(34), "&quot;")
                    End If

                    ' Number is chosen only when IsNumeric agrees and the text also parses under
                    ' the invariant culture with just a sign and a decimal point allowed. For
                    ' example, "-12.5" passes, while "1,234.5" fails because thousands separators
                    ' are not allowed, and falls through to the date check.
                    If IsNumeric(strValorActualCelda) AndAlso Double.TryParse(strValorActualCelda, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, Nothing) Then
                        ' Text starting with "0" is kept as String so Excel does not strip leading
                        ' zeros. For example, "007" stays "007". The same rule applies to "0" and
                        ' to "0.5".
                        If Mid(strValorActualCelda, 1, 1) <> "0" Then
                            strCuerpoDataTable = strCuerpoDataTable & "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "Number" & c & ">" & strValorActualCelda & "</Data></Cell>" & vbLf
                        Else
                            strCuerpoDataTable = strCuerpoDataTable & "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "String" & c & ">" & strValorActualCelda & "</Data></Cell>" & vbLf
                        End If
                    ElseIf IsDate(strValorActualCelda) Then
                        ' IsDate and CDate read the text in the current culture. The result is
                        ' rewritten in the invariant yyyy-MM-ddTHH:mm:ss form that a DateTime Data
                        ' element requires.
                        strCuerpoDataTable = strCuerpoDataTable & "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "DateTime" & c & ">" & CDate(strValorActualCelda).ToString("yyyy-MM-dd\THH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "</Data></Cell>" & vbLf
                    Else
                        strCuerpoDataTable = strCuerpoDataTable & "                <Cell ss:StyleID=" & c & "s67" & c & "><Data ss:Type=" & c & "String" & c & ">" & strValorActualCelda & "</Data></Cell>" & vbLf
                    End If
                Next
                strCuerpoDataTable = strCuerpoDataTable & "            </Row>" & vbLf
                intCantColumns = 0
            Next
            '' *** Fin del recorrido del filas. ****

            Cursor.Current = Cursors.Arrow
            Cursor.Current = Cursors.WaitCursor
            Dim strColumnEx As String = String.Empty

            'Hacemos las columnas.
            For intCantColumns = 0 To dtbExportar.Columns.Count - 1
                ' One fixed-width Column definition per DataTable column. These must come before
                ' the first Row inside the Table, which is why strColumnEx is placed ahead of the
                ' title row in the assembly below.
                strColumnEx = strColumnEx & "            <Column ss:StyleID=" & c & "s62" & c & " ss:AutoFitWidth=" & c & "0" & c & " ss:Width=" & c & "56.25" & c & "/>" & vbLf
            Next

            strVariable = String.Empty
            ' The document is assembled in schema order: prolog and namespaces, properties,
            ' styles, Table with its Column list, merged title row, header row, body rows, then
            ' the worksheet options. MergeAcross uses Columns.Count - 1 so the title spans the
            ' table.
            strVariable = "<?xml version=" & c & "1.0" & c & " encoding=" & c & "ISO-8859-1" & c & "?>" & vbLf & _
            "<?mso-application progid=" & c & "Excel.Sheet" & c & "?>" & vbLf & _
            "<Workbook xmlns=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c & vbLf & _
            "    xmlns:o=" & c & "urn:schemas-microsoft-com:office:office" & c & vbLf & _
            "    xmlns:x=" & c & "urn:schemas-microsoft-com:office:excel" & c & vbLf & _
            "    xmlns:ss=" & c & "urn:schemas-microsoft-com:office:spreadsheet" & c & vbLf & _
            "    xmlns:html=" & c & "http://www.w3.org/TR/REC-html40" & c & ">" & c & vbLf & _
            "    <DocumentProperties xmlns=" & c & "urn:schemas-microsoft-com:office:office" & c & ">" & vbLf & _
            "        <Author>Empresa Demo S.A.S</Author>" & vbLf & _
            "        <LastAuthor>Empresa Demo S.A.S</LastAuthor>" & vbLf & _
            "        <LastPrinted>2010-07-02T02:47:33Z</LastPrinted>" & vbLf & _
            "        <Created>" & FechaCreacion & "</Created>" & vbLf & _
            "        <Version>12.00</Version>" & vbLf & _
            "    </DocumentProperties>" & vbLf & _
            "    <ExcelWorkbook xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">" & vbLf & _
            "        <WindowHeight>9525</WindowHeight>" & vbLf & _
            "        <WindowWidth>15315</WindowWidth>" & vbLf & _
            "        <WindowTopX>0</WindowTopX>" & vbLf & _
            "        <WindowTopY>30</WindowTopY>" & vbLf & _
            "        <ProtectStructure>False</ProtectStructure>" & vbLf & _
            "        <ProtectWindows>False</ProtectWindows>" & vbLf & _
            "    </ExcelWorkbook>" & vbLf & _
            "    <Styles>" & vbLf & _
            "        <Style ss:ID=" & c & "Default" & c & " ss:Name=" & c & "Normal" & c & ">" & vbLf & _
            "            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>" & vbLf & _
            "            <Borders/>" & vbLf & _
            "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>" & vbLf & _
            "            <Interior/>" & vbLf & _
            "            <NumberFormat/>" & vbLf & _
            "            <Protection/>" & vbLf & _
            "        </Style>" & vbLf & _
            "        <Style ss:ID=" & c & "s62" & c & ">" & vbLf & _
            "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "/>" & vbLf & _
            "        </Style>" & vbLf & _
            "        <Style ss:ID=" & c & "s64" & c & ">" & vbLf & _
            "            <Alignment ss:Horizontal=" & c & "Center" & c & " ss:Vertical=" & c & "Bottom" & c & "/>" & vbLf & _
            "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c & "" & vbLf & _
            "                ss:Bold=" & c & "1" & c & "/>" & vbLf & _
            "        </Style>" & vbLf & _
            "        <Style ss:ID=" & c & "s65" & c & ">" & vbLf & _
            "            <Alignment ss:Vertical=" & c & "Bottom" & c & "/>" & vbLf & _
            "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "12" & c & " ss:Color=" & c & "#000000" & c & "" & vbLf & _
            "                ss:Bold=" & c & "1" & c & "/>" & vbLf & _
            "        </Style>" & vbLf & _
            "        <Style ss:ID=" & c & "s66" & c & ">" & vbLf & _
            "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Size=" & c & "11" & c & " ss:Color=" & c & "#000000" & c & "" & vbLf & _
            "                ss:Bold=" & c & "1" & c & "/>" & vbLf & _
            "        </Style>" & vbLf & _
            "        <Style ss:ID=" & c & "s67" & c & " > " & vbLf & _
            "            <Font ss:FontName=" & c & "Arial" & c & " x:Family=" & c & "Swiss" & c & " ss:Color=" & c & "#000000" & c & "/>" & vbLf & _
            "        </Style>" & vbLf & _
            "    </Styles>" & vbLf & _
            "    <Worksheet ss:Name=" & c & "Hoja1" & c & " > " & vbLf & _
            "        <Table x:FullColumns=" & c & "1" & c & " x:FullRows=" & c & "1" & c & " ss:StyleID=" & c & "s62" & c & " ss:DefaultColumnWidth=" & c & "60" & c & "" & vbLf & _
            "            ss:DefaultRowHeight=" & c & "14.25" & c & ">" & vbLf & _
            strColumnEx & _
            "            <Row ss:AutoFitHeight=" & c & "0" & c & " ss:Height=" & c & "15.75" & c & ">" & vbLf & _
            "                <Cell ss:MergeAcross=" & c & dtbExportar.Columns.Count - 1 & c & " ss:StyleID=" & c & "s64" & c & "><Data ss:Type=" & c & "String" & c & ">" & strTituloRegistros & "</Data></Cell>" & vbLf & _
            "                <Cell ss:StyleID=" & c & "s65" & c & "/>" & vbLf & _
            "            </Row>" & vbLf & _
            strEncabezadoColumnas & vbLf & _
            strCuerpoDataTable & _
            "        </Table>" & vbLf & _
            "        <WorksheetOptions xmlns=" & c & "urn:schemas-microsoft-com:office:excel" & c & ">" & vbLf & _
            "            <PageSetup>" & vbLf & _
            "                <Header x:Margin=" & c & "0.31496062992125984" & c & "/>" & vbLf & _
            "                <Footer x:Margin=" & c & "0.31496062992125984" & c & "/>" & vbLf & _
            "                <PageMargins x:Bottom=" & c & "0.78740157480314965" & c & " x:Left=" & c & "0.39370078740157483" & c & " x:Right=" & c & "0.39370078740157483" & c & " x:Top=" & c & "0.78740157480314965" & c & "/>" & vbLf & _
            "            </PageSetup>" & vbLf & _
            "            <Unsynced/>" & vbLf & _
            "            <Print>" & vbLf & _
            "                <ValidPrinterInfo/>" & vbLf & _
            "                <PaperSizeIndex>5</PaperSizeIndex>" & vbLf & _
            "                <HorizontalResolution>300</HorizontalResolution>" & vbLf & _
            "                <VerticalResolution>300</VerticalResolution>" & vbLf & _
            "            </Print>" & vbLf & _
            "            <Selected/>" & vbLf & _
            "            <Panes>" & vbLf & _
            "                <Pane>" & vbLf & _
            "                    <Number>3</Number>" & vbLf & _
            "                    <ActiveRow>1</ActiveRow>" & vbLf & _
            "                    <ActiveCol>3</ActiveCol>" & vbLf & _
            "                </Pane>" & vbLf & _
            "            </Panes>" & vbLf & _
            "            <ProtectObjects>False</ProtectObjects>" & vbLf & _
            "            <ProtectScenarios>False</ProtectScenarios>" & vbLf & _
            "        </WorksheetOptions>" & vbLf & _
            "    </Worksheet>" & vbLf & _
            "</Workbook>"

            ' ****** Cerramos el archivo ****** '
            objTW.WriteLine(strVariable)
            ' Closing before clearing the flag keeps a new export from starting until this file is
            ' fully written.
            objTW.Close()
            blnExportandoArchivoXML = False

            Cursor.Current = Cursors.Arrow

            ' The success message goes through MsgBox with a fixed caption, unlike the grid
            ' overload, which uses MessageBox with g_strApp.
            MsgBox("La información se exporto con éxito.", MsgBoxStyle.Information, "Atención")

            Return True

        Catch ex As Exception : blnExportandoArchivoXML = False : Return False
        Finally : blnExportandoArchivoXML = False
            ' Finally clears the flag again and closes the writer whatever the outcome. The Catch
            ' above returns False without telling the user why.
            If objTW IsNot Nothing Then objTW.Close()
            objTW = Nothing
        End Try

    End Function

End Module
