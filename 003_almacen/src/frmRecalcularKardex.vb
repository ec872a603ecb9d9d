' Lets the user pick stock items in a grid and start a full kardex recalculation for them. Each
' time the form is activated it adds its own toolbar buttons, and it disposes them again when it
' is deactivated. Permissions are checked when the form is first shown and on every later
' activation. Editing a code looks up the item's name. The recalculate action asks for
' confirmation, validates the grid (or fills it with every item when it is empty) and then opens
' frmCalculo modally.
Imports SysSeguridad.SqlSeguridad
Imports System.Drawing.Printing
Public Class frmRecalcularKardex

#Region "Variables"
    ''' <summary>
    ''' Index of the row the user last entered, set by dgvKardex_RowEnter. The delete-row action
    ''' removes this row.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' False until Shown has run. The first activation fires before Shown, so this flag keeps
    ''' Activated from repeating Shown's permission check at that point.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String  'Cadena SQL para la carga de datos del articulo
    Private m_strReporteHistorial As String
    ''' <summary>
    ''' Reused for each toolbar button VisibleMenu creates. After that method runs it refers only to
    ''' the last button added.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Private m_strCol As String

#End Region

    ''' <summary>
    ''' Returns False unless it reaches an explicit True, so each early Exit Function reports
    ''' failure. An empty grid is filled with every registered item instead of being validated; that
    ''' fails only if no items exist. Otherwise every row needs a code and a name. For example, with
    ''' two rows where row 1 has code "X1" but a blank name (an unregistered code), the second loop
    ''' shows a message, selects that name cell and returns False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim intFila As Integer
        If Me.dgvKardex.RowCount = 0 Then
            If f_blnLlenarArticulo() = False Then Exit Function
            f_blnDatosCorrectos = True
        Else
            With Me.dgvKardex
                For intFila = 0 To .Rows.Count - 1
                    If .Item("cod_articulo", intFila).Value = "" Then
                        MsgBox("Debe ingresar el código del elemento.", MsgBoxStyle.Information, g_strApp)
                        .Focus()
                        .Rows.Item(intFila).Cells("cod_articulo").Selected = True
                        Exit Function
                    End If
                Next
            End With
            With Me.dgvKardex
                For intFila = 0 To .Rows.Count - 1
                    ' Names are filled only by the ArticuloCorrecto lookup, so a blank name here
                    ' means the code was not found in view_alm_articulo.
                    If .Item("nom_articulo", intFila).Value = "" Then
                        MsgBox("Debe ingresar el código de un elemento que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
                        .Focus()
                        .Rows.Item(intFila).Cells("nom_articulo").Selected = True
                        Exit Function
                    End If
                Next
            End With
            f_blnDatosCorrectos = True
        End If
    End Function

    Private Sub frmRecalcularKardex_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Call VisibleMenu(False)
    End Sub

    Private Sub frmRecalcularKardex_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Rutina de activación del formulario
        ts.Visible = True
        Call VisibleMenu()
        If m_blnMostrado = True Then
            ' Runs only after the first Shown. If the select permission has been lost when the
            ' user returns to the form, it closes.
            If f_Permiso("Seleccionar", mdlVariable.RECALCULAR_KARDEX, g_strConexion, Me.dgvKardex,
                         ts, Me.tsmRegistro,
                         Me.dgvKardex).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turning off AutoGenerateColumns makes the binding in f_blnLlenarArticulo fill only the
    ''' grid's predefined columns rather than adding a column per field.
    ''' </summary>
    Private Sub frmRecalcularKardex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        'Código que se ejecuta al cargar la forma
        With Me.dgvKardex
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' Called with True on Activated and with False on Deactivate, so the shared toolbar shows this
    ''' form's buttons only while the form is active. The menu items get the same images as their
    ''' toolbar counterparts.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                'Options
                tsb = New ToolStripButton
                tsb.Name = "tsbRecalcularKardex"
                tsb.Text = "Recalcular kárdex"
                tsb.Image = mdisysalmacen.img.Images.Item("sumatoria")
                AddHandler tsb.Click, AddressOf tsmRecalcularKardex_Click
                .Items.Add(tsb)

                tsmRecalcularKardex.Image = mdisysalmacen.img.Images.Item("sumatoria")

                '-----------------------------------------
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'INSERTAR FILA
                tsb = New ToolStripButton
                tsb.Name = "tsbInsertarFila"
                tsb.Text = "Insertar fila"
                tsb.Image = My.Forms.frmimg.img.Images.Item("insertar_fila")
                AddHandler tsb.Click, AddressOf tsmInsertarfila_Click
                .Items.Add(tsb)
                'MENU PRINCIPAL

                tsmInsertarfila.Image = My.Forms.frmimg.img.Images.Item("insertar_fila")

                'ELIMINAR FILA
                '-----------------------------------------
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminarFila"
                tsb.Text = "Eliminar fila"
                tsb.Image = My.Forms.frmimg.img.Images.Item("eliminar_fila")
                AddHandler tsb.Click, AddressOf tsmEliminarFila_Click
                .Items.Add(tsb)
                'MENU PRINCIPAL

                tsmEliminarFila.Image = My.Forms.frmimg.img.Images.Item("eliminar_fila")

                '-----------------------------------------
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                'CERRAR 
                '-----------------------------------------
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Forms.frmimg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Items are found by the names assigned above. On Error Resume Next lets each
                ' remaining Dispose run even if one lookup fails.
                .Items("tsbRecalcularKardex").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbInsertarFila").Dispose()
                .Items("tsbEliminarFila").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbSalir").Dispose()
            End If
            'BARRA MENU PRINCIPAL
            tsmSalir.Image = My.Forms.frmimg.img.Images.Item("salir")
            '------------------
        End With
    End Sub

    Private Sub frmRecalcularKardex_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim clsPer As clsPermiso
        ' Reads the select permission, then lets f_ActBarraGeneral adjust the toolbar and menu for
        ' it. If selecting is not allowed the form closes; otherwise it is maximized.
        clsPer = f_Permiso("Seleccionar", mdlVariable.RECALCULAR_KARDEX, g_strConexion,
                       Me.dgvKardex)
        With clsPer
            clsPer = f_ActBarraGeneral(clsPer, ts, Me.tsmRegistro, Me.dgvKardex)
            If clsPer.PermisoSelect = False Then
                Call Me.Close()
            End If
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar again, since Deactivate has already removed this form's buttons.
    ''' </summary>
    Private Sub frmRecalcularKardex_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As System.EventArgs) Handles tsmSalir.Click
        Call Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


