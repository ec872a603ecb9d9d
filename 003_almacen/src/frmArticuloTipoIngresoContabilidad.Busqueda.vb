' Lets the user look up articles of an entry type that affects accounting and prepares the
' accounting code fields for them. The constructor loads the entry-type and group combos from the
' database, and disables the NIIF fields when g_strNormaniif is "N". BuscarArticulo builds a
' filtered query from the search mode and the optional subgroup, binds the result to dgvArticulo,
' and enables or disables the code fields and pickers depending on whether any rows came back.
' f_blnDatosCorrectos checks every grid row for the required codes before a save. Activation adds
' Guardar and Cerrar toolbar buttons, deactivation disposes them, and the Shown handler sets
' m_blnMostrado, which gates the later permission checks in Activated.
Imports SySObjects
Imports SqlS
Imports pg

Partial Public Class frmArticuloTipoIngresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the most recently created toolbar button; VisibleMenu reassigns it for each button it
    ''' adds, so after the call it refers to the Cerrar button.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' InitializeComponent must run first, because the NIIF fields and combos touched below are
    ''' only created there.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para inicializar el Diseñador de Windows Forms.
        InitializeComponent()

        ' With the NIIF flag off, the NIIF text boxes and pickers start disabled; BuscarArticulo
        ' re-enables them only when the flag is "S", so they stay off for the life of the form.
        If g_strNormaniif = "N" Then
            ActDes(txtCodigoCreditoniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoDebitoniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoIVAniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
            btnSeleccionarCodigoIVAniif.Enabled = False
        End If

        'CARGAR EL TIPO DE INGRESO
        Call LlenarObjeto("alm_orden_ingreso_tipo", "nom_tipo_ingreso", _
        "cod_tipo_ingreso", "afecta_contabilidad='S'", "nom_tipo_ingreso", cboTipoIngreso, g_strConexion, -1)

        'CARGAR LOS GRUPOS CONTABLES
        Call LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", _
        "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)

    End Sub

    ''' <summary>
    ''' Returns True only when the grid has rows and each row passes every check. On the first empty
    ''' cell it shows a message, focuses the related input and exits, leaving the Boolean default
    ''' False; an empty grid also yields False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        With dgvArticulo
            ' No rows means there is nothing to assign, so the function ends with its default
            ' False.
            If .RowCount = 0 Then
                MsgBox("No exiten datos para guardar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Else
                Dim i As Integer
                For i = 0 To .RowCount - 1
                    ' Concatenating with "" turns a Nothing cell value into an empty string, so
                    ' missing and blank values fail the same test.
                    If .Rows(i).Cells("debito_codigo").Value & "" = "" Then
                        MsgBox("Debe asignar el código debito a cada artículo seleccionado.", _
                        MsgBoxStyle.Information, My.Application.Info.ProductName)

                        Me.txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next

                ' NIIF debit accounts are required only when the NIIF flag is "S".
                If g_strNormaniif = "S" Then
                    For i = 0 To .RowCount - 1
                        If .Rows(i).Cells("debito_cuenta_niif").Value & "" = "" Then
                            MsgBox("Debe asignar la cuanta NIIF debito a cada artículo seleccionado.", _
                            MsgBoxStyle.Information, My.Application.Info.ProductName)

                            Me.txtCodigoDebitoniif.Focus()
                            Exit Function
                        End If
                    Next
                End If

                For i = 0 To .RowCount - 1
                    If .Rows(i).Cells("debito_cuenta").Value & "" = "" Then
                        MsgBox("Debe asignar el código debito a cada artículo seleccionado.", _
                        MsgBoxStyle.Information, My.Application.Info.ProductName)

                        Me.txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next
                For i = 0 To .RowCount - 1
                    If .Rows(i).Cells("credito_codigo").Value & "" = "" Then
                        MsgBox("Debe asignar el código crédito a cada artículo seleccionado.", _
                        MsgBoxStyle.Information, My.Application.Info.ProductName)

                        Me.txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next

                For i = 0 To .RowCount - 1
                    If .Rows(i).Cells("debito_cuenta").Value & "" = "" Then
                        MsgBox("Debe asignar el código debito a cada artículo seleccionado.", _
                        MsgBoxStyle.Information, My.Application.Info.ProductName)

                        Me.txtCodigoDebito.Focus()
                        Exit Function
                    End If
                Next

                ' Like the NIIF debit check, this loop runs only when the NIIF flag is "S".
                If g_strNormaniif = "S" Then
                    For i = 0 To .RowCount - 1
                        If .Rows(i).Cells("credito_cuenta").Value & "" = "" Then
                            MsgBox("Debe asignar el la cuanta credito NIIF a cada artículo seleccionado.", _
                            MsgBoxStyle.Information, My.Application.Info.ProductName)

                            Me.txtCodigoCreditoniif.Focus()
                            Exit Function
                        End If
                    Next
                End If

                ' Reached only after every loop has passed for all rows.
                Return True
            End If
        End With
    End Function

    ''' <summary>
    ''' Removes the toolbar buttons by name when another window takes focus, so the next activation
    ''' can add its own set.
    ''' </summary>
    Private Sub frmArticuloTipoIngresoContabilidad_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        VisibleMenu(False)

    End Sub

    ''' <summary>
    ''' Each activation re-adds the Guardar and Cerrar buttons. The permission re-check waits for
    ''' m_blnMostrado, because the first check happens in the Shown handler.
    ''' </summary>
    Public Sub frmArticuloTipoIngresoContabilidad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            If Not f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the text box that matches the checked radio button is enabled, so the search uses one
    ''' criterion at a time.
    ''' </summary>
    Private Sub ActivarObjetos()

        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtArticulo, rbtArticulo.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' An entry type must be selected first, since its itemdata goes into the filter. For example,
    ''' in code mode with text AB, entry-type itemdata 3 and no subgroup, the query ends in WHERE
    ''' cod_articulo LIKE 'AB%' AND cod_tipo_ingreso='3' and con_devolutivo&lt;&gt;'XXX'.
    ''' </summary>
    Public Sub BuscarArticulo()
        If CStr(cboTipoIngreso.Text) = "" Then
            MsgBox("Debe seleccionar el tipo de ingreso.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Me.cboTipoIngreso.Focus()
            Exit Sub
        End If

        'Mostrar articulo según tipo de busqueda y tipo de ingreso.
        m_strSQL = "SELECT * FROM view_alm_articulo_orden_ingreso_tipo_contabilidad "
        ' An empty subgroup leaves cod_subgrupo out of the filter; otherwise the selected
        ' subgroup's itemdata is added as an extra condition.
        If CStr(Me.cboSubgrupo.Text) = "" Then
            If Me.rbtCodigo.Checked = True Then
                ' Single quotes in the search text are doubled so the text stays inside the LIKE
                ' literal, and the trailing % turns it into a prefix match.
                m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & _
                "%'  AND cod_tipo_ingreso='" & cboTipoIngreso.Items(cboTipoIngreso.SelectedIndex).itemdata & "' and " & "con_devolutivo<>'XXX'"
            ElseIf Me.rbtArticulo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & _
                    "%' AND cod_tipo_ingreso='" & cboTipoIngreso.Items(cboTipoIngreso.SelectedIndex).itemdata & "' and " & "con_devolutivo<>'XXX'"
            End If
        Else
            If rbtCodigo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & Replace(txtCodigo.Text, "'", "''") & _
                    "%'  AND cod_tipo_ingreso='" & cboTipoIngreso.Items(cboTipoIngreso.SelectedIndex).itemdata & "' and " & _
                    "cod_subgrupo='" & cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & _
                    "'and " & "con_devolutivo<>'XXX'"
            ElseIf rbtArticulo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & Replace(txtArticulo.Text, "'", "''") & _
                    "%' AND cod_tipo_ingreso='" & cboTipoIngreso.Items(cboTipoIngreso.SelectedIndex).itemdata & "' and " & _
                    "cod_subgrupo='" & cboSubgrupo.Items(cboSubgrupo.SelectedIndex).itemdata & _
                    "'and " & "con_devolutivo<>'XXX'"
            End If
        End If

        ' The DataSource is cleared before RowCount is reset, because a DataGridView does not
        ' allow RowCount to be set while it is bound.
        dgvArticulo.DataSource = Nothing
        Me.dgvArticulo.Enabled = True
        dgvArticulo.RowCount = 0

        ' The dataset table is named after the view, and DataMember selects that table for
        ' display.
        dgvArticulo.DataSource = f_dsDataSet(m_strSQL, "view_alm_articulo_orden_ingreso_tipo_contabilidad", cn, Nothing)
        dgvArticulo.DataMember = "view_alm_articulo_orden_ingreso_tipo_contabilidad"
        ' When rows were found, the debit, credit, IVA and ICA inputs and the Asignar button are
        ' enabled, and llenarcodigoscontables is called to fill in the accounting codes.
        If dgvArticulo.RowCount > 0 Then
            ActDes(Me.txtCodigoDebito, True, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoCredito, True, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoIVA, True, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoICA, True, Nothing, "Vacio", "Vacio")

            Me.btnSeleccionarCodigoDebito.Enabled = True
            Me.btnSeleccionarCodigoCredito.Enabled = True
            Me.btnSeleccionarCodigoIVA.Enabled = True
            Me.btnSeleccionarCodigoICA.Enabled = True
            Me.btnAsignar.Enabled = True

            ' The NIIF inputs are enabled only when the NIIF flag is "S", matching the
            ' constructor.
            If g_strNormaniif = "S" Then
                ActDes(Me.txtCodigoDebitoniif, True, Nothing, "Vacio", "Vacio")
                ActDes(Me.txtCodigoCreditoniif, True, Nothing, "Vacio", "Vacio")
                ActDes(Me.txtCodigoIVAniif, True, Nothing, "Vacio", "Vacio")

                Me.btnSeleccionarCodigoDebitoniif.Enabled = True
                Me.btnSeleccionarCodigoCreditoniif.Enabled = True
                Me.btnSeleccionarCodigoIVAniif.Enabled = True
            End If

            'CONSULTAR LOS CODIGOS DE CONTABILIDAD.
            llenarcodigoscontables()

        Else
            ' With no rows, every code input, including the NIIF ones, is disabled whatever the
            ' flag says.
            ActDes(Me.txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoCredito, False, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoIVA, False, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoICA, False, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoDebitoniif, False, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoCreditoniif, False, Nothing, "Vacio", "Vacio")
            ActDes(Me.txtCodigoIVAniif, False, Nothing, "Vacio", "Vacio")

            Me.btnSeleccionarCodigoDebito.Enabled = False
            Me.btnSeleccionarCodigoCredito.Enabled = False
            Me.btnSeleccionarCodigoIVA.Enabled = False
            Me.btnSeleccionarCodigoICA.Enabled = False
            Me.btnSeleccionarCodigoDebitoniif.Enabled = False
            Me.btnSeleccionarCodigoCreditoniif.Enabled = False
            Me.btnSeleccionarCodigoIVAniif.Enabled = False
            Me.btnAsignar.Enabled = False
        End If

        f_blnError("")

    End Sub

    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged

        ActivarObjetos()
    End Sub

    Private Sub rbtArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtArticulo.CheckedChanged

        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets the form finish loading even if an image key is missing from the
    ''' shared image list.
    ''' </summary>
    Private Sub frmArticuloTipoIngresoContabilidad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images("Buscar")
        Me.btnAsignar.Image = frmImg.img.Images("flecha_abajo")
        On Error GoTo 0
        ' Turning off AutoGenerateColumns limits the grid to its designer columns, so the cell
        ' names read in f_blnDatosCorrectos must exist as designer columns.
        With dgvArticulo
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' When Visible is True, the Guardar button, a separator and the Cerrar button are appended on
    ''' every call. When it is False, a fixed list of named items is disposed. Because of On Error
    ''' Resume Next, a name that is not on the toolbar is skipped instead of raising an error.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbGuardar"
                tsb.Text = "Guardar"
                tsb.Image = frmImg.img.Images("guardar")
                AddHandler tsb.Click, AddressOf tsmGuardar_Click
                .Items.Add(tsb)
                tsmGuardar.Image = frmImg.img.Images("guardar")

                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else

                ' ToolStripItemCollection returns Nothing for a missing key, so the Dispose call
                ' fails for that name and execution resumes at the next line.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbGuardar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbInsertarFila").Dispose()
                .Items("tsbEliminarFila").Dispose()
                .Items("tsbInsertarFila").Dispose()
                .Items("tsbSep6").Dispose()
                .Items("tsbCerrar").Dispose()

            End If
            ' This runs in both branches, so the Salir menu image is reset on every activation and
            ' deactivation.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    ''' <summary>
    ''' The first permission check happens here. The form closes when Select permission is missing;
    ''' otherwise it maximizes, and setting m_blnMostrado makes later activations check again.
    ''' </summary>
    Private Sub frmArticuloTipoIngresoContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Private Sub frmArticuloTipoIngresoContabilidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Records the index of the row being entered in m_intRow.
    ''' </summary>
    Private Sub dgvArticulo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulo.RowEnter
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Errors raised in BuscarArticulo jump to the Err label. Because the label directly follows
    ''' the call, f_blnError("") also runs after a successful search.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo Err
        BuscarArticulo()
Err:
        f_blnError("")
    End Sub
End Class
