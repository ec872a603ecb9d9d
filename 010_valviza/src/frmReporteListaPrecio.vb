' Builds a price-list report from the filters on this form: an article filter (by code prefix or
' name prefix, optionally with a brand), a subgroup filter, and a choice of whether to include
' zero-stock articles. The constructor fills the brand and subgroup combos, each with a blank
' first entry that stands for no choice. On print, the form checks the user's select permission
' and requires a subgroup when that filter is on. It then turns the checked filters into a WHERE
' clause and passes it, with the view and report file, to ImprimirReporte.
Imports SySObjects
Imports SySObjects.SqlHelper
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmReporteListaPrecio

#Region " Variables "
    Friend g_strReporte As String
#End Region

#Region " Métodos Privados "

    Private Sub LlenarCombos()

        ' The blank item at index 0 lets the user clear the brand; a blank Text then drops the
        ' brand condition in f_strDonde.
        LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "nom_marca", Me.cboMarca, g_strConexion, -1)
        cboMarca.Items.Insert(0, "")
        LlenarObjeto("alm_subgrupo", "nom_subgrupo", "cod_subgrupo", "", "nom_subgrupo", Me.cboSubGrupo, g_strConexion, -1)
        cboSubGrupo.Items.Insert(0, "")

    End Sub

#End Region

#Region " Métodos Públicos "

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        Me.InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarCombos()

    End Sub

#End Region

