' Lets the user find a third party by a name, code or NIT prefix, pick one in the grid, enter a
' year and a date, and get a withholding certificate for that party. Searching fills dgvTercero,
' and btnAceptar is enabled only while the grid has rows. Aceptar checks the date and year, then
' calls Certificado_Retencion. That method checks that EGR movements exist for the party and year,
' and rebuilds con_certificado_retenciones inside the shared g_Tran transaction. It then shows a
' Crystal report read from that table. ActDesControles locks the form while this runs and unlocks
' it afterwards.
Imports System.Data.SqlClient

Public Class frmCertificadoRetenciones
    ''' <summary>
    ''' Varible publica que me indica cuando se quiere seleccionar si el procedimiento actual
    ''' es llamado desde el modulo de Contabilidad o Presupuesto
    ''' </summary>
    ''' <remarks></remarks>
    Public bSelEntPresupuesto As Boolean
    Public bSelEntContabilidad As Boolean
    Public blnSelEntCuentasPorPagar As Boolean

    ''' <summary>
    ''' On close, two of the selection flags are reset before the form's resources are released.
    ''' </summary>
    Private Sub frmCertificadoRetenciones_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        bSelEntPresupuesto = False
        bSelEntContabilidad = False
        MyBase.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The date box starts at today in dd/MM/yyyy, the layout that the report code parses with
        ' CDate and Mid.
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passing False also hides the close box, so the form can't be closed mid-run; re-enabling
    ''' turns Aceptar on only when the grid has rows.
    ''' </summary>
    Private Sub ActDesControles(Optional ByVal blnActivar As Boolean = True)
        Me.ControlBox = blnActivar
        grp.Enabled = blnActivar
        grp2.Enabled = blnActivar
        btnCancelar.Enabled = blnActivar
        If blnActivar = True Then btnAceptar.Enabled = dgvTercero.RowCount > 0
    End Sub

    Private Sub ActivarObjetos()
        ' Only the search box whose radio button is checked stays editable.
        pg.ActDes(txtNombre, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNit, rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtBuscar_0.CheckedChanged, _
                                                                                                rbtBuscar_1.CheckedChanged, _
                                                                                                rbtBuscar_2.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Builds a prefix search: a trailing % makes "Gar" match any value starting with "Gar", and
    ''' doubled quotes keep a name like O'Neil inside the literal. With no radio checked, no WHERE
    ''' is added and every row is listed.
    ''' </summary>
    Private Sub BuscarTercero()
        Dim strSQL As String
        strSQL = "SELECT * FROM VIEW_TERCERO_MUNICIPIO "
        If rbtBuscar_0.Checked = True Then
            strSQL = strSQL & " WHERE Nom_Ter LIKE '" & Replace(txtNombre.Text, "'", "''") & "%'"
        ElseIf rbtBuscar_1.Checked = True Then
            strSQL = strSQL & "WHERE Cod_Ter  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' "
        ElseIf rbtBuscar_2.Checked = True Then
            strSQL = strSQL & "WHERE Nit_Ter  LIKE  '" & Replace(txtNit.Text, "'", "''") & "%' "
        End If
        With dgvTercero
            .DataSource = f_dsDataSet(strSQL & " ORDER BY Cod_Ter", "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
            If .Rows.Count > 0 Then .Focus()
            btnAceptar.Enabled = .RowCount > 0
        End With
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Empty text for the chosen criterion stops the search and puts focus on that box; a
        ' runtime error jumps to L0 and goes to pg.f_blnError.
        On Error GoTo L0
        If rbtBuscar_0.Checked = True Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtNombre.Focus()
                Exit Sub
            End If
        ElseIf rbtBuscar_1.Checked = True Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Sub
            End If
        ElseIf rbtBuscar_2.Checked = True Then
            If txtNit.Text = "" Then
                MsgBox("Debe ingresar el Nit-Identificación completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtNit.Focus()
                Exit Sub
            End If
        End If
        Call BuscarTercero()
        Exit Sub
L0:
        Call pg.f_blnError("")
    End Sub

    Private Sub frmCertificadoRetenciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing button images are ignored, and error trapping is switched off again before the
        ' grid setting.
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscar16
        btnAceptar.Image = My.Resources.aceptar16
        btnCancelar.Image = My.Resources.prohibido16
        On Error GoTo 0
        ' Only the designer's columns are shown, and the later code reads the cod_ter cell of the
        ' selected row by that name.
        dgvTercero.AutoGenerateColumns = False
    End Sub

    ''' <summary>
    ''' Does nothing to the table when the party has no EGR rows for the year; in that case it shows
    ''' a message and re-enables the form before any transaction is opened.
    ''' </summary>
    Private Sub Certificado_Retencion()
        On Error GoTo L0
        Dim dt As DataTable
        Dim strSQL As String
        Dim MiDataSet As DataSet

        dt = f_dtDataTable("SELECT * FROM con_tipo_movimiento WHERE cod_tmc ='EGR'", g_strConexion)

        With dgvTercero

            ' The party comes from the grid's current row, and the year text is compared with
            ' YEAR(fec_enc).
            strSQL = "SELECT * FROM view_con_encabezado_detalle WHERE cod_tmc ='EGR' AND cod_ter ='" & .Rows(.CurrentRow.Index).Cells.Item("cod_ter").Value & "' AND " & _
                "YEAR(fec_enc) =" & txtAño.Text

            MiDataSet = f_dsDataSet(strSQL, "t", cn, g_Tran)

            If MiDataSet.Tables(0).Rows.Count = 0 Then
                MsgBox("El tercero no posee retenciones para éste año.", MsgBoxStyle.Information, g_strApp)
                Call ActDesControles()
                Exit Sub
            End If

            Call ActDesControles(False)

            ' The delete and the insert share g_Tran, so on an error the L0 path passes it to
            ' SqlS.DeshacerTransaccion and neither step remains.
            g_Tran = cn.BeginTransaction

            ' Every row is removed, not just this party's, so the table holds one certificate at a
            ' time and the report reads all of it.
            strSQL = "DELETE FROM con_certificado_retenciones "
            f_intSQL(strSQL, cn, g_Tran)

            ' Produces one row per party and account: the base is SUM(cre_enc) and the withheld
            ' value is SUM(cre_det). Only lines with positive cre_det and an account code at or
            ' above the fixed string (a text comparison) are included. For example, two lines on
            ' one account with cre_det 10 and 15 give val_retencion 25.
            strSQL = "INSERT INTO con_certificado_retenciones (cod_tercero, nit_tercero, nom_tercero, cod_cuenta, nom_cuenta, bas_gravable, val_retencion) " & _
                "SELECT cod_ter, nit_ter, nom_ter, cod_cue,  nom_cue, SUM(cre_enc) as base, SUM(cre_det) AS valor " & _
                "FROM view_con_encabezado_detalle WHERE cod_tmc = 'EGR' AND cre_det > 0 AND cod_cue >= '119999999999' AND cod_ter ='" & .Rows(.CurrentRow.Index).Cells.Item("cod_ter").Value & "' AND " & _
                    "YEAR(fec_enc) =" & txtAño.Text & " " & _
                "GROUP BY cod_ter, nit_ter, nom_ter, cod_cue, nom_cue " & _
                "ORDER BY cod_cue"

            f_intSQL(strSQL, cn, g_Tran)

            g_Tran.Commit()

        End With
        stbTotal.Text = "Cargando Reporte..."
        Application.DoEvents()

        With frmReporteNet

            Cursor.Current = Cursors.WaitCursor
            .Text = "Certificado de Retenciones"

            With .g_Reporte

                ' The report file is loaded from the Reportes folder under the application
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Certificado_Retencion.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

                .DataDefinition.FormulaFields("Encabezado1").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("Fecha").Text = "'" & Format(CDate(mskFecha.Text), "dd/MM/yyyy") & "'"
                .DataDefinition.FormulaFields("Año").Text = "'" & txtAño.Text & "'"
                ' The month number is taken from characters 4–5 of the date text, which holds only
                ' while mskFecha keeps dd/MM/yyyy.
                .DataDefinition.FormulaFields("Nombre_Mes").Text = "'" & UCase(MonthName(Mid(mskFecha.Text, 4, 2))) & "'"
                .DataDefinition.FormulaFields("Año_Gravable").Text = "'AÑO GRAVABLE " & txtAño.Text & "'"
                ' The signing sentence uses the day, month name and year of the same date.
                .DataDefinition.FormulaFields("enunciado_final").Text = "'Para constancia se firma en el " & g_strNombreEntidad & ", a los " & CDate(mskFecha.Text).Day & " días del mes de " & MonthName(CDate(mskFecha.Text).Month) & " del año " & CDate(mskFecha.Text).Year & "'"

                .DataDefinition.FormulaFields("Razon_Social").Text = "'" & UCase(g_strNombreEntidad) & "'"

                strSQL = "SELECT * FROM CON_CERTIFICADO_RETENCIONES "
                ' The report's data is the whole table filled above.
                .SetDataSource(SqlS.f_dtDataTable(strSQL, g_strConexion))

            End With
            Cursor.Current = Cursors.Arrow
            pgb.Value = 50
            ' The dialog blocks until the report is closed; only then are the controls re-enabled
            ' and the status cleared.
            .ShowDialog()

        End With

        Call ActDesControles()
        stbTotal.Text = String.Empty
        Exit Sub
L0:
        ' Cleanup and rollback run only when f_blnError returns True.
        If pg.f_blnError("") Then
            Call SqlS.DeshacerTransaccion(g_Tran)
            pgb.Visible = False
            Call ActDesControles()
            stbTotal.Text = String.Empty
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnFechaCorrecta(mskFecha, True) Then Exit Sub
        ' A year that is empty or not an integer, such as "abc", is rejected before any database
        ' work.
        If txtAño.TextLength = 0 OrElse Not Integer.TryParse(txtAño.Text, New Integer) Then
            MsgBox("Debe ingresar el año para realizar el certificado de retenciones.", MsgBoxStyle.Information, g_strApp)
            txtAño.Focus()
            Exit Sub
        End If

        stbTotal.Text = "Procesando..."
        Application.DoEvents()

        Call Certificado_Retencion()

    End Sub

    Private Sub frmCertificadoRetenciones_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        txtNombre.Focus()
    End Sub

    Private Sub dgvTercero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvTercero.KeyPress
        ' Enter in the grid moves focus to the year box, the next input needed.
        If e.KeyChar = ChrW(13) Then
            txtAño.Focus()
        End If
    End Sub
End Class
