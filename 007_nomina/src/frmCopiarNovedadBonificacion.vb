' Copies every bonus novelty row of a closed pay period into an open pay period of the same
' payroll section. The constructor loads the sections. Picking a section refills both period
' lists, with closed periods as origin and open periods as destination. On accept, the input is
' checked and the user confirms. Guardar_Copiar_Bonificacion then refuses a destination that
' already has rows, inserts copies of the origin rows under g_Tran and commits. Combo items are
' ItemData pairs of display text and id, and the queries use the id.
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmCopiarNovedadBonificacion

    ''' <summary>
    ''' Sections are loaded in the constructor, so the section list is filled before the form is
    ''' shown, while the period lists wait for a section choice.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion_Nomina()
    End Sub

    Private Sub Llenar_Seccion_Nomina()

        On Error GoTo Err_Llenar_Seccion_Nomina

        Dim dtmCargar As DataTable
        Dim intI As Integer


        ' Only sections whose ide_clase_nomina equals 1 are listed, sorted by name; each item
        ' shows nom_seccion and carries ide_seccion.
        dtmCargar = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", g_strConexion)
        For intI = 0 To dtmCargar.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtmCargar.Rows(intI)("nom_seccion"), dtmCargar.Rows(intI)("ide_seccion")))
        Next

        Exit Sub
' Any error jumps here, and the list keeps whatever items were added before the failure.
Err_Llenar_Seccion_Nomina:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            'SI HAY ERRROR
        End If
    End Sub

    Private Sub Llenar_Periodo_Origen()

        On Error GoTo Err_Llenar_Periodos

        Dim intI As Integer
        Dim dtmCargar As DataTable

        ' With no section chosen nothing is queried, and the previous period list stays as it was.
        If cboSeccion.Text = "" Then Exit Sub


        ' Origin periods are those whose per_cerrado matches g.si, limited to the chosen section's
        ' id.
        dtmCargar = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='" & g.si & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
        ' The list is cleared before refilling so that switching sections does not mix periods
        ' from two sections.
        cboPeriodoOrigen.Items.Clear()
        For intI = 0 To dtmCargar.Rows.Count - 1
            ' Each item shows the period's start and end dates and carries ide_periodo, which
            ' Guardar_Copiar_Bonificacion reads back.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtmCargar.Rows(intI)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtmCargar.Rows(intI)("per_hasta"), "dd - MMM-yyyy"), dtmCargar.Rows(intI)("ide_periodo")))
        Next

        Exit Sub


Err_Llenar_Periodos:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            'SI HAY ERRROR
        End If
    End Sub

    Private Sub Llenar_Periodo_Destino()

        On Error GoTo Err_Llenar_Periodos

        Dim intI As Integer
        Dim dtmCargar As DataTable

        If cboSeccion.Text = "" Then Exit Sub


        ' Destination uses the same query with per_cerrado matching g.no, so a period appears in
        ' only one of the two lists.
        dtmCargar = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='" & g.no & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
        cboPeriodoDestino.Items.Clear()
        For intI = 0 To dtmCargar.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtmCargar.Rows(intI)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtmCargar.Rows(intI)("per_hasta"), "dd - MMM-yyyy"), dtmCargar.Rows(intI)("ide_periodo")))
        Next

        Exit Sub


Err_Llenar_Periodos:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            'SI HAY ERRROR
        End If
    End Sub

    Private Sub frmCopiarNovedadBonificacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources as soon as it closes.
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading images are ignored, so a missing resource leaves a button without
        ' an icon instead of stopping the load; On Error GoTo 0 then restores default error
        ' behaviour.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns False unless both period combos have text, and the first empty one gets the message
    ''' and the focus. The result defaults to False, so each Exit Function reports failure.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoOrigen.Focus()
            Exit Function
        ElseIf cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoDestino.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The handler is set only after confirmation, and it also catches errors raised inside
            ' Guardar_Copiar_Bonificacion, which has no handler of its own.
            On Error GoTo Err_btnAceptar_Click

            ' DialogResult is set only on True; a destination that already holds rows returns
            ' False.
            If Guardar_Copiar_Bonificacion() Then
                DialogResult = DialogResult.OK
            End If
            Exit Sub

