' Lets the user pick a sector, list the subprogram rows for the current entity in that sector, and
' send the chosen row's values to another open form. The constructor fills the sector list, and
' Button1 loads the grid from that sector. Accepting or double-clicking a row then uses
' m_strEnviar to choose which target form and fields receive the row's cells, and the form closes.
Imports System.Windows.Forms

Public Class frmsubprogramaseleccionar
    ''' <summary>
    ''' The caller sets this before showing the form. Any value not listed in the Select Case blocks
    ''' copies nothing, but the form still closes.
    ''' </summary>
    Friend m_strEnviar As String = ""
    Private m_intRow As Int32
    ''' <summary>
    ''' Disposing on close frees the grid and its bound data, so the form is not reused after it
    ''' closes.
    ''' </summary>
    Private Sub frmsubprogramaseleccionar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmsubprogramaseleccionar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors from missing image keys are ignored so the form still loads. On Error GoTo 0 then
        ' turns normal error handling back on.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images.Item("ok")
        btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
        With Me.dgvCentroCosto
            ' Only the designer columns are shown. The handlers read cells by those column names.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub LlenarCentroCosto()
        With Me.dgvCentroCosto
            ' Single quotes are doubled so each value stays inside its SQL literal. The sector
            ' code comes from the ItemData of the selected combo entry, so an entry must actually
            ' be selected.
            .DataSource = f_dsDataSet("SELECT * FROM subprograma " & _
                                       "WHERE cod_dependencia ='" & Replace(g_strCodigoEntidad, "'", "''") & "' and " & _
                                       "cod_subsector='" & Replace(CStr(cbogrupo.Items.Item(cbogrupo.SelectedIndex).itemdata), "'", "''") & "' " & _
                                       "ORDER BY nom_subprograma", _
                                       "subprograma", cn, Nothing)
            ' This must match the table name given to f_dsDataSet, or the grid binds to nothing.
            .DataMember = "subprograma"
            .Refresh()
        End With
        Dim strError As String = ""
        If f_blnError(strError) = False Then
            Exit Sub
        End If

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' If the grid is empty, nothing is sent and the form stays open.
        If dgvCentroCosto.RowCount > 0 Then
            Select Case m_strEnviar
                Case "comprobante_diario"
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
            ' Closing also runs FormClosed, which disposes the form.
            Close()
        End If
    End Sub


    ''' <summary>
    ''' The magnitudes value is stored 1-based, but the combo index is 0-based, so a stored 3
    ''' selects index 2. The detail text joins the definition, a fixed label and the description.
    ''' </summary>
    Private Sub OrdenIngreso()
        With frmgraficasRegistro
            .txtDepartamento.Text = dgvCentroCosto.Item("nom_indicador", dgvCentroCosto.CurrentRow.Index).Value
            .cbomagnitudes.SelectedIndex = dgvCentroCosto.Item("magnitudes", dgvCentroCosto.CurrentRow.Index).Value - 1
            .txtdetalle.Text = dgvCentroCosto.Item("def_indicador", dgvCentroCosto.CurrentRow.Index).Value & "DESCIPCION DEL CALCULO" & dgvCentroCosto.Item("des_indicador", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub OrdenEgreso()
        With frmgraficasRegistro
            .txtobjetivo.Text = dgvCentroCosto.Item("nom_subprograma", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    ''' <summary>
    ''' This copies the same code and name cells as Egreso1, but into a different target form.
    ''' </summary>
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

    ''' <summary>
    ''' The row's subprogram code and name go into the "afecta" fields of the target form.
    ''' </summary>
    Private Sub factura()
        With frmgraficasRegistro
            .txtafecta.Text = dgvCentroCosto.Item("cod_subprograma", dgvCentroCosto.CurrentRow.Index).Value
            .txtnomafecta.Text = dgvCentroCosto.Item("nom_subprograma", dgvCentroCosto.CurrentRow.Index).Value
        End With
    End Sub

    Private Sub EnviarOrdenIngresoImprimir()
        With frmMovimientoContabilidadRegistro

        End With
    End Sub
    Private Sub EnviarOrdenEgresoImprimir()

    End Sub

    Private Sub dgvCentroCosto_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellClick

    End Sub

    Private Sub dgvCentroCosto_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellContentClick

    End Sub

    ''' <summary>
    ''' This mirrors btnAceptar_Click, so any change to the dispatch must be made in both places.
    ''' </summary>
    Private Sub dgvCentroCosto_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellDoubleClick
        If dgvCentroCosto.RowCount > 0 Then
            Select Case m_strEnviar
                Case "comprobante_diario"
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
            Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only empty combo text is rejected here.
        If cbogrupo.Text = "" Then
            MsgBox("Debe seleccinar un sector.", MsgBoxStyle.Information, My.Application.Info.ProductName)
        Else
            LlenarCentroCosto()
        End If


    End Sub

    ''' <summary>
    ''' The sector list shows "code -&gt; name" and stores cod_subsector as each item's value. It
    ''' holds only the current entity's sectors, ordered by name.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("subsector", _
        "cod_subsector + ' -> ' + nom_subsector", _
        "cod_subsector", _
        "cod_dependencia='" & Replace(g_strCodigoEntidad, "'", "''") & "' ", _
        "nom_subsector", _
        Me.cbogrupo, g_strConexion, -1)
    End Sub
End Class
