' Lets a user search the chart of accounts for the processing year and hand the chosen account
' code back to the form that opened it. The caller sets m_strCodigo, g_strEnviar and
' g_strNaturalezaCuenta before showing the form. Load copies the code into the search box and runs
' BuscarPlanContable at once. Radio buttons choose between code and name search, and between
' traditional and NIIF columns; each search rebinds and restyles the grid. Seleccionar writes the
' current row's cod_cue into a text box on frmServicioTipoEgresoContabilidad, chosen by
' g_strEnviar, and then closes the form.
Imports System.Data.SqlClient

Public Class frmPlanContableSeleccionar

    ''' <summary>
    ''' Tag that EnviarPlanContable compares exactly to pick the target text box.
    ''' </summary>
    Friend g_strEnviar As String = ""
    Friend g_strNaturalezaCuenta As String = ""

    ''' <summary>
    ''' Set by the caller before Load; it fills txtCodigo and so becomes the first search prefix.
    ''' </summary>
    Friend m_strCodigo As String
    Dim m_intRow As Integer

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click

        On Error GoTo L0

        BuscarPlanContable()

' Control falls through to L0 after a successful search as well, so f_blnError is reached on both
' paths.
L0:
        Dim g As String = ""
        f_blnError(g)

    End Sub

    Private Sub BuscarPlanContable()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Single quotes are doubled so that text such as O'Neil becomes O''Neil and stays inside
        ' the SQL literal.
        Dim strCodigo As String = Replace(txtCodigo.Text, "'", "''")
        Dim strCuenta As String = Replace(txtCuenta.Text, "'", "''")
        ' The nature comes from the calling form as a filter fragment ("D' Or nat_cue = 'C"), so it stays as given.
        Dim strNaturaleza As String = g_strNaturalezaCuenta

        ' If neither rbtCodigo nor rbtCuenta is checked, no WHERE clause is added and every row of
        ' contabilidad comes back, for all years.
        Dim strSql As String = "SELECT * FROM contabilidad "

        ' With rbtno checked, the traditional columns cod_cue and nom_cue are searched. Otherwise
        ' the NIIF columns are searched, and rows whose cod_cue_niif is not above '0' are dropped.
        ' Code searches in both modes also require tradicional='S'; name searches do not.
        If rbtno.Checked = True Then
            If rbtCodigo.Checked Then
                ' LIKE with a trailing % makes this a prefix match, so entering 11 finds 11, 1105
                ' and 110505.
                strSql += "WHERE cod_cue LIKE '" & strCodigo & "%' And  anno_con = " & g_intAñoProcesar & " And tradicional='S' and (nat_cue= '" & strNaturaleza & "')"
            ElseIf rbtCuenta.Checked Then
                strSql += "WHERE nom_cue LIKE '" & strCuenta & "%' And  anno_con = " & g_intAñoProcesar & " and (nat_cue= '" & strNaturaleza & "')"
            End If
        Else
            If rbtCodigo.Checked Then
                strSql += "WHERE cod_cue_niif LIKE '" & strCodigo & "%' And  anno_con = " & g_intAñoProcesar & " And tradicional='S' and cod_cue_niif > '0' and (nat_cue= '" & strNaturaleza & "')"
            ElseIf rbtCuenta.Checked Then
                strSql += "WHERE nom_cue_niif LIKE '" & strCuenta & "%' And  anno_con = " & g_intAñoProcesar & " and cod_cue_niif > '0' and (nat_cue= '" & strNaturaleza & "')"
            End If
        End If
        dgvPlanContable.DataSource = SqlS.f_dsDataSet(strSql, "contabilidad", cn, Nothing)
        dgvPlanContable.DataMember = "contabilidad"

        ' The select button is enabled only while the grid has rows, which keeps a CurrentRow
        ' available to EnviarPlanContable.
        If dgvPlanContable.RowCount > 0 Then
            btnSeleccionar.Enabled = True
        Else
            btnSeleccionar.Enabled = False
        End If

        Dim i As Integer

        ' With zero rows the loop body never runs, so column visibility stays as it was.
        For i = 0 To dgvPlanContable.Rows().Count - 1
            If rbtsi.Checked = True Then
                dgvPlanContable.Columns(1).Visible = False
                dgvPlanContable.Columns(3).Visible = False
            Else
                dgvPlanContable.Columns(1).Visible = True
                dgvPlanContable.Columns(3).Visible = True
            End If
            ' Codes shorter than five characters are shown in bold: 1105 (four characters) is
            ' bold, 110505 (six) is not.
            If Len(dgvPlanContable.Rows(i).Cells("cod_cue").Value) < 5 Then
                dgvPlanContable.Rows(i).Cells("cod_cue").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows(i).Cells("nom_cue").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows(i).Cells("nom_cue_niif").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvPlanContable.Rows(i).Cells("rec_mov").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
            End If

            ' Rows whose rec_mov is S are painted blue.
            If dgvPlanContable.Rows(i).Cells("rec_mov").Value = "S" Then
                dgvPlanContable.Rows(i).Cells("cod_cue").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows(i).Cells("nom_cue").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows(i).Cells("nom_cue_niif").Style.ForeColor = Color.Blue
                dgvPlanContable.Rows(i).Cells("rec_mov").Style.ForeColor = Color.Blue
            End If

        Next
    End Sub

    Private Sub frmPlanContableSeleccionar_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPlanContableSeleccionar_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' A missing image must not stop the form from loading.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images.Item("buscar")
        On Error GoTo 0

        With dgvPlanContable
            ' Only designer-defined columns appear, so column indexes 1 and 3 and the named cells
            ' refer to those columns.
            .AutoGenerateColumns = False
        End With


        txtCodigo.Text = m_strCodigo
        BuscarPlanContable()

    End Sub

    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCuenta, rbtCuenta.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtCodigo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub rbtCuenta_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtCuenta.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Closes without writing anything back to the calling form.
        Me.Close()
    End Sub

    Private Sub btnSeleccionar_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionar.Click

        On Error GoTo L0

        EnviarPlanContable()

        ' The form closes only after the value has been written, so the target text box already
        ' holds the code when this form goes away.
        Me.Close()

L0:
        Dim g As String = ""
        f_blnError(g)

    End Sub

    ''' <summary>
    ''' g_strEnviar must equal one Case text exactly, or nothing is written. Values go to the
    ''' default instance of frmServicioTipoEgresoContabilidad.
    ''' </summary>
    Private Sub EnviarPlanContable()
        ' Every case reads cod_cue, so even in NIIF mode the traditional code is the one sent.
        Select Case g_strEnviar
            Case "Codigo debito enlace egreso"
                With frmServicioTipoEgresoContabilidad

                    .txtCodigoDebito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo credito enlace egreso"
                With frmServicioTipoEgresoContabilidad

                    .txtCodigoCredito.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo iva enlace egreso"
                With frmServicioTipoEgresoContabilidad

                    .txtCodigoIVA.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
            Case "Codigo descuento enlace egreso"
                With frmServicioTipoEgresoContabilidad
                    .txtcodigodescuento.Text = dgvPlanContable.Item("cod_cue", dgvPlanContable.CurrentRow.Index).Value
                End With
        End Select
    End Sub

End Class
