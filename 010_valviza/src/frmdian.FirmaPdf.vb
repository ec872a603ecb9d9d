' Handles clicks on two grids of a form and talks to an electronic invoicing web API. A click on
' dgvdocs sends a support document for signing or downloads its PDF, and a click on dgvNomina
' sends a payroll record or its deletion note. Button1_Click rebuilds dgvNomina for the chosen
' period and colours each row by whether it already has a consecutivon. The click handlers and
' RowEnter store the current row in m_intRow, and CellBeginEdit stores the edited column name in
' m_strCol. The Async functions build URLs from the globals g_strurlapi, g_strnit and the
' prefixes, then download and open PDFs or post an invoice file and record its cufe.
Imports System.IO
Imports System.Net.Http
Imports System.Web
Imports System.Xml
Imports Newtonsoft.Json
Imports SySObjects.Utiles

Partial Public Class frmdian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the firmars and PDFS columns trigger an action; a click on any other column just
    ''' records the row in m_intRow.
    ''' </summary>
    Private Sub dgvdocs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvdocs.CellClick
        Dim vl_strcodter As String
        Dim vl_strnumenc As String
        ' A header click (row -1) is on no row; a cell click works on its own row.
        If e.RowIndex < 0 Then Exit Sub
        m_intRow = e.RowIndex
        With dgvdocs
            If e.ColumnIndex = .Columns("firmars").Index Then
                ' The send is offered only when num_orden_ingreso holds "N"; any other value makes
                ' the click do nothing, and the user must confirm before cod_ter and num_enc are
                ' passed to Mainfacturasoporte.
                If .Rows(m_intRow).Cells("num_orden_ingreso").Value = "N" Then
                    vl_strcodter = .Rows(m_intRow).Cells("cod_ter").Value
                    vl_strnumenc = .Rows(m_intRow).Cells("num_enc").Value
                    If MsgBox("Desea enviar el Documento Soporte para la firma dian?.", CType(vbInformation + vbYesNo, MsgBoxStyle), My.Application.Info.ProductName) = vbNo Then
                        Exit Sub
                    End If

                    Mainfacturasoporte(vl_strcodter, vl_strnumenc)
                End If
            ElseIf e.ColumnIndex = .Columns("PDFS").Index Then
                Dim vl_strserial As String
                Dim vl_strserialnumero As String
                vl_strserial = .Rows(m_intRow).Cells("cargo_elabora").Value
                vl_strserialnumero = .Rows(m_intRow).Cells("cargo_elabora").Value
                ' The call is not awaited, so the handler returns at once. Because the function
                ' catches its own errors, the download, message and file opening finish later on
                ' the UI context without any exception reaching here.
                bajarpdfsoporte(vl_strserial, vl_strserialnumero)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the payroll grid for the period selected in cboPeriodo, totals it and colours its
    ''' rows.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim vl_strsql As String
        Dim vl_dtCuerpo As DataTable
        Dim vl_intdias As Integer
        Dim vl_intitem As Integer
        Dim vl_existe As String

        dgvDatos.AutoGenerateColumns = False
        dgvDatos.AutoGenerateColumns = False
        ' A new search starts from the designer's columns (the last is bas_devengado) and no rows.
        dgvNomina.Rows.Clear()
        ' Columns after bas_devengado are removed from the highest index down, so each removal
        ' leaves the remaining indexes unchanged. For example, with 20 columns and bas_devengado
        ' at index 12, indexes 19 down to 13 are removed.
        For i = dgvNomina.ColumnCount - 1 To bas_devengado.Index + 1 Step -1 : dgvNomina.Columns.RemoveAt(i) : Next
        Crear_Estructura_Grilla(dgvNomina)
        '=======================================================================
        'Traer informacion del periodo
        vl_strsql = "SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & Replace(pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex), "'", "''") & "'"
        vl_dtCuerpo = SqlS.f_dtDataTable(vl_strsql, g_strConexion)
        ' Days are counted inclusively and then raised to at least 30. For 1 to 15 June, DateDiff
        ' gives 14, plus 1 is 15, and 30 is passed on. For a 31-day month, 31 is kept.
        vl_intdias = DateDiff(DateInterval.Day, vl_dtCuerpo.Rows(0).Item("per_desde"), vl_dtCuerpo.Rows(0).Item("per_hasta")) + 1
        If vl_intdias < 30 Then
            vl_intdias = 30
        End If
        Asignar_Nomina_Grilla(dgvNomina, vl_intdias)
        ' Totals are computed only when the grid has rows.
        If dgvNomina.RowCount <> 0 Then
            Totalizar_Nomina(dgvNomina)
        End If

        ' Rows with an empty consecutivon turn red, and the enviodiann column will still send
        ' them. Rows with a value turn green, and only those can be sent through the eliminar
        ' column.
        For vl_intitem = 0 To dgvNomina.Rows.Count - 1
            vl_existe = dgvNomina.Rows(vl_intitem).Cells("consecutivon").Value
            If vl_existe = "" Then
                dgvNomina.Rows(vl_intitem).DefaultCellStyle.BackColor = Color.Red
            Else
                dgvNomina.Rows(vl_intitem).DefaultCellStyle.BackColor = Color.Green
            End If
        Next
        On Error GoTo 0
    End Sub


    Private Sub dgvNomina_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNomina.CellContentClick

    End Sub

    ''' <summary>
    ''' The enviodiann and eliminar actions are complementary. Sending needs an empty consecutivon,
    ''' and the deletion note needs a non-empty one, so a row can be in only one state at a time.
    ''' </summary>
    Private Sub dgvNomina_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNomina.CellClick
        Dim vl_strvalor1 As String
        Dim vl_strvalor2 As String
        Dim vl_strtercero As String
        Dim ide_nomina As String
        Dim dias_trabajados As String
        Dim val_salario As String
        Dim bas_devengado As String
        Dim num_orden_ingreso As String
        Dim consecutivo_nota As String
        Dim cune_nota As String
        Dim vl_mayor As Integer

        ' The column count left by Button1_Click decides which positional cells are read. With 16
        ' columns, cells 13 and 14 are read, and cell 11 gives num_orden_ingreso. With 15 columns,
        ' cells 12 and 13 are read and num_orden_ingreso is "0". Any other count leaves these
        ' three variables as Nothing.
        vl_mayor = dgvNomina.ColumnCount
        ' A header click (row -1) is on no row; a cell click works on its own row.
        If e.RowIndex < 0 Then Exit Sub
        m_intRow = e.RowIndex
        With dgvNomina
            If e.ColumnIndex = .Columns("enviodiann").Index Then
                If .Rows(m_intRow).Cells("consecutivon").Value <> "" Then
                    Exit Sub

                End If

                If MsgBox("Desea enviar la nomina para la firma dian?.", CType(vbInformation + vbYesNo, MsgBoxStyle), My.Application.Info.ProductName) = vbNo Then
                    Exit Sub
                End If
                If vl_mayor = 16 Then
                    vl_strvalor1 = .Rows(m_intRow).Cells(13).Value.ToString
                    vl_strvalor2 = .Rows(m_intRow).Cells(14).Value.ToString
                    ' A DBNull, empty or whitespace-only value in cell 11 becomes "0". For
                    ' example, both "" and "  " are sent as "0".
                    If IsDBNull(.Rows(m_intRow).Cells(11).Value) = False Then

                        If Not String.IsNullOrWhiteSpace(.Rows(m_intRow).Cells(11).Value?.ToString()) Then
                            num_orden_ingreso = .Rows(m_intRow).Cells(11).Value.ToString()
                        Else
                            num_orden_ingreso = "0"
                        End If
                    Else
                        num_orden_ingreso = "0"
                    End If
                ElseIf vl_mayor = 15 Then
                    vl_strvalor1 = .Rows(m_intRow).Cells(12).Value
                    vl_strvalor2 = .Rows(m_intRow).Cells(13).Value
                    num_orden_ingreso = "0"

                End If
                ' These cells are read by name, so they do not depend on how many columns the
                ' period added.
                vl_strtercero = .Rows(m_intRow).Cells("cod_tern").Value
                ide_nomina = .Rows(m_intRow).Cells("ide_nomina").Value
                dias_trabajados = .Rows(m_intRow).Cells("dia_trabajados").Value
                val_salario = .Rows(m_intRow).Cells("val_salario").Value
                bas_devengado = .Rows(m_intRow).Cells("bas_devengado").Value
                Mainfacturanomina(vl_strtercero, dias_trabajados, vl_strvalor1, vl_strvalor2, val_salario, bas_devengado, num_orden_ingreso, ide_nomina)
            ElseIf e.ColumnIndex = .Columns("eliminar").Index Then
                If .Rows(m_intRow).Cells("consecutivon").Value = "" Then
                    Exit Sub
                End If
                If MsgBox("Desea enviar la nota de eliminacion nomina para la firma dian?.", CType(vbInformation + vbYesNo, MsgBoxStyle), My.Application.Info.ProductName) = vbNo Then
                    Exit Sub
                End If
                ' The deletion note carries the consecutivon and cune stored from the earlier
                ' send, together with ide_nomina and the days worked.
                ide_nomina = .Rows(m_intRow).Cells("ide_nomina").Value
                dias_trabajados = .Rows(m_intRow).Cells("dia_trabajados").Value
                consecutivo_nota = .Rows(m_intRow).Cells("consecutivon").Value
                cune_nota = .Rows(m_intRow).Cells("cune").Value
                Mainfacturanominanota(consecutivo_nota, cune_nota, dias_trabajados, ide_nomina)
            End If

        End With
    End Sub

    Private Sub dgvNomina_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvNomina.CellBeginEdit
        ' Stores the name of the column being edited in m_strCol.
        m_strCol = dgvNomina.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvNomina_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNomina.RowEnter
        ' RowEnter keeps m_intRow in step with keyboard navigation as well as with clicks.
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' A name containing "EPOS" selects the POSS-EPOS storage path, and any other name selects FES-
    ''' plus g_strprefijo. For example, prefix "FE" and number "100" give .../FES-FE100.pdf. The
    ''' local file is always named with g_strprefijo and the number, as FE100.pdf in the Personal
    ''' folder.
    ''' </summary>
    Public Async Function bajarpdf(archivo As String, numfactura As String) As Task
        Dim vl_urldian, vl_urlpdf As String
        ' Construir la URL del servicio DIAN y el enlace del PDF según el modelo del documento
        If archivo.Contains("EPOS") Then
            vl_urldian = g_strurlapi & "/api/ubl2.1/eqdoc"
            vl_urlpdf = g_strurlapi & "/storage/" & g_strnit & "/POSS-EPOS" & numfactura & ".pdf"
        Else
            vl_urldian = g_strurlapi & "/api/ubl2.1/invoice"
            vl_urlpdf = g_strurlapi & "/storage/" & g_strnit & "/FES-" & g_strprefijo & numfactura & ".pdf"
        End If

        Try
            Using httpClient As New HttpClient()

                ' Hacer la solicitud GET y obtener el contenido del PDF
                Dim pdfBytes() As Byte = Await httpClient.GetByteArrayAsync(vl_urlpdf)

                ' Guardar el PDF en la carpeta de documentos del usuario
                Dim localPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), g_strprefijo & numfactura & ".pdf")
                ' WriteAllBytes replaces any existing file with the same name.
                File.WriteAllBytes(localPath, pdfBytes)

                ' Notificar al usuario que la descarga se completó
                MessageBox.Show("PDF descargado en: " & localPath)

                ' Abrir el archivo PDF para previsualizarlo
                Dim psi As New ProcessStartInfo(localPath)
                psi.UseShellExecute = True
                ' With UseShellExecute set to True, the shell opens the path with the program
                ' registered for .pdf instead of trying to run it as an executable.
                Process.Start(psi)
            End Using
        Catch ex As Exception
            ' Any failure in the download, write or launch ends here as a message. Nothing is
            ' rethrown.
            MessageBox.Show("Error al descargar o abrir el PDF: " & ex.Message)
        End Try
    End Function
    Public Async Function bajarpdfsoporte(archivo As String, numfactura As String) As Task
        Dim vl_urldian, vl_urlpdf, vl_prefijofac As String
        ' Construir la URL del servicio DIAN y el enlace del PDF del documento soporte

        vl_urldian = g_strurlapi & "/api/ubl2.1/invoice"
        ' The support-document PDF path is built from DSS-, g_strprefijodocs and the number, and
        ' the local file is named with that same prefix and number.
        vl_urlpdf = g_strurlapi & "/storage/" & g_strnit & "/DSS-" & g_strprefijodocs & numfactura & ".pdf"
        vl_prefijofac = g_strprefijodocs

        Try
            Using httpClient As New HttpClient()

                ' Hacer la solicitud GET y obtener el contenido del PDF
                Dim pdfBytes() As Byte = Await httpClient.GetByteArrayAsync(vl_urlpdf)

                ' Guardar el PDF en la carpeta de documentos del usuario
                Dim localPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), vl_prefijofac & numfactura & ".pdf")
                File.WriteAllBytes(localPath, pdfBytes)

                ' Notificar al usuario que la descarga se completó
                MessageBox.Show("PDF descargado en: " & localPath)

                ' Abrir el archivo PDF para previsualizarlo
                Dim psi As New ProcessStartInfo(localPath)
                psi.UseShellExecute = True
                Process.Start(psi)
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al descargar o abrir el PDF: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reads C:\facturas\&lt;archivo&gt; and posts its text with the bearer token to the eqdoc or
    ''' invoice endpoint. On success it reads the UUID from the matching XML in storage and, in one
    ''' transaction, stores it as cufe and sets enviodian to 'S' on the rows whose archivodian
    ''' equals archivo.
    ''' </summary>
    Public Async Function Mainfacturae(archivo As String, numfactura As String) As Task
        ' Crear una instancia de HttpClient
        Using httpClient As New HttpClient()


        Dim vl_urldian, vl_archivoxml As String
        ' Construir la URL del servicio DIAN y el documento XML
        If archivo.Contains("EPOS") Then
            vl_urldian = g_strurlapi & "/api/ubl2.1/eqdoc"
            vl_archivoxml = g_strurlapi & "/storage/" & g_strnit & "/POSS-EPOS" & numfactura & ".xml"
        Else
            vl_urldian = g_strurlapi & "/api/ubl2.1/invoice"
            vl_archivoxml = g_strurlapi & "/storage/" & g_strnit & "/FES-" & g_strprefijo & numfactura & ".xml"
        End If
        ' Construir la solicitud HTTP POST
        Using request = New HttpRequestMessage(HttpMethod.Post, vl_urldian + "")

        ' Agregar encabezados al envio
        request.Headers.Add("accept", "application/json")
        ' Agregar el token
        request.Headers.Add("Authorization", "Bearer " + g_strtoken + "")
        ' Adicionar el CSRF-TOKEN
        request.Headers.Add("X-CSRF-TOKEN", " ")

        ' Lee el contenido del archivo
        Dim vl_strpath As String = "C:\facturas\" + archivo + ""
        ' solicita el contenido
        Dim vl_strxml As String = File.ReadAllText(vl_strpath)
        ' se agrega el contenido
        Dim content As String = vl_strxml

        ' Configurar el contenido de la solicitud HTTP POST
        request.Content = New StringContent(content, System.Text.Encoding.UTF8, "application/json")

        ' Realizar la solicitud HTTP POST
        Using response As HttpResponseMessage = Await httpClient.SendAsync(request)

        ' Verificar si la respuesta indica éxito
        If response.IsSuccessStatusCode Then
            ' This branch runs only for 2xx status codes, and only then is the cufe written to the
            ' database.
            MessageBox.Show("El envio a la Dian fue exitoso. Código de respuesta: " & response.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim vl_strarchivoxml As String
            Dim vl_strcufe As String
            Dim vl_Strsql As String

            vl_strarchivoxml = vl_archivoxml

            ' Cargar el XML y buscar el valor del UUID
            vl_strcufe = GetUUIDFromXML(vl_strarchivoxml)
            ' abre la conexion
            If cn.State = ConnectionState.Open Then cn.Close()
            ' cn is closed if already open and then reopened, so the transaction always starts on
            ' a newly opened connection.
            cn.Open()
            ' abre la tranza
            g_Tran = cn.BeginTransaction
            ' Both updates share g_Tran. On any error both are rolled back and the exception is
            ' rethrown, so cufe and enviodian never change one without the other.
            Try
            vl_Strsql = "UPDATE alm_factura_encabezado SET cufe = '" & Replace(vl_strcufe, "'", "''") & "' WHERE archivodian='" & Replace(archivo, "'", "''") & "'"
            SqlS.f_intSQL(vl_Strsql, cn, g_Tran)
            vl_Strsql = "UPDATE alm_factura_encabezado Set enviodian = 'S' WHERE archivodian='" & Replace(archivo, "'", "''") & "'"
            SqlS.f_intSQL(vl_Strsql, cn, g_Tran)

            ' hace la tranza
            g_Tran.Commit()
            Catch
                g_Tran.Rollback()
                Throw
            End Try
        Else
            ' Leer y almacenar el contenido del error
            Dim errorContent As String = Await response.Content.ReadAsStringAsync()
            ' muestra el error
            MessageBox.Show("La solicitud falló. Código de respuesta: " & response.StatusCode & vbCrLf & "Contenido del error: " + errorContent, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If


        ' Asegurar que la solicitud esté completa antes de continuar
        response.EnsureSuccessStatusCode()

        ' Leer y mostrar la respuesta
        Dim responseBody = Await response.Content.ReadAsStringAsync()

        ' After the error box, a failed status code throws HttpRequestException at
        ' EnsureSuccessStatusCode, so the response body reaches the console only on success.
        Console.WriteLine(responseBody)
        End Using
        End Using
        End Using

    End Function
End Class
