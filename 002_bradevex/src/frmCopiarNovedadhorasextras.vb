' Copies the overtime entries of a closed pay period into an open pay period of the same payroll
' section. The constructor fills the section combo with the sections of the principal payroll
' class. Choosing a section refills the source combo with closed periods (per_cerrado 'S') and the
' destination combo with open ones ('N'). Accepting checks both choices and asks for confirmation,
' then gives up if the destination already has entries. Otherwise it inserts one copy of each
' source row inside a single transaction on cn. On error that transaction, g_Tran, is handed to
' SqlS.DeshacerTransaccion.
Imports SySObjects

Public Class frmCopiarNovedadhorasextras

    Public Sub New()
        InitializeComponent()
        Llenar_Seccion_Nomina()
    End Sub
    ''' <summary>
    ''' Each ItemData pairs the visible section name with its ide_seccion, which the period queries
    ''' later read back through cboSeccion.ItemData.
    ''' </summary>
    Private Sub Llenar_Seccion_Nomina()
        On Error GoTo ControlError
        Dim dtDatos As DataTable
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & ENUM_NOMINA_CLASE.PRINCIPAL & "' ORDER BY nom_seccion", g_strConexion)

        For lngIndex As Integer = 0 To dtDatos.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtDatos.Rows(lngIndex).Item("nom_seccion"), dtDatos.Rows(lngIndex).Item("ide_seccion")))
        Next
' Reached both by an error jump and by falling through after a normal fill, so pg.f_blnError is
' always consulted.
ControlError:
        Select Case pg.f_blnError()
            Case True

        End Select
    End Sub

    Private Sub Llenar_Periodo_Origen()
        On Error GoTo ControlError
        ' With no section chosen the period combo keeps whatever it held.
        If cboSeccion.Text = "" Then Exit Sub
        Dim dtDatos As DataTable
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)

        ' Clearing first keeps periods of a previously chosen section from mixing in; each entry
        ' shows "from  -  to" and carries ide_periodo.
        cboPeriodoOrigen.Items.Clear()
        For lngIndex As Integer = 0 To dtDatos.Rows.Count - 1
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtDatos.Rows(lngIndex).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtDatos.Rows(lngIndex).Item("per_hasta"), "dd - MMM-yyyy"), dtDatos.Rows(lngIndex).Item("ide_periodo")))
        Next
ControlError:
        Select Case pg.f_blnError()
            Case True

        End Select
    End Sub

    Private Sub Llenar_Periodo_Destino()
        On Error GoTo ControlError
        If cboSeccion.Text = "" Then Exit Sub
        Dim dtDatos As DataTable
        ' Only open periods are offered as targets, so a copy can never land in a closed period.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & cboSeccion.ItemData & "'", g_strConexion)

        cboPeriodoDestino.Items.Clear()
        For lngIndex As Integer = 0 To dtDatos.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtDatos.Rows(lngIndex).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtDatos.Rows(lngIndex).Item("per_hasta"), "dd - MMM-yyyy"), dtDatos.Rows(lngIndex).Item("ide_periodo")))
        Next