#Region "Conexion con Seguridad"


#End Region

    ''' <summary>
    ''' Binds the grid to every row of view_alm_articulo, ordered by name, as table "t". Returns
    ''' True only when at least one item was loaded.
    ''' </summary>
    Private Function f_blnLlenarArticulo() As Boolean
        Dim strSQL As String
        strSQL = "SELECT cod_articulo, nom_articulo FROM view_alm_articulo "
        With Me.dgvKardex
            .DataSource = f_dsDataSet(strSQL & "ORDER BY nom_articulo", "t", cn, Nothing)
            .DataMember = "t"
        End With
        Return Me.dgvKardex.RowCount > 0

    End Function

    Private Sub tsmRecalcularKardex_Click(sender As Object, e As EventArgs) Handles tsmRecalcularKardex.Click
        Dim objPermisos As clsPermiso
        Dim strSQL As String
        ' Gets the "actualizar" permission and refreshes the bars with it. The exit condition
        ' tests PermisoSelect on the returned object.
        objPermisos = f_Permiso("actualizar", mdlVariable.RECALCULAR_KARDEX, g_strConexion, Me.dgvKardex)
        With objPermisos
            objPermisos = f_ActBarraGeneral(objPermisos, ts, Me.tsmRegistro, Me.dgvKardex)
            If objPermisos.PermisoSelect = False Then
                Exit Sub
            End If
        End With

        strSQL = "Desea recalcular el kardex le tomara un tiempo segun la cantidad de articulos?"
        If MsgBox(strSQL, MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Runs only after the user confirms. A failed validation leaves the grid as it is so the
        ' user can correct the highlighted cell.
        If f_blnDatosCorrectos() = False Then Exit Sub

        frmCalculo.ShowDialog()

    End Sub

    Private Sub tsmEliminarFila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminarFila.Click
        On Error Resume Next
        With Me.dgvKardex
            ' Once a deletion leaves a single row, both delete controls are disabled. The insert
            ' action re-enables them when the count goes above one.
            If .RowCount > 0 Then
                ' m_intRow is the last row entered, as set by dgvKardex_RowEnter.
                .Rows.RemoveAt(m_intRow)
                If .RowCount = 1 Then
                    Me.tsmEliminarFila.Enabled = False
                    ts.Items("tsbEliminarFila").Enabled = False
                End If
            End If
        End With
    End Sub

    Private Sub tsmInsertarfila_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInsertarfila.Click
        On Error Resume Next
        Me.dgvKardex.Rows.Add()
        ' Enables deletion only when adding a row leaves more than one row, matching the rule in
        ' tsmEliminarFila_Click.
        If Me.tsmEliminarFila.Enabled = False And Me.dgvKardex.RowCount > 1 Then
            Me.tsmEliminarFila.Enabled = True
            ts.Items("tsbEliminarFila").Enabled = True
        End If
    End Sub

    Private Sub dgvKardex_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvKardex.CellBeginEdit
        ' Records the name of the column being edited; nothing else in this class reads it.
        m_strCol = Me.dgvKardex.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvKardex_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKardex.CellClick
        On Error Resume Next
        With frmArticuloSeleccionar
            ' A click on the btn column opens the item picker, tagged with "Recalcular Kardex" as
            ' the caller, unless the grid is read-only.
            If e.ColumnIndex = Me.dgvKardex.Columns("btn").Index Then
                If Me.dgvKardex.ReadOnly = True Then
                    Exit Sub
                End If
                .g_strEnviar = "Recalcular Kardex"
                .ShowDialog()
            End If

        End With
    End Sub

    Private Sub dgvKardex_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKardex.RowEnter
        On Error Resume Next
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Returns the item name for a code, or "" when the code is empty or has no match. The code is
    ''' upper-cased and single quotes are doubled before being placed in the SQL literal; for
    ''' example, ab'1 becomes 'AB''1'. When several rows match, the first row's name is used.
    ''' </summary>
    Private Function ArticuloCorrecto(ByVal strCodigo As String) As String
        Dim strNombre As String
        Dim dtTemporal As DataTable

        strNombre = ""
        strCodigo = UCase(strCodigo)
        If strCodigo.Length = 0 Then

        Else
            dtTemporal = f_dtDataTable("SELECT nom_articulo FROM view_alm_articulo " & _
                     "WHERE cod_articulo ='" & Replace(strCodigo, "'", "''") & "'", g_strConexion)
            If dtTemporal.Rows.Count = 0 Then
                Return strNombre
            Else
                strNombre = dtTemporal.Rows(0).Item("nom_articulo")
            End If
        End If
        ArticuloCorrecto = strNombre
    End Function

    Friend Sub dgvArticulo_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKardex.CellEndEdit
        On Error Resume Next
        ' Upper-cases the code after any cell edit in the row, not just edits to the code column.
        ' An empty code stops the handler before the lookup.
        Me.dgvKardex.Rows(e.RowIndex).Cells("cod_articulo").Value = UCase(Me.dgvKardex.Rows(e.RowIndex).Cells("cod_articulo").Value)
        With Me.dgvKardex.Rows(e.RowIndex).Cells("cod_articulo")
            If .Value Is Nothing Or .Value = "" Then
                Exit Sub
            End If
        End With
        ' Column 0 is taken to be the code column. Only editing it refreshes the name, and an
        ' unknown code writes an empty name that f_blnDatosCorrectos later rejects.
        If e.ColumnIndex = 0 Then
            Me.dgvKardex.Rows(e.RowIndex).Cells("nom_articulo").Value = ArticuloCorrecto(Me.dgvKardex.Rows(e.RowIndex).Cells("cod_articulo").Value)
        End If
    End Sub

    Private Sub dgvKardex_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvKardex.CellContentClick

    End Sub
End Class
