' Lets the user pick an accounting section and then one of its policies, lists that policy's
' section entries in a grid, and copies the chosen row into a text box on another form. The
' section combo is filled when the form is built and again on load. Each section change reloads
' the policy combo for that section, and Button1 loads the grid from the selected policy. The
' caller sets m_strEnviar first, because it decides which form and fields receive the row.
' Accepting or double-clicking a row sends it and closes this form.
Imports FirebirdSql.Data.FirebirdClient

Public Class frmbscseleccionar

    ''' <summary>
    ''' Matched exactly, case included, against the Select Case strings in btnAceptar_Click and
    ''' dgvCentroCosto_CellDoubleClick; an unmatched value sends nothing, but the form still closes.
    ''' </summary>
    Friend m_strEnviar As String = ""
    Friend m_strprograma as String = ""
    Friend mes as String = ""
    Dim m_intRow As Integer


    Private Sub frmbscseleccionar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form and its controls as soon as it closes.
        Me.Dispose()

    End Sub

    Private Sub frmbscseleccionar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error while assigning the button images is skipped so the form still loads, and GoTo
        ' 0 restores normal error raising for the rest of the method.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images.Item("ok")
        Me.btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
        With dgvCentroCosto
            ' The grid keeps only its designer columns, because LlenarCentroCosto fills cells by
            ' column name instead of binding a table.
            .AutoGenerateColumns = False
        End With
        ' Repeats the section fill done in New, with the same arguments.
        SqlS.LlenarObjeto("con_seccion_niif", "cod_seccion + ' -> ' + nom_seccion", "cod_seccion", "", "nom_seccion", _
                            Me.cbogrupo, g_strConexion, -1)
    End Sub

    Private Sub LlenarCentroCosto()
        Dim m_datAuxiliar As DataTable
        Dim intRow As Integer
        Dim intRows As Integer
        Dim m_Dr As DataGridViewRow

        ' Cleared first so each search replaces the previous result instead of appending to it.
        dgvCentroCosto.Rows.Clear()
        ' The policy code comes from the selected item's itemdata, and doubling single quotes
        ' keeps it inside the SQL literal, so O'X becomes 'O''X'. SelectedIndex must be 0 or more,
        ' which Button1_Click checks before calling.
        m_datAuxiliar = SqlS.f_dtDataTable("SELECT * FROM con_politicas_seccion_niif WHERE cod_politica='" & _
                Replace(Convert.ToString(cbosubprograma.Items(cbosubprograma.SelectedIndex).itemdata), "'", "''") & "' ", g_strConexion)
        If m_datAuxiliar.Rows.Count > 0 Then
            intRows = m_datAuxiliar.Rows.Count - 1
            For intRow = 0 To intRows

                dgvCentroCosto.Rows.Add()
                m_Dr = Me.dgvCentroCosto.Rows(Me.dgvCentroCosto.RowCount - 1)
                m_Dr.Cells("cod_politica_seccion").Value = m_datAuxiliar.Rows(intRow).Item("cod_politica_seccion")
                m_Dr.Cells("nom_politica_seccion").Value = m_datAuxiliar.Rows(intRow).Item("nom_politica_seccion")

                m_Dr = Nothing

            Next
        End If
        Dim m_strError As String = ""

        pg.f_blnError(m_strError)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' With no rows loaded the click does nothing and the form stays open.
        If dgvCentroCosto.RowCount > 0 Then
            Select Case m_strEnviar
                Case "revelaciones"
                    OrdenIngreso()
                Case "Orden de Egreso"
                    OrdenEgreso()
                Case "comprobante egreso"
                    Egreso()
                Case "comprobante egreso1"
                    Egreso1()
                Case "comprobante factura"
                    factura()
                Case "Imprimir Orden Ingreso"
                    EnviarOrdenIngresoImprimir()
                Case "Imprimir Orden Egreso"
                    EnviarOrdenEgresoImprimir()
            End Select

            Me.Close()
        End If
    End Sub


    Private Sub OrdenIngreso()
        With frmrevelacionesRegistro
            ' Sends the policy-section name of the current row, not its code.
            .txtnota.Text = dgvCentroCosto.Item("nom_politica_seccion", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub OrdenEgreso()
        With frmgraficasRegistro
            .txtobjetivo.Text = dgvCentroCosto.Item("nom_politica_seccion", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub Egreso()
        With frmMovimientoContabilidadEgresoRegistro
            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub Egreso1()
        With frmMovimientoContabilidadRegistroniif
            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub factura()
        With frmMovimientoContabilidadFacturaRegistro
            .txtcodcosto.Text = dgvCentroCosto.Item("cod_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomcosto.Text = dgvCentroCosto.Item("nom_centro_costo", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub EnviarOrdenIngresoImprimir()
        With frmMovimientoContabilidadRegistro

        End With
    End Sub

    Private Sub EnviarOrdenEgresoImprimir()


    End Sub


    Private Sub dgvCentroCosto_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellClick

    End Sub

    Private Sub dgvCentroCosto_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellContentClick

    End Sub

    ''' <summary>
    ''' Same dispatch as btnAceptar_Click, so a double-click acts like accepting the current row.
    ''' </summary>
    Private Sub dgvCentroCosto_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellDoubleClick

        If dgvCentroCosto.RowCount > 0 Then
            Select Case m_strEnviar
                Case "revelaciones"
                    OrdenIngreso()
                Case "Orden de Egreso"
                    OrdenEgreso()
                Case "comprobante egreso"
                    Egreso()
                Case "comprobante egreso1"
                    Egreso1()
                Case "comprobante factura"
                    factura()
                Case "Imprimir Orden Ingreso"
                    EnviarOrdenIngresoImprimir()
                Case "Imprimir Orden Egreso"
                    EnviarOrdenEgresoImprimir()
            End Select

            Me.Close()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The section and the policy are checked here.
        If Me.cbogrupo.Text = "" Then
            MsgBox("Debe seleccinar una seccion.", MsgBoxStyle.Information, My.Application.Info.ProductName)

        ElseIf Me.cbosubprograma.SelectedIndex < 0 Then
            MsgBox("Debe seleccionar una politica.", MsgBoxStyle.Information, My.Application.Info.ProductName)

        Else
            LlenarCentroCosto()
        End If
    End Sub

    Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Runs right after InitializeComponent creates the combo, so the sections are in place
        ' before Load runs.
        SqlS.LlenarObjeto("con_seccion_niif", "cod_seccion + ' -> ' + nom_seccion", "cod_seccion", "", "nom_seccion", _
                    Me.cbogrupo, g_strConexion, -1)

    End Sub

    Private Sub cbogrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbogrupo.SelectedIndexChanged
        ' The policy combo is reloaded only while a section is shown, filtered on cod_seccion
        ' equal to the selected item's itemdata with quotes doubled. With no section text it keeps
        ' its previous items.
        If Me.cbogrupo.Text <> "" Then
            SqlS.LlenarObjeto("con_politicas_niif", "cod_politica + ' -> ' +  politica", "cod_politica", _
            "cod_seccion ='" & _
            Replace(Convert.ToString(Me.cbogrupo.Items(cbogrupo.SelectedIndex).itemdata), "'", "''") & "' ", _
            "politica", Me.cbosubprograma, g_strConexion, -1)
        End If
    End Sub
End Class