ControlError:
        Select Case pg.f_blnError()
            Case True

        End Select
    End Sub
    Private Sub frmCopiarNovedadhorasextras_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns False, its default, when either period combo is empty, after telling the user and
    ''' focusing that combo.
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

        f_blnDatosCorrectos = True
    End Function
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' Answering No leaves the database untouched.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo ControlError
        ' DialogResult becomes OK only on True; a destination that already has entries makes the
        ' function return False and the form stays open.
        If Guardar_Copiar_Bonificacion() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
ControlError:
        Select Case pg.f_blnError()
            Case True
                SqlS.DeshacerTransaccion(g_Tran)
        End Select
    End Sub

    Private Function Guardar_Copiar_Bonificacion() As Boolean
        Dim dtDatos As DataTable

        ' Duplicate guard: a single existing row in the destination period stops the whole copy,
        ' so this form never fills a period twice.
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & cboPeriodoDestino.ItemData & "'", g_strConexion)

        If dtDatos.Rows.Count > 0 Then
            MsgBox("Las novedades de bonificaciones ya fueron asignados a este periodo.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        pg.dtCerrar(dtDatos)
        ''CONSULTO LAS HORAS EXTRAS DEL PERIODO ORIGEN
        dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & cboPeriodoOrigen.ItemData & "'", g_strConexion)
        ' The transaction starts only after both reads, and every insert joins it so that one
        ' Commit stores them together.
        g_Tran = cn.BeginTransaction

        For lngIndex As Integer = 0 To dtDatos.Rows.Count - 1
            Dim cmdInsertar As System.Data.IDbCommand = cn.CreateCommand()
            cmdInsertar.Transaction = g_Tran
            cmdInsertar.CommandText = "INSERT INTO nom_novedad_horasextras(ide_novedad_horasextras, ide_horasextras, ide_periodo, cod_tercero, can_horasextras, val_novedad_horasextras, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion) VALUES(@ide_novedad_horasextras, @ide_horasextras, @ide_periodo, @cod_tercero, @can_horasextras, @val_novedad_horasextras, @cod_cuenta_presupuesto, @nom_cuenta_presupuesto, @cod_cuenta_debito_causacion, @nom_cuenta_debito_causacion, @cod_cuenta_credito_causacion, @nom_cuenta_credito_causacion)"
            ' A new key is requested for every row, passing cn and g_Tran so the request runs
            ' inside the same open transaction.
            AgregarParametro(cmdInsertar, "@ide_novedad_horasextras", SqlS.f_strMaximoMas1("nom_novedad_horasextras", "ide_novedad_horasextras", cn, g_Tran))
            AgregarParametro(cmdInsertar, "@ide_horasextras", dtDatos.Rows(lngIndex).Item("ide_horasextras"))
            ' Only the period changes; every other column is copied unchanged from the source row.
            AgregarParametro(cmdInsertar, "@ide_periodo", cboPeriodoDestino.ItemData(cboPeriodoDestino.SelectedIndex))
            AgregarParametro(cmdInsertar, "@cod_tercero", dtDatos.Rows(lngIndex).Item("cod_tercero"))
            AgregarParametro(cmdInsertar, "@can_horasextras", dtDatos.Rows(lngIndex).Item("can_horasextras"))
            ' Str formats the number independently of the current culture, with '.' as decimal
            ' separator and a leading space for non-negative values, e.g. 1500.5 becomes "
            ' 1500.5".
            AgregarParametro(cmdInsertar, "@val_novedad_horasextras", Str(dtDatos.Rows(lngIndex).Item("val_novedad_horasextras")))
            AgregarParametro(cmdInsertar, "@cod_cuenta_presupuesto", dtDatos.Rows(lngIndex).Item("cod_cuenta_presupuesto"))
            AgregarParametro(cmdInsertar, "@nom_cuenta_presupuesto", dtDatos.Rows(lngIndex).Item("nom_cuenta_presupuesto"))
            AgregarParametro(cmdInsertar, "@cod_cuenta_debito_causacion", dtDatos.Rows(lngIndex).Item("cod_cuenta_debito_causacion"))
            AgregarParametro(cmdInsertar, "@nom_cuenta_debito_causacion", dtDatos.Rows(lngIndex).Item("nom_cuenta_debito_causacion"))
            AgregarParametro(cmdInsertar, "@cod_cuenta_credito_causacion", dtDatos.Rows(lngIndex).Item("cod_cuenta_credito_causacion"))
            AgregarParametro(cmdInsertar, "@nom_cuenta_credito_causacion", dtDatos.Rows(lngIndex).Item("nom_cuenta_credito_causacion"))
            cmdInsertar.ExecuteNonQuery()
            cmdInsertar.Dispose()
        Next
        g_Tran.Commit()
        pg.dtCerrar(dtDatos)

        ' The form closes itself before reporting success to btnAceptar_Click.
        Me.Close()
        Return True
    End Function
    ''' <summary>
    ''' Every value is sent as text through Convert.ToString, so a DBNull or Nothing source value
    ''' arrives as an empty string.
    ''' </summary>
    Private Sub AgregarParametro(ByVal cmd As System.Data.IDbCommand, ByVal strNombre As String, ByVal valor As Object)
        Dim prm As System.Data.IDbDataParameter = cmd.CreateParameter()
        prm.ParameterName = strNombre
        prm.Value = Convert.ToString(valor)
        cmd.Parameters.Add(prm)
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A new section invalidates both period lists, so both are reloaded.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Periodo_Origen()
        Llenar_Periodo_Destino()
    End Sub
End Class
