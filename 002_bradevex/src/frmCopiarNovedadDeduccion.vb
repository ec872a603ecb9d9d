' Copies the deduction entries of a closed pay period into an open pay period of the same payroll
' section. The constructor loads the sections, and choosing a section fills the origin list
' (closed periods) and the destination list (open periods). Accept validates the two choices and
' asks for confirmation, then Guardar_Copiar_Deduccion inserts the copies. The inserts run inside
' the shared transaction g_Tran on cn, which btnAceptar_Click rolls back through
' DeshacerTransaccion when f_blnError reports an error.
Imports System.Data

Public Class frmCopiarNovedadDeduccion

    Public Sub New()

        ' Llamada necesaria para el diseñador. Debe ir al inicio.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Llenar_Seccion_Nomina()

    End Sub
    Private Function f_strTextoSQL(ByVal valor As Object) As String

        ' Doubles single quotes so the value can sit inside a quoted SQL literal, for example
        ' O'Neil becomes O''Neil; concatenating with "" turns Nothing into an empty string.
        Return Replace(CStr(valor & ""), "'", "''")

    End Function
    Private Sub Llenar_Seccion_Nomina()

        On Error GoTo Err_

        ' Loads only sections of payroll class 1, sorted by name; each item shows nom_seccion and
        ' carries ide_seccion.
        Dim dtClase_Nomina As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", g_strConexion)

        For i = 0 To dtClase_Nomina.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtClase_Nomina.Rows(i)("nom_seccion"), dtClase_Nomina.Rows(i)("ide_seccion")))
        Next

' Normal completion also falls through to this label, so f_blnError is called on both paths.
Err_:
        If f_blnError("") Then
        End If

    End Sub
    Private Sub Llenar_Periodo_Origen()

        On Error GoTo Err_

        ' Clearing first stops a section change from leaving periods of the previous section; with
        ' no section the list stays empty.
        cboPeriodoOrigen.Items.Clear()

        If cboSeccion.Text = "" Then
            Exit Sub

        End If

        ' Only closed periods (per_cerrado = 'S') of the chosen section can be sources.
        Dim dtNomina As DataTable = _
            f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " & _
                          "WHERE per_cerrado ='S' AND " & _
                          "ide_seccion ='" & f_strTextoSQL(ItemData(cboSeccion)) & "'", g_strConexion)

        For i = 0 To dtNomina.Rows.Count - 1

            ' The text shown is the from and to dates, while the item keeps ide_periodo for the
            ' queries that follow.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtNomina.Rows(i)("per_desde"), "dd - MMM-yyyy") & "  -  " & _
                                             Format(dtNomina.Rows(i)("per_hasta"), "dd - MMM-yyyy"), dtNomina.Rows(i)("ide_periodo")))

        Next

Err_:
        If f_blnError("") Then
        End If

    End Sub
    Private Sub Llenar_Periodo_Destino()

        On Error GoTo Err_

        cboPeriodoDestino.Items.Clear()

        If cboSeccion.Text = "" Then
            Exit Sub

        End If

        ' Only open periods (per_cerrado = 'N') can be destinations, so entries are never copied
        ' into a closed period.
        Dim dtNomina As DataTable = _
            f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " & _
                          "WHERE per_cerrado ='N' AND " & _
                          "ide_seccion ='" & f_strTextoSQL(ItemData(cboSeccion)) & "'", g_strConexion)

        For i = 0 To dtNomina.Rows.Count - 1

            cboPeriodoDestino.Items.Add(New ItemData(Format(dtNomina.Rows(i)("per_desde"), "dd - MMM - yyyy") & "  -  " & _
                                                     Format(dtNomina.Rows(i)("per_hasta"), "dd - MMM - yyyy"), dtNomina.Rows(i)("ide_periodo")))

        Next

Err_:
        If f_blnError("") Then
        End If

    End Sub

    Private Sub frmCopiarNovedadDeduccion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose()

    End Sub
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Failing to load the button images is ignored, and On Error GoTo 0 restores normal error
        ' raising afterwards.
        On Error Resume Next

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns False, the default, when either period is empty; the origin is checked first and
    ''' focus moves to the missing list.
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

        Return True

    End Function
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then
            Exit Sub

        End If
        ' Validation and confirmation run before the error handler is armed, so leaving here never
        ' reaches the rollback.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub

        End If

        On Error GoTo Err_

        ' The dialog result becomes OK only when the copy returns True, not when the destination
        ' already had entries.
        If Guardar_Copiar_Deduccion() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

Err_:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub
    Private Function Guardar_Copiar_Deduccion() As Boolean

        ' Guards against a second copy: if the destination period already has any deduction entry,
        ' nothing is inserted and the function returns False.
        Dim dtNovedadDeduccion As DataTable = f_dtDataTable("SELECT * FROM nom_novedad_deduccion " & _
                                                            "WHERE ide_periodo ='" & f_strTextoSQL(ItemData(cboPeriodoDestino)) & "'", g_strConexion)
        If dtNovedadDeduccion.Rows.Count > 0 Then
            MsgBox("Las novedades en deducciones ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function

        End If

        dtCerrar(dtNovedadDeduccion)

        dtNovedadDeduccion = f_dtDataTable("SELECT * FROM nom_novedad_deduccion " & _
                                           "WHERE ide_periodo ='" & f_strTextoSQL(ItemData(cboPeriodoOrigen)) & "'", g_strConexion)

        ' All inserts share one transaction, so an error before Commit leaves none of the copies
        ' to be rolled back.
        g_Tran = cn.BeginTransaction

        For i = 0 To dtNovedadDeduccion.Rows.Count - 1

            ' Each row gets a new id from f_strMaximoMas1, computed inside the transaction, and
            ' the destination period replaces the origin one. Str always writes a period as the
            ' decimal sign, so 1500.5 becomes " 1500.5" whatever the regional settings are.
            f_intSQL("INSERT INTO nom_novedad_deduccion(ide_novedad_deduccion, " & _
                                                        "ide_deduccion, ide_periodo, cod_tercero, " & _
                                                        "val_novedad_deduccion, cod_cuenta_egreso, nom_cuenta_egreso) " & _
                     "VALUES('" & f_strMaximoMas1("nom_novedad_deduccion", "ide_novedad_deduccion", cn, g_Tran) & "','" & _
                                f_strTextoSQL(dtNovedadDeduccion.Rows(i)("ide_deduccion")) & "','" & _
                                f_strTextoSQL(ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)) & "','" & _
                                f_strTextoSQL(dtNovedadDeduccion.Rows(i)("cod_tercero")) & "','" & _
                                Str(dtNovedadDeduccion.Rows(i)("val_novedad_deduccion")) & "','" & _
                                f_strTextoSQL(dtNovedadDeduccion.Rows(i)("cod_cuenta_egreso")) & "','" & _
                                f_strTextoSQL(dtNovedadDeduccion.Rows(i)("nom_cuenta_egreso")) & "')", cn, g_Tran)
        Next

        ' An origin with no entries still commits an empty transaction and returns True.
        g_Tran.Commit()

        dtCerrar(dtNovedadDeduccion) : Me.Close()

        Return True

    End Function
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Both period lists depend on the section, so each change of section refills them.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()

    End Sub
End Class
