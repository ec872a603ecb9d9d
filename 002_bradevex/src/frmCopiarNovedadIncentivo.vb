' A dialog that copies incentive payroll novelties from a closed pay period to an open one within
' one incentive section. The constructor loads the sections. Picking a section refills the source
' list with closed periods and the destination list with open periods. Accept validates the
' choices, asks for confirmation, and then runs the copy. The copy stops if the destination
' already has novelties; otherwise it inserts every source row inside the shared g_Tran
' transaction. Errors on that path are sent to f_blnError, and g_Tran is rolled back when it
' reports one.
Imports System.Windows.Forms
Imports SySLite
Public Class frmCopiarNovedadIncentivo
    Public Sub New()
        MyBase.New() 'Llamada necesaria para el diseñador.
        InitializeComponent() 'Inicializa cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion_Nomina()
    End Sub

#Region "Llenar listas"
    ''' <summary>
    ''' Fills cboSeccion with the incentive-class sections, sorted by name. Each item shows
    ''' nom_seccion and carries ide_seccion. Control falls through to L0 after success as well as
    ''' after an error, so f_blnError is called either way.
    ''' </summary>
    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo L0
        Dim dtDatos As DataTable
        Dim i As Integer

        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & eClaseNomina.Incentivo & "' ORDER BY nom_seccion", g_strConexion)
        For i = 0 To dtDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDatos.Rows(i)("nom_seccion"), dtDatos.Rows(i)("ide_seccion")))
        Next
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Origen()
        On Error GoTo L0
        Dim dtDatos As DataTable
        Dim i As Integer
        cboPeriodoOrigen.Items.Clear()
        ' With no section chosen, the list is left empty and no query runs.
        If cboSeccion.Text = "" Then Exit Sub

        ' Only closed periods (per_cerrado = 'S') can be copied from.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & f_strSQL(ItemData(cboSeccion)) & "'", g_strConexion)
        For i = 0 To dtDatos.Rows.Count - 1
            ' Items display as "from  -  to", with both dates in "dd - MMM-yyyy" format, and carry
            ' ide_periodo as their value.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtDatos.Rows(i)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtDatos.Rows(i)("per_hasta"), "dd - MMM-yyyy"), dtDatos.Rows(i)("ide_periodo")))
        Next
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo L0
        Dim dtDatos As DataTable
        Dim i As Integer
        cboPeriodoDestino.Items.Clear()
        If cboSeccion.Text = "" Then Exit Sub

        ' Only open periods (per_cerrado = 'N') can receive the copy.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & f_strSQL(ItemData(cboSeccion)) & "'", g_strConexion)
        For i = 0 To dtDatos.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtDatos.Rows(i)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtDatos.Rows(i)("per_hasta"), "dd - MMM-yyyy"), dtDatos.Rows(i)("ide_periodo")))
        Next
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string. Doubling quotes lets the value sit
    ''' inside a quoted SQL literal, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Function f_strSQL(ByVal valor As Object) As String
        Return CStr(valor & "").Replace("'", "''")
    End Function
#End Region

#Region "Evento FormClosed"
    Private Sub frmCopiarNovedadIncentivo_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
#End Region

#Region "Evento Load"
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing button image is ignored rather than stopping the form from loading.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub
#End Region

#Region "Validaciones"
    ''' <summary>
    ''' Returns True only when both period lists have text. Otherwise it shows a message, focuses
    ''' the empty list and returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoOrigen.Focus()
        ElseIf cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoDestino.Focus()
        Else
            Return True
        End If
    End Function
#End Region

#Region "Guardar"
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The handler is set only after validation and confirmation, so a cancelled save never
        ' reaches the rollback.
        On Error GoTo L0
        If Guardar_Copiar_Incentivo() Then Me.DialogResult = System.Windows.Forms.DialogResult.OK
L0:
        Dim strError As String = ""
        ' Rolls back g_Tran only when f_blnError reports an error.
        If f_blnError(strError) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Function Guardar_Copiar_Incentivo() As Boolean
        Dim dtDatos As DataTable
        Dim i As Integer

        ' If the destination period already has any novelty, the copy stops and returns False, so
        ' rows are never duplicated.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & f_strSQL(ItemData(cboPeriodoDestino)) & "'", g_strConexion)
        If dtDatos.Rows.Count > 0 Then
            MsgBox("Las novedades de incentivos ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        dtCerrar(dtDatos)

        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & f_strSQL(ItemData(cboPeriodoOrigen)) & "'", g_strConexion)
        ' All inserts share g_Tran, so an exception part-way sends control to the caller's L0,
        ' which rolls back every row.
        g_Tran = cn.BeginTransaction
        For i = 0 To dtDatos.Rows.Count - 1
            ' Each row gets a new key from f_strMaximoMas1, which is passed the same transaction,
            ' and its ide_periodo is replaced by the destination. Str writes the amount with a
            ' period decimal separator whatever the culture, for example 1500.5 becomes " 1500.5".
            SqlS.f_intSQL("INSERT INTO nom_novedad_incentivo(ide_novedad_incentivo, ide_incentivo, ide_periodo, cod_tercero, can_incentivo, val_novedad_incentivo, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_incentivo", "ide_novedad_incentivo", cn, g_Tran) & "','" & f_strSQL(dtDatos.Rows(i)("ide_incentivo")) & "','" & f_strSQL(ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)) & "','" & f_strSQL(dtDatos.Rows(i)("cod_tercero")) & "','" & f_strSQL(dtDatos.Rows(i)("can_incentivo")) & "','" & Str(dtDatos.Rows(i)("val_novedad_incentivo")) & "','" & f_strSQL(dtDatos.Rows(i)("cod_cuenta_presupuesto")) & "','" & f_strSQL(dtDatos.Rows(i)("nom_cuenta_presupuesto")) & "','" & f_strSQL(dtDatos.Rows(i)("cod_cuenta_debito_causacion")) & "','" & f_strSQL(dtDatos.Rows(i)("nom_cuenta_debito_causacion")) & "','" & f_strSQL(dtDatos.Rows(i)("cod_cuenta_credito_causacion")) & "','" & f_strSQL(dtDatos.Rows(i)("nom_cuenta_credito_causacion")) & "')", cn, g_Tran)
        Next
        ' If the source period has no rows, the commit saves nothing and the method still returns
        ' True.
        g_Tran.Commit()
        dtCerrar(dtDatos)
        Me.Close()
        Return True
    End Function
#End Region

#Region "Evento Click del botón Cancelar"
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
#End Region

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both period lists depend on the section, so both are rebuilt on every change.
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub

End Class
