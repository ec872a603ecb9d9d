''' <summary>
''' Registers or edits a payroll settlement period for a section, with its date range and month. The
''' constructor fills the month and section combos. btnAceptar_Click validates the input, asks for
''' confirmation and calls Guardar_Periodo. Guardar_Periodo inserts or updates inside a transaction
''' held in the shared g_Tran, choosing by the global g_blnEditando. In edit mode the period key
''' comes from the current row of frmPeriodo's grid. In create mode, a section that already has an
''' open period cannot be chosen.
''' </summary>
Public Class frmPeriodoRegistro

    ''' <summary>
    ''' Each check that fails shows a message, focuses its control and exits, leaving the return
    ''' value at its default False. The IsDate checks must come before the CDate comparison.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If Not IsDate(mskFechaDesde.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido", MsgBoxStyle.Information, g_strApp)
            mskFechaDesde.Focus()
            Exit Function
        End If

        If Not IsDate(mskFechaHasta.Text) Then
            MsgBox("Debe ingresar un formato de fecha válido", MsgBoxStyle.Information, g_strApp)
            mskFechaHasta.Focus()
            Exit Function
        End If

        ' Equal start and end dates pass, since only a start strictly later than the end is
        ' rejected.
        If CDate(mskFechaDesde.Text) > CDate(mskFechaHasta.Text) Then
            MsgBox("La fecha desde no puede ser mayor que la fecha hasta", MsgBoxStyle.Information, g_strApp)
            mskFechaDesde.Focus()
            Exit Function
        End If

        If cboMes.Text = "" Then
            MsgBox("Debe seleccionar el mes correspondiente al periodo de liquidación", MsgBoxStyle.Information, g_strApp)
            cboMes.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function
    Private Sub Guardar_Periodo()
        Dim blnCommit As Boolean = True
        ' The transaction is kept in g_Tran so the error branch of btnAceptar_Click can roll it
        ' back.
        g_Tran = cn.BeginTransaction

        Select Case g_blnEditando
            Case False
                ' The new key is computed by f_strMaximoMas1 within the same transaction. Dates
                ' are stored as yyyyMMdd text, and the period starts open with per_cerrado 'N',
                ' which cboSeccion_SelectedIndexChanged looks for.
                SqlS.f_intSQL("INSERT INTO nom_periodo_liquidacion_pago " & _
                              "(ide_periodo, per_desde, per_hasta, mes_periodo, per_cerrado, ide_seccion) " & _
                              "VALUES ( '" & SqlS.f_strMaximoMas1("nom_periodo_liquidacion_pago", "ide_periodo", cn, g_Tran) & "','" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "','" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "','" & cboMes.Text & "','N','" & pg.ItemData(cboSeccion) & "')", cn, g_Tran)
            Case True
                ' The section is not changed when editing. frmPeriodo must have a current row in
                ' dgvPeriodo.
                SqlS.f_intSQL("UPDATE nom_periodo_liquidacion_pago " & _
                      "SET per_desde ='" & Format(CDate(mskFechaDesde.Text), "yyyyMMdd") & "', " & _
                      "per_hasta ='" & Format(CDate(mskFechaHasta.Text), "yyyyMMdd") & "', " & _
                      "mes_periodo ='" & cboMes.Text & "' " & _
                      "WHERE ide_periodo ='" & frmPeriodo.dgvPeriodo.Rows(frmPeriodo.dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value & "'", cn, g_Tran)
        End Select


        g_Tran.Commit()
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' An error raised while saving jumps to L0 and skips setting DialogResult.
        On Error GoTo L0

        Guardar_Periodo()

        Me.DialogResult = Windows.Forms.DialogResult.OK
' Execution also falls through to here after a successful save. The rollback runs only when
' pg.f_blnError returns True.
L0:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmPeriodoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPeriodoRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading button images are ignored so the form still opens.
        On Error Resume Next

        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        Call SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        If cboSeccion.SelectedIndex = -1 Then
            Exit Sub
        End If

        If g_blnEditando Then
            Exit Sub
        End If

        ' A matching row with per_cerrado 'N' means the section already has an open period.
        If SqlS.f_blnEncontrado("view_nom_seccion_periodo_pago", "per_cerrado ='N' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", "per_cerrado", g_strConexion) Then
            MsgBox("Existe un periodo de liquidación abierto para esta sección, por lo tanto no puede crearse uno nuevo", MsgBoxStyle.Information, g_strApp)
            cboSeccion.SelectedIndex = -1
            Exit Sub
        End If
    End Sub
End Class
