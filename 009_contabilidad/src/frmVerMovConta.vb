''' <summary>
''' Shows the accounting movements of the account selected in frmPlanContable's grid, within the
''' dates typed in frmRangos. When the form is shown, LlenarMovimientos queries
''' VIEW_CON_ENCABEZADO_DETALLE, matching cod_cue or cod_cue_niif as m_niif chooses, and copies each
''' row into dgvMovimiento while a progress bar advances. The close box is hidden during the load
''' and restored when it ends, when nothing is found, and when f_blnError reports an error.
''' </summary>
Public Class frmVerMovConta

    ''' <summary>
    ''' When True, the query filters on cod_cue_niif and the grid's account cells take the NIIF code
    ''' and name. Set it before the form is shown, because Shown starts the load.
    ''' </summary>
    Friend m_niif As Boolean = False

    Friend Sub LlenarMovimientos()
        On Error GoTo L0
        ControlBox = False
        ' Both the title and the query read frmPlanContable's current row, so that grid must have
        ' a current row when this runs.
        Text = "Movimiento Contable de --> " & frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value &
            " -- " & frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("nom_cue").Value
        Cursor.Current = Cursors.WaitCursor
        stbTotal.Text = "Realizando búsqueda..."
        Application.DoEvents()
        Dim dt As DataTable
        If m_niif = False Then
            ' Single quotes in the account code are doubled, and both range dates are sent as
            ' yyyyMMdd text.
            dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE " &
                "WHERE  cod_cue ='" & Replace(Convert.ToString(frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value), "'", "''") & "'" &
                " AND fec_enc BETWEEN  '" & Format(CDate(frmRangos.mskFecIni.Text), "yyyyMMdd") & "' AND '" & Format(CDate(frmRangos.mskFecFin.Text), "yyyyMMdd") & "' " &
                "ORDER BY ID_ENC, NUM_ENC, COD_TMC, FEC_ENC;", g_strConexion)
        Else
            dt = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE " &
                "WHERE  cod_cue_niif ='" & Replace(Convert.ToString(frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value), "'", "''") & "'" &
                " AND fec_enc BETWEEN  '" & Format(CDate(frmRangos.mskFecIni.Text), "yyyyMMdd") & "' AND '" & Format(CDate(frmRangos.mskFecFin.Text), "yyyyMMdd") & "' " &
                "ORDER BY ID_ENC, NUM_ENC, COD_TMC, FEC_ENC;", g_strConexion)
        End If
        If dt.Rows.Count = 0 Then
            stbTotal.Text = "No se encontraron movimientos contables"
            ControlBox = True
            Exit Sub
        End If
        stbTotal.Text = String.Empty
        pgb.Value = 0
        ' Progress runs from 0 to the last row index, so 120 rows give a maximum of 119, which the
        ' final pgb.Value = i reaches.
        pgb.Maximum = dt.Rows.Count - 1
        pgb.Visible = True

        For i As Integer = 0 To dt.Rows.Count - 1
            ' The UI is pumped only at these three row counts, not on every pass of the loop.
            If i = 50 Or i = 500 Or i = 1000 Then
                Application.DoEvents()
            End If
            dgvMovimiento.Rows.Add()
            Dim wRow As DataGridViewRow = dgvMovimiento.Rows(dgvMovimiento.RowCount - 1)
            wRow.Cells("fec_enc").Value = Format(dt.Rows(i)("fec_enc"), "dd/MM/yyyy")
            wRow.Cells("cod_tmc").Value = dt.Rows(i)("cod_tmc")
            wRow.Cells("num_enc").Value = dt.Rows(i)("num_enc")
            wRow.Cells("deb_det").Value = dt.Rows(i)("deb_det")
            wRow.Cells("cre_det").Value = dt.Rows(i)("cre_det")
            wRow.Cells("num_doc").Value = dt.Rows(i)("num_doc")
            wRow.Cells("des_enc").Value = dt.Rows(i)("des_enc")
            If m_niif = False Then
                wRow.Cells("cod_cue").Value = dt.Rows(i)("cod_cue")
                wRow.Cells("nom_cue").Value = dt.Rows(i)("nom_cue")
            Else
                wRow.Cells("cod_cue").Value = dt.Rows(i)("cod_cue_niif")
                wRow.Cells("nom_cue").Value = dt.Rows(i)("nom_cue_niif")
            End If
            wRow.Cells("nom_ter").Value = dt.Rows(i)("nom_ter")
            wRow.Cells("cod_ter").Value = dt.Rows(i)("cod_ter")
            wRow = Nothing
            pgb.Value = i
        Next
        pgb.Visible = False
        ControlBox = True
        stbTotal.Text = "Se encontraron " & FormatNumber(dgvMovimiento.RowCount, 0) & " movimientos contables"
        Cursor.Current = Cursors.Arrow
' Normal completion also falls through to this label, so the error check runs every time. Only
' when f_blnError returns True are the bar and close box reset here.
L0:
        Dim w_strMensaje As String = ""
        If pg.f_blnError(w_strMensaje) = True Then
            pgb.Visible = False
            ControlBox = True
        End If
    End Sub

    Private Sub frmVerMovConta_Load(sender As Object, e As EventArgs) Handles Me.Load
        With dgvMovimiento
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frmVerMovConta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmVerMovConta_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LlenarMovimientos()
    End Sub
End Class
