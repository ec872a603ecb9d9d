''' <summary>
''' Lists rows of the objetivo table for the current dependency and a sector chosen in cbogrupo,
''' then copies fields of the chosen row into another open form. The constructor fills cbogrupo with
''' sectors, and Button1 loads the grid for the selected sector. Accepting or double-clicking a row
''' branches on m_strEnviar to a routine that writes into one specific target form, and then the
''' form closes. The caller must set m_strEnviar before showing the form, because a value that
''' matches no case copies nothing and still closes.
''' </summary>
Public Class frmobjetivoseleccionar
    ''' <summary>
    ''' Compared exactly, including case and spaces, against the Select Case labels in both dispatch
    ''' handlers; the default "" matches none of them.
    ''' </summary>
    Friend m_strEnviar As String = ""
    Private m_intRow As Integer
    Private Sub frmobjetivoseleccionar_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Private Sub frmobjetivoseleccionar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' If the image list or an image key is missing, loading still goes on without the button
        ' images; On Error GoTo 0 below restores normal error raising for the rest of the method.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images.Item("ok")

        btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0

        With dgvCentroCosto
            ' The grid shows only the columns already defined on it, rather than one column for
            ' every field returned by SELECT *.
            .AutoGenerateColumns = False
        End With

    End Sub
    ''' <summary>
    ''' Needs an item selected in cbogrupo, because that item's itemdata supplies the sector code
    ''' used in the WHERE clause.
    ''' </summary>
    Private Sub LlenarCentroCosto()
        With dgvCentroCosto
            ' Each value has its single quotes doubled, so ab'c becomes ab''c and the value stays
            ' inside its SQL string literal.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM " & _
                "objetivo WHERE " & _
                "cod_dependencia ='" & Replace(g_strCodigoDependencia, "'", "''") & "' and " & _
                "cod_sector='" & Replace(CStr(cbogrupo.Items(cbogrupo.SelectedIndex).itemdata), "'", "''") & "' " & _
                "ORDER BY nom_objetivo", "objetivo", cn, Nothing)
            ' Must match the table name "objetivo" passed to f_dsDataSet, or the grid binds to
            ' nothing.
            .DataMember = "objetivo"
            .Refresh()
        End With
        Dim strMensaje As String = ""
        pg.f_blnError(strMensaje)
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        ' With an empty grid nothing is copied and the form stays open.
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
            ' Runs whether or not any case matched.
            Close()
        End If
    End Sub

    Private Sub OrdenIngreso()
        With frmgraficasRegistro
            ' Every copy routine reads from the currently selected row through CurrentRow.Index.
            .txtDepartamento.Text = dgvCentroCosto.Item("nom_indicador", dgvCentroCosto.CurrentRow.Index).Value
            ' Turns the stored magnitude number into a zero-based list position, so a stored 1
            ' selects item 0.
            .cbomagnitudes.SelectedIndex = dgvCentroCosto.Item("magnitudes", dgvCentroCosto.CurrentRow.Index).Value - 1
            ' Joins the definition, the literal label and the description with no separator
            ' between them.
            .txtdetalle.Text = dgvCentroCosto.Item("def_indicador", dgvCentroCosto.CurrentRow.Index).Value & "DESCIPCION DEL CALCULO" & dgvCentroCosto.Item("des_indicador", dgvCentroCosto.CurrentRow.Index).Value

        End With
    End Sub
    Private Sub OrdenEgreso()
        With frmgraficasRegistro
            .txtobjetivo.Text = dgvCentroCosto.Item("nom_objetivo", dgvCentroCosto.CurrentRow.Index).Value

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
    Private Sub dgvCentroCosto_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellClick

    End Sub
    Private Sub dgvCentroCosto_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellContentClick

    End Sub
    ''' <summary>
    ''' Same dispatch as btnAceptar_Click, so a change to either one has to be repeated in the
    ''' other.
    ''' </summary>
    Private Sub dgvCentroCosto_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroCosto.CellDoubleClick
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
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Only checks that the combo text is empty before the grid is queried.
        If cbogrupo.Text = "" Then
            MsgBox("Debe seleccinar un sector.", MsgBoxStyle.Information, My.Application.Info.ProductName)
        Else
            LlenarCentroCosto()
        End If
    End Sub
    Public Sub New()

        'Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("sector", "cod_sector + ' -> ' + nom_sector", "cod_sector", "cod_dependencia='" & Replace(g_strCodigoDependencia, "'", "''") & "' ", "nom_sector", cbogrupo, g_strConexion, -1)
    End Sub
End Class
