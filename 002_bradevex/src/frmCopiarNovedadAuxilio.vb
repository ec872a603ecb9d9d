' Copies the auxiliary/subsidy novelties of a closed pay period into an open period of the same
' payroll section. The constructor fills the section list. Choosing a section reloads two period
' lists: closed periods as the source and open periods as the target. On Accept, the form
' validates both selections and asks for confirmation. It then refuses if the target already has
' novelties, and otherwise inserts a copy of each source row inside the shared transaction g_Tran
' on cn, commits, and closes.
Imports bradevex.Variables
Imports bradevex.SqlS
Imports bradevex.pg

Public Class frmCopiarNovedadAuxilio

#Region "General"

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        Llenar_Seccion_Nomina()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region 'General

#Region "Metodos"

    ''' <summary>
    ''' Turns a field value into text for a quoted SQL literal by doubling single quotes, e.g.
    ''' O'Brien becomes O''Brien; Nothing and DBNull give an empty string.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return Replace(CStr(valor), "'", "''")
    End Function

    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo ControlError

        Dim dtsSeccion As DataTable

        ' Each item shows nom_seccion as its text and carries ide_seccion as its data, which the
        ' period queries later read back through pg.ItemData.
        dtsSeccion = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='1' ORDER BY nom_seccion", g_strConexion)
        For i = 0 To dtsSeccion.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtsSeccion.Rows(i).Item("nom_seccion"), dtsSeccion.Rows(i).Item("ide_seccion")))
        Next

' Execution also falls into this label when no error occurred, so f_blnError runs on every path
' that reaches the end of the method.
ControlError:
        Dim strMensaje As String = ""
        f_blnError(strMensaje)

    End Sub

    Private Sub Llenar_Periodo_Origen()

        On Error GoTo ControlError

        ' The list is left as it was when no section is chosen, because the clear below comes
        ' after this check.
        If cboSeccion.Text = "" Then Exit Sub

        cboPeriodoOrigen.Items.Clear()

        Dim dtsPeriodo As DataTable

        ' Only closed periods (per_cerrado = 'S') of the chosen section can be a source.
        dtsPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & f_strTextoSQL(pg.ItemData(cboSeccion)) & "'", g_strConexion)
        For i = 0 To dtsPeriodo.Rows.Count - 1
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtsPeriodo.Rows(i).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtsPeriodo.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), dtsPeriodo.Rows(i).Item("ide_periodo")))
        Next

ControlError:
        Dim strMensaje As String = ""
        f_blnError(strMensaje)

    End Sub

    Private Sub Llenar_Periodo_Destino()

        On Error GoTo ControlError

        If cboSeccion.Text = "" Then Exit Sub

        cboPeriodoDestino.Items.Clear()

        Dim dtsPeriodo As DataTable

        ' Only open periods (per_cerrado = 'N') of the chosen section can be a target.
        dtsPeriodo = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & f_strTextoSQL(pg.ItemData(cboSeccion)) & "'", g_strConexion)
        For i = 0 To dtsPeriodo.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtsPeriodo.Rows(i).Item("per_desde"), "dd - MMM - yyyy") & "  -  " & Format(dtsPeriodo.Rows(i).Item("per_hasta"), "dd - MMM - yyyy"), dtsPeriodo.Rows(i).Item("ide_periodo")))
        Next

ControlError:
        Dim strMensaje As String = ""
        f_blnError(strMensaje)

    End Sub

#End Region 'Metodos

#Region "Eventos"

    Private Sub frmCopiarNovedadAuxilio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form finish loading even if an icon resource can't be assigned.
        On Error Resume Next 'No se detiene cuando hay verdes

        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16

        On Error GoTo 0 'Se utiliza para reanudar el manejo normal de errores

    End Sub

    ''' <summary>
    ''' Exit Function leaves the Boolean at its default False, so each failed check returns False
    ''' after focusing the empty list.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoOrigen.Focus()
            Exit Function
        End If

        If cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodoDestino.Focus()
            Exit Function
        End If

        Return True 'si pasó todas las validaciones
    End Function

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Validation and confirmation run before the error trap is set, so declining or failing
        ' here never reaches the rollback below.
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo ControlError

        If Guardar_Copiar_Auxilio() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

ControlError:
        Dim strMensaje As String = ""
        ' The shared transaction is rolled back only when f_blnError returns True.
        If f_blnError(strMensaje) Then DeshacerTransaccion(g_Tran)

    End Sub

    Private Function Guardar_Copiar_Auxilio() As Boolean
        Dim dtsSQL1 As DataTable
        'verifica si ya se asignaron las novedades de auxilio
        dtsSQL1 = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & f_strTextoSQL(pg.ItemData(cboPeriodoDestino)) & "'", g_strConexion)
        ' A target that already has any novelty is rejected, which keeps a second copy from
        ' duplicating rows; the function then returns False.
        If dtsSQL1.Rows.Count > 0 Then
            MsgBox("Las novedades de auxilios o subsidios ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        dtCerrar(dtsSQL1)

        dtsSQL1 = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & f_strTextoSQL(pg.ItemData(cboPeriodoOrigen)) & "'", g_strConexion)

        ' The transaction starts only after both reads, so only the inserts are inside it.
        g_Tran = cn.BeginTransaction 'Inicio de transacción
        For i = 0 To dtsSQL1.Rows.Count - 1
            ' Each new id comes from f_strMaximoMas1 run on the same transaction, so ids taken
            ' earlier in this loop are counted. Str always writes a period as the decimal
            ' separator and puts a space before non-negative values.
            f_intSQL("INSERT INTO nom_novedad_auxilio(ide_novedad_auxilio, ide_auxilio, ide_periodo, cod_tercero, val_novedad_auxilio, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) " & _
                        "VALUES('" & f_strMaximoMas1("nom_novedad_auxilio", "ide_novedad_auxilio", cn, g_Tran) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("ide_auxilio")) & "','" & f_strTextoSQL(pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex)) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("cod_tercero")) & "','" & Str(dtsSQL1.Rows(i).Item("val_novedad_auxilio")) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("cod_cuenta_presupuesto")) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("nom_cuenta_presupuesto")) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("cod_cuenta_debito_causacion")) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("nom_cuenta_debito_causacion")) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("cod_cuenta_credito_causacion")) & "','" & f_strTextoSQL(dtsSQL1.Rows(i).Item("nom_cuenta_credito_causacion")) & "')", cn, g_Tran)
        Next

        g_Tran.Commit()

        dtCerrar(dtsSQL1)

        ' The form closes here, before the caller sets DialogResult to OK.
        Me.Close()
        Return True
    End Function

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both period lists depend on the section, so each change of section rebuilds them.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub

#End Region 'Eventos

End Class
