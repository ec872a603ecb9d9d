' Copies the discount novelty rows of a closed pay period into an open pay period of the same
' payroll section. The constructor loads the sections. Choosing a section reloads both period
' lists: origin shows closed periods and destination shows open ones. Accept validates the choices
' and asks for confirmation. It then refuses a destination that already has rows, and otherwise
' inserts the copies under the shared g_Tran transaction.
Imports System.Data
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects

Public Class frmCopiarNovedadDescuento

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Sections are loaded once here; the period lists stay empty until a section is selected.
        Call Llenar_Seccion_Nomina()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo fin
        Dim dtSeccion As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        For i As Integer = 0 To dtSeccion.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtSeccion.Rows(i)("nom_seccion"), dtSeccion.Rows(i)("ide_seccion")))
        Next i
' Execution also falls through to this label on success, so pg.f_blnError runs on every path.
fin:
        Dim strerror As String = ""
        pg.f_blnError(strerror)
    End Sub

    Private Sub Llenar_Periodo_Origen()
        On Error GoTo fin
        cboPeriodoOrigen.Items.Clear()
        ' With no section there is no ide_seccion to filter by, so the list is left cleared.
        If cboSeccion.Text = "" Then Exit Sub
        ' per_cerrado = 'S' limits the origin choices to closed periods; each item keeps
        ' ide_periodo as its data value.
        Dim dtPeriodo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
        For i As Integer = 0 To dtPeriodo.Rows.Count - 1
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtPeriodo.Rows(i)("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtPeriodo.Rows(i)("per_hasta"), "dd - MMM-yyyy"), dtPeriodo.Rows(i)("ide_periodo")))
        Next i
fin:
        Dim strerror As String = ""
        pg.f_blnError(strerror)
    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo fin
        cboPeriodoDestino.Items.Clear()
        If cboSeccion.Text = "" Then Exit Sub
        ' per_cerrado = 'N' limits the destination to periods still open, the opposite of the
        ' origin list.
        Dim dtPeriodo As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)
        For i As Integer = 0 To dtPeriodo.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtPeriodo.Rows(i)("per_desde"), "dd - MMM - yyyy") & "  -  " & Format(dtPeriodo.Rows(i)("per_hasta"), "dd - MMM - yyyy"), dtPeriodo.Rows(i)("ide_periodo")))
        Next i
fin:
        Dim strerror As String = ""
        pg.f_blnError(strerror)
    End Sub

    Private Sub frmCopiarNovedadDescuento_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on close, so an instance cannot be shown again after closing.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing image resources are ignored so the form still loads without button icons.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Each Exit Function leaves the default False, which stops btnAceptar_Click before saving.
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
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo manejador
        'valido que la informacion se grabe de manera exitosa
        If Guardar_Copiar_Descuento() Then DialogResult = Windows.Forms.DialogResult.OK
        Exit Sub
manejador:
        Dim strError As String = ""
        ' The rollback runs only when pg.f_blnError returns True; g_Tran is the same global
        ' transaction started in Guardar_Copiar_Descuento.
        If pg.f_blnError(strError) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Function f_strTexto(ByVal valor As Object) As String
        ' Single quotes are doubled so values can sit inside the quoted SQL literals; for example,
        ' O'Neil becomes O''Neil.
        f_strTexto = Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Function Guardar_Copiar_Descuento() As Boolean
        'Valido que periodo destino no tenga insertado previamente la novedad en descuento
        Dim dtNovedadExiste As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & f_strTexto(pg.ItemData(cboPeriodoDestino)) & "'", g_strConexion)
        ' This guard keeps one copy per destination period, and it runs before any transaction is
        ' opened. Returning here leaves the result False, so the dialog stays open.
        If dtNovedadExiste.Rows.Count > 0 Then
            MsgBox("Las novedades en descuentos ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        pg.dtCerrar(dtNovedadExiste)
        Dim dtNovedad As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & f_strTexto(pg.ItemData(cboPeriodoOrigen)) & "'", g_strConexion)
        ' All inserts share one transaction, so either every copied row is committed together or
        ' none is.
        g_Tran = cn.BeginTransaction
        For l As Integer = 0 To dtNovedad.Rows.Count - 1
            ' A new id is requested for each row with cn and g_Tran. The destination id replaces
            ' the origin ide_periodo, and the other columns are copied as they are. Str renders
            ' the amount with a period as decimal separator, whatever the regional settings.
            SqlS.f_intSQL("INSERT INTO nom_novedad_descuento(ide_novedad_descuento, ide_descuento, ide_periodo, cod_tercero, val_novedad_descuento, cod_cuenta_egreso, nom_cuenta_egreso, cod_depende) VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_descuento", "ide_novedad_descuento", cn, g_Tran) & "','" & f_strTexto(dtNovedad.Rows(l)("ide_descuento")) & "','" & f_strTexto(pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)) & "','" & f_strTexto(dtNovedad.Rows(l)("cod_tercero")) & "','" & Str(dtNovedad.Rows(l)("val_novedad_descuento")) & "','" & f_strTexto(dtNovedad.Rows(l)("cod_cuenta_egreso")) & "','" & f_strTexto(dtNovedad.Rows(l)("nom_cuenta_egreso")) & "','" & f_strTexto(dtNovedad.Rows(l)("cod_depende")) & "')", cn, g_Tran)
        Next l
        g_Tran.Commit()
        pg.dtCerrar(dtNovedad)
        ' The form is closed before returning True, so btnAceptar_Click sets DialogResult after
        ' Close has been called.
        Me.Close()
        Return True
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both period lists are rebuilt so that neither keeps periods from the previously chosen
        ' section.
        Call Llenar_Periodo_Origen()
        Call Llenar_Periodo_Destino()
    End Sub
End Class
