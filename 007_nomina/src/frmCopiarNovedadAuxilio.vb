' Copies the auxilio or subsidy novelties (nom_novedad_auxilio rows) of a closed pay period into
' an open pay period of the same payroll section. The constructor fills the section combo.
' Choosing a section refills the origin combo with closed periods and the destination combo with
' open ones. Aceptar validates the choices and asks for confirmation, then Guardar_Copiar_Auxilio
' inserts the copies inside a transaction kept in Variables.g_Tran. If an error reaches the
' handler and pg.f_blnError returns True, btnAceptar_Click undoes that transaction.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Public Class frmCopiarNovedadAuxilio

    ''' <summary>
    ''' The section combo is filled right after InitializeComponent, because the combo has to exist
    ''' first; the period combos stay empty until a section is chosen.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        Llenar_Seccion_Nomina()

    End Sub

    Private Sub Llenar_Seccion_Nomina()
        Dim dtSeccionNomina As DataTable
        Dim intI As Integer

        On Error GoTo ErrorLlenar

        ' Only sections with ide_clase_nomina 1 are listed, sorted by name, and each item keeps
        ' ide_seccion as its data for the period queries.
        dtSeccionNomina = SqlS.f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina ='" & 1 & "' ORDER BY nom_seccion", Variables.g_strConexion)

        'Llenar combo con datos de la tabla 
        For intI = 0 To dtSeccionNomina.Rows.Count - 1
            cboSeccion.Items.Add(New ItemData(dtSeccionNomina.Rows(intI).Item("nom_seccion"), dtSeccionNomina.Rows(intI).Item("ide_seccion")))
        Next

' This label is also reached after a normal fill, so pg.f_blnError runs on every path.
ErrorLlenar:
        pg.f_blnError()
    End Sub

    Private Sub Llenar_Periodo_Origen()
        Dim dtPeriodos As DataTable
        Dim intI As Integer

        On Error GoTo ErrorLlenar

        ' The list is cleared before the empty-section check, so clearing the section leaves no
        ' stale periods behind.
        cboPeriodoOrigen.Items.Clear()
        If cboSeccion.Text = "" Then Exit Sub
        ' Origin periods are the section's closed ones (per_cerrado = 'S'); the copy only reads
        ' from them.
        dtPeriodos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='S' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", Variables.g_strConexion)

        For intI = 0 To dtPeriodos.Rows.Count - 1
            ' Each item shows the period's start and end dates and carries ide_periodo, which the
            ' save step reads back as the origin period.
            cboPeriodoOrigen.Items.Add(New ItemData(Format(dtPeriodos.Rows(intI).Item("per_desde"), "dd - MMM-yyyy") & "  -  " & Format(dtPeriodos.Rows(intI).Item("per_hasta"), "dd - MMM - yyyy"), dtPeriodos.Rows(intI).Item("ide_periodo")))
        Next

ErrorLlenar:
        pg.f_blnError()
    End Sub

    Private Sub Llenar_Periodo_Destino()
        Dim dtPeriodos As DataTable
        Dim intI As Integer

        On Error GoTo ErrorLlenar

        cboPeriodoDestino.Items.Clear()
        If cboSeccion.Text = "" Then Exit Sub

        ' Destination periods are the open ones (per_cerrado = 'N'), so copies can only land in a
        ' period that is still open.
        dtPeriodos = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE per_cerrado ='N' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", Variables.g_strConexion)

        'Llenar combo con datos de la tabla 
        For intI = 0 To dtPeriodos.Rows.Count - 1
            cboPeriodoDestino.Items.Add(New ItemData(Format(dtPeriodos.Rows(intI).Item("per_desde"), "dd - MMM - yyyy") & "  -  " & Format(dtPeriodos.Rows(intI).Item("per_hasta"), "dd - MMM - yyyy"), dtPeriodos.Rows(intI).Item("ide_periodo")))
        Next

ErrorLlenar:
        pg.f_blnError()
    End Sub

    Private Sub frmCopiarNovedadAuxilio_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image loading errors are ignored so that a missing resource does not stop the form from
        ' opening; GoTo 0 then restores normal error handling.
        On Error Resume Next
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' The result starts as False, so every failed check only shows a message, focuses its combo
    ''' and exits. The section is not checked separately, because with no section both period combos
    ''' are empty.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        'True: los datos son correctos
        'False: hay algun error
        If cboPeriodoOrigen.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", vbInformation, Variables.g_strApp)
            cboPeriodoOrigen.Focus()
            Exit Function
        End If

        If cboPeriodoDestino.Text = "" Then
            MsgBox("Debe seleccionar un periodo de pago.", vbInformation, Variables.g_strApp)
            cboPeriodoDestino.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, Variables.g_strApp) = vbNo Then Exit Sub
            ' The handler is set only after the user confirms, so errors in the save jump to
            ' Error_Guardar.
            On Error GoTo Error_Guardar
            If Guardar_Copiar_Auxilio() = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
' This label is reached after a successful save too, not only after an error.
Error_Guardar:
            If pg.f_blnError() Then
                Call SqlS.DeshacerTransaccion(Variables.g_Tran)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after the commit. It returns False with nothing written when the
    ''' destination period already has novelties.
    ''' </summary>
    Private Function Guardar_Copiar_Auxilio() As Boolean
        Dim dtAuxilio As DataTable
        Dim intI As Integer

        'Verificar si hay novent asignados al periodo de pago
        dtAuxilio = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodoDestino) & "'", Variables.g_strConexion)

        ' Any existing row in the destination blocks the whole copy, so a repeated run cannot
        ' duplicate novelties.
        If dtAuxilio.Rows.Count > 0 Then
            MsgBox("Las novedades de auxilios o subsidios ya fueron asignados a este periodo.", vbInformation, Variables.g_strApp)
            Exit Function
        End If

        pg.dtCerrar(dtAuxilio)

        dtAuxilio = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodoOrigen) & "'", Variables.g_strConexion)

        'Abrir transaccion
        Variables.g_Tran = Variables.cn.BeginTransaction()

        ' Each origin row becomes one insert. The period is replaced by the destination, text
        ' fields have single quotes doubled, and the value goes through Str, which always uses a
        ' period as decimal separator: 1500.5 gives " 1500.5". With no origin rows, the loop is
        ' skipped and an empty transaction commits.
        For intI = 0 To dtAuxilio.Rows.Count - 1
            SqlS.f_intSQL("INSERT INTO nom_novedad_auxilio(" _
                        & "ide_novedad_auxilio, ide_auxilio, ide_periodo," _
                        & " cod_tercero, val_novedad_auxilio, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion," _
                        & " nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion)" _
                        & " VALUES('" & SqlS.f_strMaximoMas1("nom_novedad_auxilio", "ide_novedad_auxilio", Variables.cn, Variables.g_Tran) & "','" _
                                      & dtAuxilio.Rows(intI).Item("ide_auxilio") & "','" _
                                      & pg.ItemData(cboPeriodoDestino, cboPeriodoDestino.SelectedIndex) & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("cod_tercero").ToString, "'", "''") & "','" _
                                      & Str(dtAuxilio.Rows(intI).Item("val_novedad_auxilio")) & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("cod_cuenta_presupuesto").ToString, "'", "''") & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("nom_cuenta_presupuesto").ToString, "'", "''") & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("cod_cuenta_debito_causacion").ToString, "'", "''") & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("nom_cuenta_debito_causacion").ToString, "'", "''") & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("cod_cuenta_credito_causacion").ToString, "'", "''") & "','" _
                                      & Replace(dtAuxilio.Rows(intI).Item("nom_cuenta_credito_causacion").ToString, "'", "''") & "')", Variables.cn, Variables.g_Tran)
        Next

        ' The commit comes only after every insert, so an error midway never reaches it.
        Variables.g_Tran.Commit()

        Call pg.dtCerrar(dtAuxilio)
        Me.Close()

        Guardar_Copiar_Auxilio = True
    End Function


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Both period lists are rebuilt on every section change, so the origin and destination
        ' always belong to the current section.
        Call Llenar_Periodo_Origen()
        Call Llenar_Periodo_Destino()
    End Sub

End Class
