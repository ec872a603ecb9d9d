''' <summary>
''' Lists the current year's accounts of level 4 or lower with an empty Cod_Ter, taken from the
''' traditional or the NIIF plan depending on rbtno, and shows each account's Sal_Corriente flag as
''' a check box. The grid is filled when the form is shown and again on search. Accept writes every
''' row's check state back inside one transaction, both to the exact account and to every code that
''' begins with it, and then closes the form. The radio state read at accept time picks which plan's
''' rows are updated.
''' </summary>
Public Class frmChipConfigiracionCuenta

    ''' <summary>
    ''' Turns the "chk" cell of row intFila into the "S"/"N" form stored in Sal_Corriente; an unset
    ''' cell does not equal True and yields "N".
    ''' </summary>
    Private Function EstadoCheck(ByVal intFila As Integer) As String

        If Me.dgvEstadoChip.Item("chk", intFila).Value = True Then
            EstadoCheck = "S"
        Else
            EstadoCheck = "N"
        End If

    End Function

    ''' <summary>
    ''' Appends rows without clearing the grid, so callers must clear it first when refilling.
    ''' </summary>
    Friend Sub LlenarCuentaChip()

        On Error GoTo L0

        Application.DoEvents()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim dtDatos As DataTable
        Dim intI As Integer
        Dim strSql As String

        ' rbtno checked selects rows flagged tradicional = 'S'; otherwise rows flagged NIIF = 'S'
        ' are used.
        If Me.rbtno.Checked = True Then
            strSql = "SELECT COD_CUE, NOM_CUE, NOM_CUE_NIIF, Sal_Corriente FROM CONTABILIDAD WHERE Anno_Con ='" & g_intAñoActual & "' AND Niv_Cuenta <= 4 AND tradicional = 'S' AND Cod_Ter =''"
        Else
            strSql = "SELECT COD_CUE, NOM_CUE, NOM_CUE_NIIF, Sal_Corriente FROM CONTABILIDAD WHERE Anno_Con ='" & g_intAñoActual & "' AND Niv_Cuenta <= 4 AND NIIF = 'S' AND Cod_Ter =''"

        End If
        dtDatos = SqlS.f_dtDataTable(strSql, g_strConexion)

        ' Closing and both buttons stay disabled while rows are added, so the user cannot save or
        ' close a half-filled grid.
        Me.ControlBox = False
        Me.btnAceptar.Enabled = False
        Me.btnCancelar.Enabled = False
        Application.DoEvents()

        For intI = 0 To dtDatos.Rows.Count - 1
            Me.dgvEstadoChip.Rows.Add()

            With Me.dgvEstadoChip.Rows(Me.dgvEstadoChip.RowCount - 1)
                .Cells("COD_CUE").Value = dtDatos.Rows(intI).Item("COD_CUE")
                .Cells("NOM_CUE").Value = dtDatos.Rows(intI).Item("NOM_CUE")
                .Cells("NOM_CUE_NIIF").Value = dtDatos.Rows(intI).Item("NOM_CUE_NIIF")
                ' Only an exact "S" ticks the box; any other value leaves it unticked.
                .Cells("chk").Value = IIf(dtDatos.Rows(intI).Item("Sal_Corriente") = "S", True, False)

            End With
        Next

        Me.ControlBox = True
        Me.btnAceptar.Enabled = True
        Me.btnCancelar.Enabled = True
        Cursor.Current = System.Windows.Forms.Cursors.Arrow
        Exit Sub
' The error path re-enables the controls so the form does not stay locked.
L0:
        Me.ControlBox = True
        Me.btnAceptar.Enabled = True
        Me.btnCancelar.Enabled = True

        Dim strError As String

        strError = ""
        pg.f_blnError(strError)

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        On Error GoTo L0

        Dim intI As Integer

        ' An empty grid has nothing to save, so no transaction is opened.
        If Me.dgvEstadoChip.RowCount = 0 Then
            MsgBox("No existen datos.", vbInformation, g_strApp)
            Exit Sub

        ElseIf MsgBox("Desea guardar los cambios realizados?.", vbInformation + vbYesNo, My.Application.Info.ProductName) = vbNo Then
            Exit Sub
        End If

        ' All updates share g_Tran, so they are either committed together or undone by
        ' DeshacerTransaccion in the handler.
        g_Tran = cn.BeginTransaction
        Me.ControlBox = False
        Me.btnAceptar.Enabled = False
        Me.btnCancelar.Enabled = False

        Application.DoEvents()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        For intI = 0 To Me.dgvEstadoChip.Rows.Count - 1

            If Me.rbtno.Checked = True Then
                ' Runs an exact update, then a prefix LIKE update. Ticking row "11", for example,
                ' sets "11", "1105", "110505" and so on to "S". When a later row matches an
                ' account already set, its value replaces the earlier one, so grid order decides
                ' the result. Replace doubles any apostrophe so the code stays inside the SQL
                ' literal.
                SqlS.f_intSQL("UPDATE CONTABILIDAD SET Sal_Corriente ='" & EstadoCheck(intI) & "' WHERE Cod_Cue ='" & Replace(Convert.ToString(Me.dgvEstadoChip.Item("Cod_Cue", intI).Value), "'", "''") & "' AND " _
                                   & "tradicional = 'S' and " _
                                   & "Anno_Con ='" & g_intAñoActual & "'", cn, g_Tran)

                SqlS.f_intSQL("UPDATE CONTABILIDAD SET Sal_Corriente ='" & EstadoCheck(intI) & "' WHERE Cod_Cue LIKE '" & Replace(Convert.ToString(Me.dgvEstadoChip.Item("Cod_Cue", intI).Value), "'", "''") & "%' AND " _
                                   & "tradicional = 'S' and " _
                                   & "Anno_Con ='" & g_intAñoActual & "'", cn, g_Tran)

            Else
                ' The same two updates, limited to NIIF accounts.
                SqlS.f_intSQL("UPDATE CONTABILIDAD SET Sal_Corriente ='" & EstadoCheck(intI) & "' WHERE Cod_Cue ='" & Replace(Convert.ToString(Me.dgvEstadoChip.Item("Cod_Cue", intI).Value), "'", "''") & "' AND " _
                                   & "niif = 'S' and " _
                                   & "Anno_Con ='" & g_intAñoActual & "'", cn, g_Tran)

                SqlS.f_intSQL("UPDATE CONTABILIDAD SET Sal_Corriente ='" & EstadoCheck(intI) & "' WHERE Cod_Cue LIKE '" & Replace(Convert.ToString(Me.dgvEstadoChip.Item("Cod_Cue", intI).Value), "'", "''") & "%' AND " _
                                   & "niif = 'S' and " _
                                   & "Anno_Con ='" & g_intAñoActual & "'", cn, g_Tran)
            End If

        Next

        Me.ControlBox = True
        Me.btnAceptar.Enabled = True
        Me.btnCancelar.Enabled = True

        Cursor.Current = System.Windows.Forms.Cursors.Arrow
        ' Commits only after every row has been written.
        g_Tran.Commit()
        Me.Close()

' The rollback runs only when pg.f_blnError returns True.
L0:
        If Err.Number <> 0 Then
            Me.ControlBox = True
            Me.btnAceptar.Enabled = True
            Me.btnCancelar.Enabled = True
        End If

        Dim strError As String

        strError = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub


    Private Sub frmChipConfigiracionCuenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles Me.Load
        ' Resume Next keeps a failed image assignment from stopping the load.
        On Error Resume Next

        Me.btnAceptar.Image = My.Resources.aceptar16
        Me.btnCancelar.Image = My.Resources.cancelar16
        Me.btnbuscar.Image = My.Resources.buscar24

        With Me.dgvEstadoChip
            ' The columns come from the designer and are filled by name, so automatic columns are
            ' turned off.
            .AutoGenerateColumns = False
        End With

        On Error GoTo 0

    End Sub
    Private Sub frmChipConfigiracionCuenta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filling on Shown means the form is already on screen while the query runs.
    ''' </summary>
    Private Sub frmChipConfigiracionCuenta_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.LlenarCuentaChip()
    End Sub

    Private Sub rbtsi_CheckedChanged(sender As Object, e As EventArgs) Handles rbtsi.CheckedChanged

    End Sub

    Private Sub rbtno_CheckedChanged(sender As Object, e As EventArgs) Handles rbtno.CheckedChanged

    End Sub

    Private Sub btnbuscar_Click(sender As Object, e As EventArgs) Handles btnbuscar.Click
        ' The grid is cleared first because LlenarCuentaChip only appends rows.
        Me.dgvEstadoChip.Rows.Clear()
        Me.LlenarCuentaChip()
    End Sub
End Class
