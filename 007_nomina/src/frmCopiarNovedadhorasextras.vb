' Copies bonus novelty rows (nom_novedad_bonificacion) from one closed pay period to one open pay
' period of the same payroll section. The constructor fills the section list; picking a section
' refills both period lists, and Accept validates, confirms and then copies. Nothing is written if
' the destination period already has rows, and the inserts share the transaction in g_Tran, which
' the Accept handler rolls back when an error is reported.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmCopiarNovedadhorasextras
#Region "CODIGO GLOBAL"

#End Region

#Region "METODOS PERSONALIZADOS"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion_Nomina()
    End Sub

    ''' <summary>
    ''' Loads the sections whose ide_clase_nomina is 1, sorted by name, with ide_seccion kept as
    ''' each item's value.
    ''' </summary>
    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo error_seccion

        Dim dt As DataTable
        Dim intNumFilas As Integer
        Dim i As Integer

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", g_strConexion)


        ' With no rows this is -1, so the loop below runs zero times.
        intNumFilas = dt.Rows.Count - 1
        For i = 0 To intNumFilas
            Me.cboSeccion.Items.Add(New ItemData(dt.Rows(i).Item("nom_seccion"), dt.Rows(i).Item("ide_seccion")))
        Next

error_seccion:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Lists only closed periods (per_cerrado 'S') of the chosen section as copy sources, each
    ''' shown as its start and end dates joined by " - " and keyed by ide_periodo.
    ''' </summary>
    Private Sub Llenar_Periodo_Origen()
        On Error GoTo error_llenar_origen

        Dim dt As DataTable
        Dim intNumFilas As Integer
        Dim i As Integer

        ' With no section there is nothing to filter by, so the list is left as it was.
        If Me.cboSeccion.Text = "" Then
            Exit Sub
        End If

        ' Cleared so that changing section replaces the items instead of adding to them.
        Me.cboPeriodoOrigen.Items.Clear()

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " _
                                   & "WHERE per_cerrado ='S' AND ide_seccion ='" & Replace(Me.cboSeccion.ItemData, "'", "''") & "'" _
                                   , g_strConexion)




        intNumFilas = dt.Rows.Count - 1
        For i = 0 To intNumFilas
            Me.cboPeriodoOrigen.Items.Add(New ItemData(Format(dt.Rows(i).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dt.Rows(i).Item("per_hasta"), "dd - MMM-yyyy"), dt.Rows(i).Item("ide_periodo")))
        Next
error_llenar_origen:
        f_blnError()
    End Sub


    ''' <summary>
    ''' Same as the origin list but with open periods (per_cerrado 'N'), which are the only ones
    ''' that can receive copies.
    ''' </summary>
    Private Sub Llenar_Periodo_Destino()
        On Error GoTo error_llenar_origen

        Dim dt As DataTable
        Dim intNumFilas As Integer
        Dim i As Integer

        If Me.cboSeccion.Text = "" Then
            Exit Sub
        End If

        Me.cboPeriodoDestino.Items.Clear()

        dt = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " _
                                   & "WHERE per_cerrado ='N' AND ide_seccion ='" & Replace(Me.cboSeccion.ItemData, "'", "''") & "'" _
                                   , g_strConexion)




        intNumFilas = dt.Rows.Count - 1
        For i = 0 To intNumFilas
            Me.cboPeriodoDestino.Items.Add(New ItemData(Format(dt.Rows(i).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dt.Rows(i).Item("per_hasta"), "dd - MMM-yyyy"), dt.Rows(i).Item("ide_periodo")))
        Next
error_llenar_origen:
        f_blnError()
    End Sub

#End Region

#Region "EVENTOS DEL FORMULARIO"
    Private Sub frmCopiarNovedadhorasextras_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Frees the form as soon as it closes, so it cannot be shown again afterwards.
        Call Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing button image is ignored so the form still loads.
        On Error Resume Next

        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0
    End Sub
#End Region

#Region "METODOS GENERADOS"
    ''' <summary>
    ''' Returns False unless both periods are chosen, and moves focus to the first empty one.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Me.cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", vbInformation, g_strApp)
            Me.cboPeriodoOrigen.Focus()
        ElseIf Me.cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", vbInformation, g_strApp)
            Me.cboPeriodoDestino.Focus()
        Else
            f_blnDatosCorrectos = True
        End If

    End Function
