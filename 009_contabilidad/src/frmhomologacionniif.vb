' A Windows form for mapping each accounting account of the current year (table CONTABILIDAD) to
' an NIIF account code, NIIF name and NIIF parent code, edited in a grid and saved back. When the
' form is shown, or the search button is clicked, LlenarCuentaChip builds a filter from the radio
' buttons and adds one grid row per account. During editing, CellBeginEdit stores the column name
' in m_strCol and EditingControlShowing captures the text editor. The KeyPress and CellEndEdit
' handlers depend on that stored name, so they only act correctly after CellBeginEdit has run.
' Accept writes every row inside one transaction, commits, and closes the form.
Option Explicit On 


Public Class frmhomologacionniif
    'Definir variables
    Dim m_strCol As String
    ''' <summary>
    ''' Declared WithEvents so that its KeyPress reaches txtEnGrilla_KeyPress. TryCast leaves it
    ''' Nothing when the cell being edited has no text editor, such as the check box column.
    ''' </summary>
    Private WithEvents txtEnGrilla As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Turns the chk cell of a row into a flag: a checked row gives "S", anything else gives "N".
    ''' </summary>
    Private Function EstadoCheck(ByVal intFila As Integer) As String
        If dgvEstadoChip("chk", intFila).Value = True Then
            EstadoCheck = "S"
        Else
            EstadoCheck = "N"
        End If
    End Function
    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string, and each single quote is doubled
    ''' so the value can sit inside a quoted SQL literal; for example, a'b becomes a''b.
    ''' </summary>
    Private Function TextoSql(ByVal objValor As Object) As String
        TextoSql = Replace(objValor & "", "'", "''")
    End Function
    ''' <summary>
    ''' Only in the NIIF code and name columns is the typed character replaced by what pg.PF returns
    ''' for this editor; other columns take keys unchanged.
    ''' </summary>
    Private Sub txtEnGrilla_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnGrilla.KeyPress
        'Validaciones de datos
        If m_strCol.ToUpper = ("cod_cue_niif").ToUpper Or m_strCol.ToUpper = ("nom_cue_niif").ToUpper Then
            e.KeyChar = pg.PF(txtEnGrilla, e.KeyChar)
        End If
    End Sub
    Friend Sub LlenarCuentaChip()
        '**************************************************
        'PROPOSITO: Llenar grilla con las cuentas contables
        'PARAMETROS: Ninguno
        'RETORNA: Nada
        '**************************************************
        Dim dtsCueTemp As DataTable
        Dim intFila As Integer
        Dim strWhere As String
        Dim strsql As String
        On Error GoTo llenar_lnx
        ' Each level filter ends in " and " so it joins the next condition. If none of the four
        ' options is checked, strWhere stays Nothing and adds nothing to the query.
        If rbtmov.Checked = True Then
            strWhere = "rec_mov= 'S' and "
        ElseIf rbtniv1.Checked = True Then
            strWhere = "niv_cuenta= '1' and "
        ElseIf rbtniv2.Checked = True Then
            strWhere = "niv_cuenta= '2' and "
        ElseIf rbtniv3.Checked = True Then
            strWhere = "niv_cuenta= '3' and "
        End If
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        ' With rbtno, traditional accounts up to level 6 are read with the level filter.
        ' Otherwise, NIIF accounts up to level 4 are read, and strWhere is not used.
        If rbtno.Checked = True Then
            '1bntNo: SELECCIONADO
            strsql = "SELECT COD_CUE, NOM_CUE, NOM_CUE_NIIF,cod_cue_niif, Sal_Corriente, cod_depende_niif, niv_cuenta, rec_mov " &
                 "FROM CONTABILIDAD " &
                 "WHERE Anno_Con ='" & g_intAñoActual & "' AND Niv_Cuenta <= 6 AND " & strWhere & "tradicional = 'S' AND Cod_Ter =''"
        Else
            strsql = "SELECT COD_CUE, NOM_CUE, NOM_CUE_NIIF, Sal_Corriente, cod_depende_niif, rec_mov " &
                  "FROM CONTABILIDAD " &
                  "WHERE Anno_Con ='" & g_intAñoActual & "' AND Niv_Cuenta <= 4 AND NIIF = 'S' AND Cod_Ter =''"
        End If
        dtsCueTemp = SqlS.f_dtDataTable(strsql, g_strConexion)
        ' The close box and both buttons stay disabled while rows are added, so the form cannot be
        ' closed or saved halfway through a fill.
        Me.ControlBox = False
        btnAceptar.Enabled = False
        btnCancelar.Enabled = False
        Application.DoEvents()
        ' Rows are appended to whatever the grid already holds, so callers clear the grid first,
        ' as btnbuscar does.
        For intFila = 0 To dtsCueTemp.Rows.Count - 1
            dgvEstadoChip.Rows.Add()
            With dgvEstadoChip.Rows(dgvEstadoChip.RowCount - 1)
                .Cells("COD_CUE").Value = dtsCueTemp.Rows(intFila).Item("COD_CUE")
                .Cells("NOM_CUE").Value = dtsCueTemp.Rows(intFila).Item("NOM_CUE")
                .Cells("NOM_CUE_NIIF").Value = dtsCueTemp.Rows(intFila).Item("NOM_CUE_NIIF")
                .Cells("cod_CUE_NIIF").Value = dtsCueTemp.Rows(intFila).Item("cod_CUE_NIIF")
                .Cells("cod_depende").Value = dtsCueTemp.Rows(intFila).Item("cod_depende_niif")
                ' The check box reflects Sal_Corriente: "S" gives checked, any other value gives
                ' unchecked.
                .Cells("chk").Value = IIf(dtsCueTemp.Rows(intFila).Item("Sal_Corriente") = "S", True, False)

                ' Higher levels get larger bold text: level 1 is 9 pt, level 2 is 8.5 pt and level
                ' 3 is 8 pt. Deeper levels keep the grid's default font, and accounts with rec_mov
                ' "S" are also shown in blue.
                If dtsCueTemp.Rows(intFila).Item("niv_cuenta") = 3 Then
                    .Cells("cod_cue").Style.Font = New Font(Font.FontFamily, 8, FontStyle.Bold)   'oscuro
                    .Cells("nom_cue").Style.Font = New Font(Font.FontFamily, 8, FontStyle.Bold)   'oscuro
                End If
                If dtsCueTemp.Rows(intFila).Item("niv_cuenta") = 2 Then
                    .Cells("cod_cue").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)   'oscuro
                    .Cells("nom_cue").Style.Font = New Font(Font.FontFamily, 8.5, FontStyle.Bold)   'oscuro
                End If
                If dtsCueTemp.Rows(intFila).Item("niv_cuenta") = 1 Then
                    .Cells("cod_cue").Style.Font = New Font(Font.FontFamily, 9, FontStyle.Bold)   'oscuro
                    .Cells("nom_cue").Style.Font = New Font(Font.FontFamily, 9, FontStyle.Bold)   'oscuro
                End If
                If dtsCueTemp.Rows(intFila).Item("rec_mov") = "S" Then
                    .Cells("cod_cue").Style.ForeColor = Color.Blue   'oscuro
                    .Cells("nom_cue").Style.ForeColor = Color.Blue   'oscuro
                End If
            End With
        Next
        Me.ControlBox = True
        btnAceptar.Enabled = True
        btnCancelar.Enabled = True
        Cursor.Current = Cursors.Arrow
        Exit Sub
' On any failure, the controls are enabled again and the error goes to pg.f_blnError. Rows added
' before the failure stay in the grid.
llenar_lnx:
        Me.ControlBox = True
        btnAceptar.Enabled = True
        btnCancelar.Enabled = True
        Dim strError As String = ""
        Call pg.f_blnError(strError)
    End Sub
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Dim intFila As Integer
        On Error GoTo grabar_lnx

        ' With an empty grid, nothing is saved and no transaction is opened.
        If dgvEstadoChip.RowCount = 0 Then
            MsgBox("No existen datos.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?.", vbYesNo + vbQuestion, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        ' Every UPDATE passes both cn and g_Tran, so the commit makes all rows permanent together,
        ' and the error path can roll them all back.
        g_Tran = cn.BeginTransaction
        Me.ControlBox = False
        btnAceptar.Enabled = False
        btnCancelar.Enabled = False
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        For intFila = 0 To dgvEstadoChip.Rows.Count - 1
            ' Rows are written only when rbtno is checked. In the other mode the loop writes
            ' nothing, yet the empty transaction is still committed and the form closes.
            If rbtno.Checked = True Then
                'Actualizar tabla contabilidad
                SqlS.f_intSQL("UPDATE CONTABILIDAD SET cod_cue_niif ='" & TextoSql(dgvEstadoChip("cod_cue_niif", intFila).Value) & "', " & "nom_cue_niif ='" & TextoSql(dgvEstadoChip("nom_cue_niif", intFila).Value) & "', " & "cod_depende_niif ='" & TextoSql(dgvEstadoChip("cod_depende", intFila).Value) & "' " & "WHERE Cod_Cue ='" & TextoSql(dgvEstadoChip("Cod_Cue", intFila).Value) & "' AND " & "tradicional = 'S' and " & "Anno_Con ='" & g_intAñoActual & "'", cn, g_Tran)

                SqlS.f_intSQL("UPDATE CONTABILIDAD SET cod_cue_niif ='" & TextoSql(dgvEstadoChip("cod_cue_niif", intFila).Value) & "', " & "nom_cue_niif ='" & TextoSql(dgvEstadoChip("nom_cue_niif", intFila).Value) & "', " & "cod_depende_niif ='" & TextoSql(dgvEstadoChip("cod_depende", intFila).Value) & "' " & "WHERE Cod_Cue = '" & TextoSql(dgvEstadoChip("Cod_Cue", intFila).Value) & "' AND " & "tradicional = 'S' and " & "Anno_Con ='" & g_intAñoActual & "'", cn, g_Tran)
            Else
            End If
        Next

        Me.ControlBox = True
        btnAceptar.Enabled = True
        btnCancelar.Enabled = True
        Cursor.Current = Cursors.Arrow
        g_Tran.Commit()
        Me.Close()
        Exit Sub
' The transaction is rolled back only when pg.f_blnError returns True. The form stays open, so the
' user can try again.
grabar_lnx:
        Me.ControlBox = True
        btnAceptar.Enabled = True
        btnCancelar.Enabled = True
        Dim strError As String = ""
        If pg.f_blnError(strError) = True Then
            Call SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub frmhomologacionniif_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form load even if an image resource fails to load.
        On Error Resume Next
        btnAceptar.Image = My.Resources.aceptar16
        btnCancelar.Image = My.Resources.cancelar16
        btnbuscar.Image = My.Resources.buscar24

        With dgvEstadoChip
            ' No columns are generated from data, so the grid keeps its designer columns, which
            ' are filled cell by cell by name.
            .AutoGenerateColumns = False
        End With
        On Error GoTo 0
    End Sub
    Private Sub frmhomologacionniif_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means each opening needs a new instance of the form.
        Me.Dispose()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub frmhomologacionniif_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loading runs after the form is visible, so the wait cursor and the disabled buttons can
        ' be seen during the query.
        LlenarCuentaChip()
    End Sub

    Private Sub rbtsi_CheckedChanged(sender As Object, e As EventArgs) Handles rbtsi.CheckedChanged

    End Sub

    Private Sub rbtno_CheckedChanged(sender As Object, e As EventArgs) Handles rbtno.CheckedChanged

    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        ' Clearing first keeps the refill from adding duplicate rows.
        dgvEstadoChip.Rows.Clear()
        LlenarCuentaChip()
    End Sub

    Private Sub dgvEstadoChip_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvEstadoChip.CellBeginEdit
        ' Recording the column here, before any key or end-edit event, lets those handlers tell
        ' which column is being edited.
        m_strCol = dgvEstadoChip.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvEstadoChip_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvEstadoChip.EditingControlShowing
        txtEnGrilla = TryCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub

    Private Sub dgvEstadoChip_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstadoChip.CellClick
        ' A click in the btnniif column opens the account selection form as a modal dialog, with
        ' the third-party option forced on and its other option disabled.
        If e.ColumnIndex = dgvEstadoChip.Columns("btnniif").Index Then
            'PARAMETRO (1) podra seleccionar en el formulario al que llamo 
            With frmSelCueContabilidad
                .rbtno.Enabled = False  '- Solo para Terceros
                .rbtsi.Checked = True  '-Con terceros 
                .g_strEnviar = "homologacion enviar"
                .ShowDialog()
            End With
        End If
    End Sub
    Private Sub dgvEstadoChip_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstadoChip.CellContentClick

    End Sub

    Private Sub dgvEstadoChip_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEstadoChip.CellEndEdit
        ' When a code is entered, it is looked up in contabilidad_niif for the current year. If it
        ' is not found, the code and name are cleared, while cod_depende keeps its previous value.
        ' If it is found, the name and parent code come from the first matching row.
        Dim dts As DataTable
        With dgvEstadoChip
            If m_strCol = "cod_cue_niif" Then
                'Validar que la cuenta sea auxiliar
                dts = SqlS.f_dtDataTable("SELECT * " &
                "FROM contabilidad_niif " &
                "WHERE cod_cue ='" & TextoSql(.Rows(e.RowIndex).Cells("cod_cue_niif").Value) & "' AND " &
                "anno_con ='" & g_intAñoActual & "' ", g_strConexion)
                If dts.Rows.Count = 0 Then
                    MsgBox("La Cuenta Contable no esta registrada como auxiliar.", MsgBoxStyle.Information, g_strApp)
                    .Rows(e.RowIndex).Cells("cod_cue_niif").Value = ""
                    .Rows(e.RowIndex).Cells("nom_cue_niif").Value = ""
                Else
                    .Rows(e.RowIndex).Cells("nom_cue_niif").Value = dts.Rows(0).Item("nom_cue")
                    .Rows(e.RowIndex).Cells("cod_depende").Value = dts.Rows(0).Item("cod_depende")
                End If
            End If
        End With
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
