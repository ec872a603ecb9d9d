''' <summary>
''' A dialog that lists the current year's ledger accounts whose codes fall between '11' and
''' '112599999999', filtered by the tradicional flag when rbtno is checked and by the NIIF flag
''' otherwise. The user can narrow the list by code prefix or by part of the name. The constructor
''' loads the full list before Load runs, so rbtsi is disabled only after that first query.
''' Accepting opens the cheque or bank reconciliation dialog, but only when the selected row's
''' rec_mov is "S", and then the form closes in every case.
''' </summary>
Public Class frmSelCueConciliacion
    Friend g_strEnviar As String

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmSelCueConciliacion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Disabling rbtsi stops the user from choosing it, so later searches can only follow
        ' whichever flag branch the current radio state selects.
        If g_strnormaniif = "N" Then 'SI SE ESCOGIO NORMALIZADO 
            Me.rbtsi.Enabled = False

        End If
        On Error GoTo 0
    End Sub
    Private Sub CargarCuentas()
        On Error GoTo Err_Renamed
        Dim strSQL As String

        ' The codes are compared as strings, so BETWEEN works character by character: '1105' and
        ' '112505' pass, while '1', '12' and '1126' fall outside.
        If rbtno.Checked = True Then 'si es no 
            strSQL =
                "SELECT ANNO_CON, COD_CUE, NOM_CUE, nom_cue_niif, NAT_CUE, REC_MOV FROM CONTABILIDAD WHERE " _
                & "ANNO_CON =" & CStr(g_intAñoActual) & " AND tradicional = 'S' AND COD_CUE BETWEEN " _
                & "'11'  AND '112599999999' ORDER BY COD_CUE;"
        Else
            strSQL =
                "SELECT ANNO_CON, COD_CUE, NOM_CUE, nom_cue_niif, NAT_CUE, REC_MOV FROM CONTABILIDAD WHERE " _
                & "ANNO_CON =" & CStr(g_intAñoActual) & " AND NIIF = 'S' AND COD_CUE BETWEEN " _
                & "'11'  AND '112599999999' ORDER BY COD_CUE;"
        End If

        Cursor.Current = Cursors.WaitCursor
        With dgvCuenta
            ' DataMember "t" must match the table name passed to f_dsDataSet, or the grid binds to
            ' nothing.
            .DataSource = SqlS.f_dsDataSet(strSQL, "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With
        ' On an empty result btnAceptar is disabled, so btnAceptar_Click can't run against a grid
        ' with no current row.
        If dgvCuenta.RowCount <> 0 Then
            btnAceptar.Enabled = True
            dgvCuenta.Focus()
        Else
            btnAceptar.Enabled = False
            MsgBox("No se encontraron coincidencias.", MsgBoxStyle.Information, g_strApp)
        End If
        lblTotReg.Text = "Total Registros : " & CStr(dgvCuenta.RowCount)
        Exit Sub
        Err_Renamed:
        Dim msg As String = ""
        f_blnError(msg)
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        On Error GoTo Err_Renamed
        Dim strSQL As String

        ' The trailing space is needed because the appended WHERE clauses start without one. If
        ' neither search option is checked, no filter is added and the whole table is returned.
        strSQL = "SELECT * FROM contabilidad "

        If rbtOpcion_0.Checked Then
            ' Code search matches a prefix (LIKE 'x%'), while name search below matches anywhere
            ' in the name. In both, Replace doubles single quotes so the text stays inside the SQL
            ' literal.
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código.", MsgBoxStyle.Information, g_strApp)
                txtCodigo.Focus()
                Exit Sub
            End If
            If rbtno.Checked = True Then 'si es no 
                strSQL &=
                "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' AND anno_con =" & CStr(g_intAñoActual) _
                & " AND tradicional = 'S' AND cod_cue BETWEEN '11' AND '112599999999'"
            Else
                strSQL &=
                "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' AND anno_con =" & CStr(g_intAñoActual) _
                & " AND niif = 'S' AND cod_cue BETWEEN '11' AND '112599999999'"
            End If

        ElseIf rbtOpcion_1.Checked Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre de la cuenta.", MsgBoxStyle.Information, g_strApp)
                txtNombre.Focus()
                Exit Sub
            End If
            If rbtno.Checked = True Then 'si es no 
                ' Both sides are upper-cased, so "caja" finds "CAJA GENERAL".
                strSQL &= "WHERE UPPER(Nom_Cue) LIKE '%" _
                     & Replace(UCase(txtNombre.Text), "'", "''") & "%' AND anno_con =" & CStr(g_intAñoActual) & " AND tradicional = 'S' AND cod_cue BETWEEN '11' AND '112599999999'"
            Else


                strSQL &= "WHERE UPPER(Nom_Cue) LIKE '%" _
                      & Replace(UCase(txtNombre.Text), "'", "''") & "%' AND anno_con =" & CStr(g_intAñoActual) & " AND niif = 'S' AND cod_cue BETWEEN '11' AND '112599999999'"

            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        With dgvCuenta
            .DataSource = SqlS.f_dsDataSet(strSQL, "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With
        If dgvCuenta.RowCount <> 0 Then
            btnAceptar.Enabled = True
            dgvCuenta.Focus()
        Else
            btnAceptar.Enabled = False
            MsgBox("No se encontraron coincidencias.", MsgBoxStyle.Information, g_strApp)
        End If
        lblTotReg.Text = "Total Registros : " & CStr(dgvCuenta.RowCount)
        Exit Sub
        Err_Renamed:
        Dim msg As String = ""
        f_blnError(msg)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        On Error GoTo Err_Renamed

        ' This dialog closes after the reconciliation, which reads the chosen account from its dgvCuenta.
        With dgvCuenta
            ' The cheque flag is tested first, so it wins if both flags are set. A rec_mov other
            ' than "S" opens nothing, but the form still closes.
            If mdiContabilidad.blnConciliacionCheque Then
                If .Rows(.CurrentRow.Index).Cells("rec_mov").Value = "S" Then
                    frmChequesConciliacion.ShowDialog()
                End If
            ElseIf mdiContabilidad.blnConciliacionBanco Then
                If .Rows(.CurrentRow.Index).Cells("rec_mov").Value = "S" Then
                    frmConciliacionBanco.ShowDialog()
                End If
            End If
        End With
        Me.Close()
        Exit Sub

        Err_Renamed:
        Dim msg As String = ""
        f_blnError(msg)
    End Sub
    Private Sub ActivarObjetos()
        pg.ActDes(txtCodigo, rbtOpcion_0.Checked, txtCodigo, "Vacio", "Vacio")
        pg.ActDes(txtNombre, rbtOpcion_1.Checked, txtNombre, "Vacio", "Vacio")
    End Sub
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtOpcion_1.CheckedChanged, rbtOpcion_0.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub frmSelCueConciliacion_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        txtNombre.Focus()
    End Sub
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' This must precede CargarCuentas so the grid shows only its designer columns. Loading
        ' here, before Load, means the designer's initial radio state chooses the first query.
        dgvCuenta.AutoGenerateColumns = False
        CargarCuentas()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    Private Sub frmSelCueConciliacion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means each showing needs a new instance of the form.
        MyBase.Dispose()
    End Sub
End Class
