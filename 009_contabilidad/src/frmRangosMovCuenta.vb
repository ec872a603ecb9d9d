''' <summary>
''' Collects a date range, an account range, a third-party range, a movement type and a choice
''' between two account columns, then shows a movement-by-account report. The constructor fills
''' cboCom for the working year and adds an "all" entry. btnAceptar_Click validates the inputs and
''' builds one of four WHERE clauses. It queries VIEW_CON_ENCABEZADO_DETALLE with that clause, binds
''' the rows to a Crystal report inside frmReporteNet, shows it modally and then closes this form.
''' </summary>
Public Class frmRangosMovCuenta
    ''' <summary>
    ''' Cleared when the form closes; no other code here sets it.
    ''' </summary>
    Friend blnImpListadoMovCuenta As Boolean
    Sub New()
        InitializeComponent()

        ' Lists movement types for g_intAñoTrabajo, sorted by NOM_TMC, with COD_TMC as the code
        ' shown through pg.ItemData.
        SqlS.LlenarObjeto("CON_TIPO_MOVIMIENTO", "NOM_TMC", "COD_TMC",
        "anno = " & g_intAñoTrabajo & " ", "NOM_TMC", cboCom, g_strConexion, -1)
        ' Index 0 becomes the "all" choice; btnAceptar_Click applies a COD_TMC filter only when
        ' SelectedIndex > 0, so index 0 and no selection (-1) both mean every type.
        cboCom.Items.Insert(0, "Todos los Documentos")
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the flag and disposes the form, whether it was closed by Cancel or after the report
    ''' is shown.
    ''' </summary>
    Private Sub frmRangosMovCuenta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        blnImpListadoMovCuenta = False
        Me.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim strSQL As String
        Dim strWhere As String

        ' An invalid date leaves the handler without any message.
        If Not IsDate(mskFecIni.Text) Then Exit Sub
        If Not IsDate(mskFecFin.Text) Then Exit Sub

        If CDate(mskFecIni.Text) > CDate(mskFecFin.Text) Then
            MsgBox("La fecha inicial no puede ser mayor que la fecha final.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            mskFecIni.Focus()
        Else
            ' The empty checks run in the order account start, account end, third party start,
            ' third party end; focus goes to the first empty box.
            If txtCIni.Text = "" Then
                MsgBox("Digite la cuenta inicial.", MsgBoxStyle.Information, g_strApp)
                txtCIni.Focus()
                Exit Sub
            End If
            If txtCFin.Text = "" Then
                MsgBox("Digite la cuenta final.", MsgBoxStyle.Information, g_strApp)
                txtCFin.Focus()
                Exit Sub
            End If
            If txtTIni.Text = "" Then
                MsgBox("Digite el tercero inicial.", MsgBoxStyle.Information, g_strApp)
                txtTIni.Focus()
                Exit Sub
            End If
            If txtTFin.Text = "" Then
                MsgBox("Digite el tercero final.", MsgBoxStyle.Information, g_strApp)
                txtTFin.Focus()
                Exit Sub
            End If
            ' Four clauses: with or without a type filter, each for the COD_CUE or the
            ' COD_CUE_niif column.
            If cboCom.SelectedIndex > 0 Then
                ' When rbtno is checked, the clause uses COD_CUE and adds tradicional = 'S';
                ' otherwise it uses COD_CUE_niif with no tradicional condition.
                If rbtno.Checked = True Then
                    ' Dates go in as yyyyMMdd text, and single quotes are doubled, so 11'05
                    ' becomes 11''05. BETWEEN compares codes as text and includes both ends, so
                    ' '2' sorts after '10'.
                    strWhere = "WHERE FEC_ENC BETWEEN '" & pg.f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & pg.f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' AND COD_TER BETWEEN '" & Replace(txtTIni.Text, "'", "''") & "' AND '" & Replace(txtTFin.Text, "'", "''") & "' AND COD_CUE BETWEEN '" & Replace(txtCIni.Text, "'", "''") & "' AND '" & Replace(txtCFin.Text, "'", "''") & "' AND COD_TMC='" & pg.ItemData(cboCom, cboCom.SelectedIndex) & "'and tradicional = 'S' "
                Else
                    strWhere = "WHERE FEC_ENC BETWEEN '" & pg.f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & pg.f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' AND COD_TER BETWEEN '" & Replace(txtTIni.Text, "'", "''") & "' AND '" & Replace(txtTFin.Text, "'", "''") & "' AND COD_CUE_niif BETWEEN '" & Replace(txtCIni.Text, "'", "''") & "' AND '" & Replace(txtCFin.Text, "'", "''") & "' AND COD_TMC='" & pg.ItemData(cboCom, cboCom.SelectedIndex) & "'"
                End If
            Else
                If rbtno.Checked = True Then
                    strWhere = "WHERE FEC_ENC BETWEEN '" & pg.f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & pg.f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' AND COD_TER BETWEEN '" & Replace(txtTIni.Text, "'", "''") & "' AND '" & Replace(txtTFin.Text, "'", "''") & "' AND COD_CUE BETWEEN '" & Replace(txtCIni.Text, "'", "''") & "' AND '" & Replace(txtCFin.Text, "'", "''") & "' and tradicional = 'S' "
                Else
                    strWhere = "WHERE FEC_ENC BETWEEN '" & pg.f_strFormatoFecha(mskFecIni.Text, "yyyyMMdd") & "' AND '" & pg.f_strFormatoFecha(mskFecFin.Text, "yyyyMMdd") & "' AND COD_TER BETWEEN '" & Replace(txtTIni.Text, "'", "''") & "' AND '" & Replace(txtTFin.Text, "'", "''") & "' AND COD_CUE_niif BETWEEN '" & Replace(txtCIni.Text, "'", "''") & "' AND '" & Replace(txtCFin.Text, "'", "''") & "'"
                End If
            End If
            Try
                Application.DoEvents()
                ' The bar jumps to 88 of 100 before the query and reaches 100 once the data is
                ' bound.
                pgb.Maximum = 100
                pgb.Value = 88
                pgb.Visible = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                With frmReporteNet
                    .Text = "Listado de Terceros por Código"
                    With .g_Reporte
                        .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Listado_Movimiento_Cuenta.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                        ' Formula text must be a quoted literal, so the upper-cased value is
                        ' wrapped in single quotes.
                        .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                        .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                        strSQL = "SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE " & strWhere
                        .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))
                    End With
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
                    pgb.Value = 100
                    ' ShowDialog blocks until the report window closes; then the bar is hidden and
                    ' this form closes.
                    .ShowDialog()
                    pgb.Visible = False
                    Me.Close()
                End With
            Catch Ex As Exception
                ' On any failure, the bar is hidden and the form stays open so the user can retry.
                pgb.Visible = False
                pg.f_blnError("")
            End Try
        End If
    End Sub

    Private Sub frmRangosMovCuenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form load even when an image key is missing; GoTo 0 restores normal error
        ' handling.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("ok")
        Me.btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0
    End Sub
End Class