#End Region

#Region "BOTONES"
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", vbYesNo + vbQuestion, g_strApp) = vbNo Then
                Exit Sub
            End If

            ' Set only after the user confirms; errors raised inside the copy, including from the
            ' SQL calls, jump to error_aceptar.
            On Error GoTo error_aceptar

            If Guardar_Copiar_Bonificacion() Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

            Exit Sub

error_aceptar:

            ' Rolls back the copy transaction only when f_blnError returns True.
            If f_blnError() Then
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after every row is committed; every early exit leaves the default False,
    ''' so the caller does not set DialogResult.
    ''' </summary>
    Private Function Guardar_Copiar_Bonificacion() As Boolean
        Dim strDatos As DataTable
        Dim i As Integer

        strDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & Replace(Me.cboPeriodoDestino.ItemData, "'", "''") & "'", g_strConexion)

        ' Any existing row in the destination blocks the whole copy, so running the copy twice
        ' cannot duplicate novelties.
        If strDatos.Rows.Count > 0 Then
            MsgBox("Las novedades de bonificaciones ya fueron asignados a este periodo.", vbInformation, g_strApp)
            Exit Function
        Else
            Call dtCerrar(strDatos)
        End If

        strDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & Replace(Me.cboPeriodoOrigen.ItemData, "'", "''") & "'", g_strConexion)

        ' Begun only after the checks, so a blocked copy opens no transaction.
        g_Tran = cn.BeginTransaction
        For i = 0 To (strDatos.Rows.Count - 1)
            ' Each origin row becomes a new row whose key comes from f_strMaximoMas1, which is
            ' read through cn and g_Tran inside the open transaction. The period is switched to
            ' the destination, and the other columns are copied with single quotes doubled. For
            ' example, three origin rows give three inserts. Str writes the value with a period as
            ' decimal separator and a leading space for non-negative numbers.
            SqlS.f_intSQL("INSERT INTO nom_novedad_bonificacion(ide_novedad_bonificacion, ide_bonificacion, ide_periodo, cod_tercero, can_bonificacion, val_novedad_bonificacion, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) VALUES(" _
                     & "'" & SqlS.f_strMaximoMas1("nom_novedad_bonificacion", "ide_novedad_bonificacion", cn, g_Tran) & "','" _
                    & strDatos.Rows(i).Item("ide_bonificacion") & "','" _
                    & Replace(cboPeriodoDestino.ItemData(cboPeriodoDestino.SelectedIndex), "'", "''") & "','" _
                    & Replace(strDatos.Rows(i).Item("cod_tercero") & "", "'", "''") & "','" _
                            & strDatos.Rows(i).Item("can_bonificacion") & "','" _
                            & Str(strDatos.Rows(i).Item("val_novedad_bonificacion")) & "','" _
                            & Replace(strDatos.Rows(i).Item("cod_cuenta_presupuesto") & "", "'", "''") & "','" _
                            & Replace(strDatos.Rows(i).Item("nom_cuenta_presupuesto") & "", "'", "''") & "','" _
                            & Replace(strDatos.Rows(i).Item("cod_cuenta_debito_causacion") & "", "'", "''") & "','" _
                            & Replace(strDatos.Rows(i).Item("nom_cuenta_debito_causacion") & "", "'", "''") & "','" _
                            & Replace(strDatos.Rows(i).Item("cod_cuenta_credito_causacion") & "", "'", "''") & "','" _
                            & Replace(strDatos.Rows(i).Item("nom_cuenta_credito_causacion") & "", "'", "''") & "')", cn, g_Tran)


        Next
        ' Commits all inserts together, which happens only when no row failed.
        g_Tran.Commit()

        Call dtCerrar(strDatos)

        ' The form closes before True is returned, and the caller then sets DialogResult to OK.
        Me.Close()

        Return True

    End Function

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Both lists depend on the section, so both are refreshed together.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Call Llenar_Periodo_Origen()
        Call Llenar_Periodo_Destino()
    End Sub

End Class