#Region " Eventos "

    Private Sub frmReporteListaPrecio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors are ignored so a missing image key leaves a button without its image instead of
        ' stopping the load; GoTo 0 restores normal error handling.
        On Error Resume Next
        With mdisysfacturacion.img
            Me.btnImprimir.Image = .Images.Item("imprimir2")
            Me.btnCancelar.Image = .Images.Item("cerrar")
        End With
        On Error GoTo 0
    End Sub

    Private Sub frmReporteListaPrecio_closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Exit Function leaves the return value unset, so the function returns False; that is how a
    ''' missing subgroup blocks printing.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If chkSubGrupo.Checked Then
            ' Choosing the blank entry is reset to -1 by cboSubGrupo_SelectedIndexChanged, so here
            ' the blank counts as no selection.
            If Me.cboSubGrupo.SelectedIndex = -1 Then
                MessageBox.Show("Debe seleccionar el subgrupo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.tbc.SelectTab("tbpSubGrupo")
                Me.cboSubGrupo.Focus()
                Exit Function
            End If
        End If

        Return True

    End Function

    Private Sub LimpiarTabs()

        ' Unchecking the boxes also fires their CheckedChanged handlers.
        chkArticulo.Checked = False
        Me.txtCodigoArticulo.Text = ""
        Me.txtArticulo.Text = ""
        Me.cboMarca.SelectedIndex = -1

        chkSubGrupo.Checked = False
        Me.cboSubGrupo.SelectedIndex = -1

    End Sub

    Private Sub chkArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArticulo.CheckedChanged
        ' When this changes the code option, rbtCodigo_CheckedChanged runs, enables the code box
        ' and clears the name box, so normally at most one of the two text boxes holds text.
        Me.rbtCodigo.Checked = True
        ActDes(Me.txtCodigoArticulo, chkArticulo.Checked, Me.txtCodigoArticulo, "Vacio", "Vacio")
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each condition is added after WHERE while the string is still empty and after AND otherwise.
    ''' Single quotes in the user's text are doubled inside the literals. For example, code "ab'c"
    ''' with a brand selected and the zero-stock box unchecked gives " WHERE UPPER (cod_articulo)
    ''' LIKE 'AB''C%' AND cod_marca = '&lt;brand code&gt;' AND can_articulo &gt; '0'". With no
    ''' filters and zero stock allowed, it returns an empty string.
    ''' </summary>
    Private Function f_strDonde() As String

        Dim strDonde As String = ""
        If Me.chkArticulo.Checked Then
            ' The branches are tried in order, so when both code and brand are set this branch
            ' wins whatever the name box holds. When code, name and brand are all empty, no
            ' article condition is added.
            If Me.txtCodigoArticulo.Text <> "" And Me.cboMarca.Text <> "" Then 'si se ha declarado el código de articulo y la marca
                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                strDonde = strDonde & "UPPER (cod_articulo) LIKE '" & Replace(UCase(Me.txtCodigoArticulo.Text), "'", "''") & "%'"

                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                ' The brand value comes from ItemData for the selected index, not from the text
                ' shown in the combo.
                strDonde = strDonde & "cod_marca = '" & Replace(ItemData(Me.cboMarca, Me.cboMarca.SelectedIndex), "'", "''") & "'"

            ElseIf Me.txtCodigoArticulo.Text = "" And Me.txtArticulo.Text <> "" And Me.cboMarca.Text <> "" Then 'Si no se ha declarado el codigo, pero si el articulo y la marca
                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                strDonde = strDonde & "UPPER(nom_articulo) LIKE '" & Replace(UCase(Me.txtArticulo.Text), "'", "''") & "%'"

                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                strDonde = strDonde & "cod_marca = '" & Replace(ItemData(Me.cboMarca, Me.cboMarca.SelectedIndex), "'", "''") & "'"

            ElseIf Me.txtCodigoArticulo.Text <> "" And Me.txtArticulo.Text = "" And Me.cboMarca.Text = "" Then
                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                strDonde = strDonde & "UPPER(cod_articulo) LIKE '" & Replace(UCase(Me.txtCodigoArticulo.Text), "'", "''") & "%'"

            ElseIf Me.txtCodigoArticulo.Text = "" And Me.txtArticulo.Text <> "" And Me.cboMarca.Text = "" Then
                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                strDonde = strDonde & "UPPER(nom_articulo) LIKE '" & Replace(UCase(Me.txtArticulo.Text), "'", "''") & "%'"

            ElseIf Me.txtCodigoArticulo.Text = "" And Me.txtArticulo.Text = "" And Me.cboMarca.Text <> "" Then
                If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
                ' The brand code must match exactly instead of by prefix.
                strDonde = strDonde & "cod_marca = '" & Replace(ItemData(Me.cboMarca, Me.cboMarca.SelectedIndex), "'", "''") & "'"
            End If
        End If

        If chkSubGrupo.Checked Then
            If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
            strDonde = strDonde & "cod_subgrupo = '" & Replace(ItemData(Me.cboSubGrupo, Me.cboSubGrupo.SelectedIndex), "'", "''") & "'"
        End If

        ' Unless zero-stock articles are requested, only rows with a quantity above zero are kept.
        If Not chkSaldoCero.Checked Then
            If strDonde <> "" Then strDonde = strDonde & " AND " Else strDonde = strDonde & " WHERE "
            strDonde = strDonde & "can_articulo > '0'"
        End If

        Return strDonde

    End Function

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        ' Without select permission on the price-list object, the form closes instead of printing.
        If Not f_Permiso("Seleccionar", mdlVariable.PRECIO_ARTICULO, g_strConexion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        If Not f_blnDatosCorrectos() Then Exit Sub

        ImprimirReporte("view_alm_articulo", "Lista_Precio.rpt", mdlVariable.PRECIO_ARTICULO, "Lista de Precios", f_strDonde(), True)

    End Sub

    ''' <summary>
    ''' Reloads the brands and adds the blank first entry again, as LlenarCombos does.
    ''' </summary>
    Private Sub btnRefrescarMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescarMarcas.Click
        LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "nom_marca", Me.cboMarca, g_strConexion, -1)
        cboMarca.Items.Insert(0, "")
    End Sub

    Private Sub btnRefrescarSubGrupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefrescarSubGrupos.Click
        LlenarObjeto("alm_subgrupo", "nom_subgrupo", "cod_subgrupo", "", "nom_subgrupo", Me.cboSubGrupo, g_strConexion, -1)
        cboSubGrupo.Items.Insert(0, "")
    End Sub

    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        Me.txtCodigoArticulo.Enabled = True
        Me.txtArticulo.Enabled = False
        Me.txtArticulo.Text = ""
    End Sub

    Private Sub rbtNombre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNombre.CheckedChanged
        Me.txtCodigoArticulo.Enabled = False
        Me.txtCodigoArticulo.Text = ""
        Me.txtArticulo.Enabled = True
    End Sub

    Private Sub cboSubGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubGrupo.SelectedIndexChanged
        ' Turns the blank entry into no selection, so f_blnDatosCorrectos rejects it while the
        ' subgroup filter is on.
        If Me.cboSubGrupo.SelectedIndex = 0 Then Me.cboSubGrupo.SelectedIndex = -1
    End Sub

#End Region

End Class