' When the check returns True, DeshacerTransaccion is called on g_Tran, covering a failure partway
' through the inserts.
Err_btnAceptar_Click:
            Dim strError As String = ""
            If pg.f_blnError(strError) Then
                'SI HAY ERRROR
                DeshacerTransaccion(g_Tran)
            End If
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns True only after all copies are committed, and returns False when the destination
    ''' period already has any bonus novelty.
    ''' </summary>
    Private Function Guardar_Copiar_Bonificacion() As Boolean

        Dim dtmAuxilio As DataTable
        Dim intJ As Integer


        ' If the destination already has even one row, nothing is copied, so repeating the copy
        ' for the same destination does not double its rows.
        dtmAuxilio = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodoDestino) & "'", g_strConexion)
        If dtmAuxilio.Rows.Count > 0 Then
            MsgBox("Las novedades de bonificaciones ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        pg.dtCerrar(dtmAuxilio)

        ' The origin rows are read before the transaction starts. For example, three origin rows
        ' produce three inserts, each with the destination period id.
        dtmAuxilio = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodoOrigen) & "'", g_strConexion)

        ' Every insert runs under g_Tran, so they are committed together at Commit.
        g_Tran = cn.BeginTransaction
        For intJ = 0 To dtmAuxilio.Rows.Count - 1
            Using cmdInsertar As IDbCommand = cn.CreateCommand()
                cmdInsertar.Transaction = g_Tran
                cmdInsertar.CommandText = "INSERT INTO nom_novedad_bonificacion(ide_novedad_bonificacion, ide_bonificacion, ide_periodo, cod_tercero, can_bonificacion, val_novedad_bonificacion, " &
                           "cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, " &
                           "cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " &
                           "VALUES(@ide_novedad_bonificacion, @ide_bonificacion, @ide_periodo, @cod_tercero, @can_bonificacion, @val_novedad_bonificacion, " &
                           "@cod_cuenta_presupuesto, @nom_cuenta_presupuesto, @cod_cuenta_debito_causacion, @nom_cuenta_debito_causacion, " &
                           "@cod_cuenta_credito_causacion, @nom_cuenta_credito_causacion)"
                ' The key is requested inside the loop, with cn and g_Tran passed in, once for
                ' each inserted row.
                AgregarParametro(cmdInsertar, "@ide_novedad_bonificacion", CStr(f_strMaximoMas1("nom_novedad_bonificacion", "ide_novedad_bonificacion", cn, g_Tran)))
                AgregarParametro(cmdInsertar, "@ide_bonificacion", dtmAuxilio.Rows(intJ)("ide_bonificacion").ToString())
                ' Only the period changes; every other column is copied from the origin row.
                AgregarParametro(cmdInsertar, "@ide_periodo", CStr(pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)))
                AgregarParametro(cmdInsertar, "@cod_tercero", dtmAuxilio.Rows(intJ)("cod_tercero").ToString())
                AgregarParametro(cmdInsertar, "@can_bonificacion", dtmAuxilio.Rows(intJ)("can_bonificacion").ToString())
                ' Str formats with a period as the decimal separator whatever the culture and
                ' reserves a leading sign space, so 1500.5 becomes " 1500.5".
                AgregarParametro(cmdInsertar, "@val_novedad_bonificacion", Str(dtmAuxilio.Rows(intJ)("val_novedad_bonificacion")))
                AgregarParametro(cmdInsertar, "@cod_cuenta_presupuesto", dtmAuxilio.Rows(intJ)("cod_cuenta_presupuesto").ToString())
                AgregarParametro(cmdInsertar, "@nom_cuenta_presupuesto", dtmAuxilio.Rows(intJ)("nom_cuenta_presupuesto").ToString())
                AgregarParametro(cmdInsertar, "@cod_cuenta_debito_causacion", dtmAuxilio.Rows(intJ)("cod_cuenta_debito_causacion").ToString())
                AgregarParametro(cmdInsertar, "@nom_cuenta_debito_causacion", dtmAuxilio.Rows(intJ)("nom_cuenta_debito_causacion").ToString())
                AgregarParametro(cmdInsertar, "@cod_cuenta_credito_causacion", dtmAuxilio.Rows(intJ)("cod_cuenta_credito_causacion").ToString())
                AgregarParametro(cmdInsertar, "@nom_cuenta_credito_causacion", dtmAuxilio.Rows(intJ)("nom_cuenta_credito_causacion").ToString())
                cmdInsertar.ExecuteNonQuery()
            End Using
        Next
        g_Tran.Commit()

        pg.dtCerrar(dtmAuxilio)
        ' The form closes here, before btnAceptar_Click sets DialogResult.
        Close()

        Guardar_Copiar_Bonificacion = True

    End Function

    ''' <summary>
    ''' Every value is bound by name as a String, so columns of other types receive text.
    ''' </summary>
    Private Sub AgregarParametro(ByVal cmd As IDbCommand, ByVal strNombre As String, ByVal strValor As String)
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        prm.ParameterName = strNombre
        prm.Value = strValor
        cmd.Parameters.Add(prm)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Origin is filled before destination, and both use the newly selected section.
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub
End Class
