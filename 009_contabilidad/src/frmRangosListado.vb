''' <summary>
''' Lets the user pick a date range and, optionally, one movement type, then loads a document-header
''' listing report filtered by those choices and shows it in the shared report form. The constructor
''' fills cboCom with the movement types of the working year and puts an all-documents entry at
''' index 0. The accept handler depends on that entry: index 0 means no type condition. Load
''' disables rbtsi based on a global flag and sets the button images.
''' </summary>
Public Class frmRangosListado

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim strCampos As String
        Dim strTabla As String
        Dim strId As String
        Dim strFiltro As String
        Dim strOrden As String
        strTabla = "CON_TIPO_MOVIMIENTO"
        strCampos = "NOM_TMC"
        strId = "COD_TMC"
        strFiltro = "anno=" & g_intAñoTrabajo & " "
        strOrden = "NOM_TMC"
        LlenarObjeto(strTabla, strCampos, strId, strFiltro, strOrden, cboCom, g_strConexion, -1)
        ' The insert shifts each loaded type up one position, so only indexes above 0 map to a
        ' real COD_TMC.
        cboCom.Items.Insert(0, "Todos los Documentos")

    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub frmRangosListado_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim StrSql As String
        Dim strFiltro As String
        ' Invalid dates end the handler with no message; only a reversed range is reported.
        If Not IsDate(mskFecIni.Text) Then Exit Sub
        If Not IsDate(mskFecFin.Text) Then Exit Sub
        If CDate(mskFecIni.Text) > CDate(mskFecFin.Text) Then
            MsgBox("La fecha inicial no puede ser mayor que la fecha final.", vbInformation, My.Application.Info.ProductName)
            mskFecIni.Focus()
            Exit Sub
        End If

        ' With SelectedIndex 0, or -1 when nothing is selected, only the date range filters; for
        ' example, index 3 adds the COD_TMC held by that item.
        If cboCom.SelectedIndex > 0 Then
            ' Both dates become yyyyMMdd text, and BETWEEN includes both ends of the range.
            strFiltro = "WHERE FEC_ENC BETWEEN '" & _
                      f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & _
                      "' AND '" & _
                      f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & _
                      "' AND COD_TMC='" & ItemData(cboCom, cboCom.SelectedIndex) & "'"
        Else
            strFiltro = "WHERE FEC_ENC BETWEEN '" & _
                   f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & _
                   "' AND '" & _
                   f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & _
                   "'"
        End If

        Try
            Application.DoEvents()
            Me.pgb.Maximum = 100
            ' The bar shows 88 while the report loads and binds its data, then moves to 100.
            Me.pgb.Value = 88
            pgb.Visible = True
            Cursor.Current = Cursors.WaitCursor
            With frmReporteNet
                .Text = "Listado de Documentos"
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Listado_Documentos.rpt")
                    .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                    StrSql = "SELECT * FROM VIEW_CON_ENCABEZADO_TERCERO " & strFiltro
                    .SetDataSource(f_dtDataTable(StrSql, g_strConexion))
                End With
                Cursor.Current = Cursors.Arrow
                Me.pgb.Value = 100
                ' ShowDialog blocks until the report window closes; only then is this form closed.
                .ShowDialog()
                pgb.Visible = False
                Me.Close()
            End With
        Catch ex As Exception
            pgb.Visible = False
            ' Any failure while loading or showing the report hides the bar and calls f_blnError
            ' with empty text.
            f_blnError("")
        End Try
    End Sub

    Private Sub frmRangosListado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next keeps a failing image lookup from stopping the load; GoTo 0 restores normal
        ' error handling afterwards.
        On Error Resume Next
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If
        btnAceptar.Image = frmImg.img.Images.Item("ok")
        btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
    End Sub
End Class
