Imports System.Data.SqlClient

''' <summary>
''' Dialog that registers or edits one payroll change (bonificación, horas extras or primas) for one
''' employee in the open pay period of a payroll section. Each concept keeps its catalogue in
''' nom_&lt;concepto&gt; and its changes in nom_novedad_&lt;concepto&gt;.
''' </summary>
Public MustInherit Class frmNovedadConceptoRegistro
    Inherits System.Windows.Forms.Form

    Private ReadOnly m_strConcepto As String
    Private ReadOnly m_strNombre As String

    'Cuentas del concepto seleccionado, guardadas con la novedad.
    Private m_strCuentas(5) As String

    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Friend WithEvents cboBonificacion As SySObjects.SySComboBox
    Friend WithEvents txtPeriodo As TextBox
    Friend WithEvents txtIdentificacion As TextBox
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents txtPersonal As TextBox
    Friend WithEvents txtSalario As TextBox
    Friend WithEvents txtValorHora As TextBox
    Friend WithEvents txtCantidad As TextBox
    Friend WithEvents txtValorBonificacion As TextBox
    Friend WithEvents txtPorcentajeBonificacion As TextBox
    Friend WithEvents txtTotalValorBonificacion As TextBox
    Friend WithEvents txtTotalPorcentajeBonificacion As TextBox
    Friend WithEvents btnSeleccionarPersonal As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnCancelar As Button

    ''' <param name="Concepto">Table suffix: bonificacion, horasextras or primas.</param>
    ''' <param name="Nombre">Name shown in the title and the messages.</param>
    Protected Sub New(ByVal Concepto As String, ByVal Nombre As String)
        m_strConcepto = Concepto
        m_strNombre = Nombre
        InitializeComponent()
        LlenarObjeto("nom_" & Concepto, "distinct nom_" & Concepto, "ide_" & Concepto, "año_" & Concepto & " ='" & g_intAño & "'", "nom_" & Concepto, Me.cboBonificacion, g_strConexion, -1)
        Llenar_Seccion()
    End Sub

    ''' <summary>The list form's grid, whose current row is the change being edited.</summary>
    Protected MustOverride ReadOnly Property dgvLista As DataGridView

    Private Sub InitializeComponent()
        Me.cboSeccion = New SySObjects.SySComboBox()
        Me.cboBonificacion = New SySObjects.SySComboBox()
        Me.txtPeriodo = New TextBox() : Me.txtIdentificacion = New TextBox() : Me.txtCodigo = New TextBox()
        Me.txtPersonal = New TextBox() : Me.txtSalario = New TextBox() : Me.txtValorHora = New TextBox()
        Me.txtCantidad = New TextBox() : Me.txtValorBonificacion = New TextBox() : Me.txtPorcentajeBonificacion = New TextBox()
        Me.txtTotalValorBonificacion = New TextBox() : Me.txtTotalPorcentajeBonificacion = New TextBox()
        Me.btnSeleccionarPersonal = New Button() : Me.btnAceptar = New Button() : Me.btnCancelar = New Button()
        Me.SuspendLayout()
        Dim y As Integer = 12
        For Each par As Object() In New Object()() {
                New Object() {"Sección", cboSeccion}, New Object() {"Periodo", txtPeriodo},
                New Object() {"Identificación", txtIdentificacion}, New Object() {"Código", txtCodigo},
                New Object() {"Personal", txtPersonal}, New Object() {"Salario", txtSalario},
                New Object() {"Valor hora", txtValorHora}, New Object() {m_strNombre, cboBonificacion},
                New Object() {"Cantidad", txtCantidad}, New Object() {"Valor", txtValorBonificacion},
                New Object() {"Porcentaje", txtPorcentajeBonificacion}, New Object() {"Total valor", txtTotalValorBonificacion},
                New Object() {"Total porcentaje", txtTotalPorcentajeBonificacion}}
            Dim lbl As New Label With {.Text = par(0), .Location = New Point(12, y + 3), .AutoSize = True}
            Dim ctl As Control = par(1)
            ctl.Location = New Point(130, y) : ctl.Size = New Size(330, 20)
            Me.Controls.Add(lbl) : Me.Controls.Add(ctl)
            y += 26
        Next
        Me.cboSeccion.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cboBonificacion.DropDownStyle = ComboBoxStyle.DropDownList
        Me.txtPeriodo.ReadOnly = True : Me.txtCodigo.ReadOnly = True : Me.txtPersonal.ReadOnly = True
        Me.txtSalario.ReadOnly = True : Me.txtValorHora.ReadOnly = True
        Me.txtValorBonificacion.ReadOnly = True : Me.txtPorcentajeBonificacion.ReadOnly = True
        Me.txtCantidad.Text = "1"
        Me.txtIdentificacion.Size = New Size(300, 20)
        Me.btnSeleccionarPersonal.Text = "..." : Me.btnSeleccionarPersonal.Location = New Point(434, 64) : Me.btnSeleccionarPersonal.Size = New Size(26, 21)
        Me.btnAceptar.Text = "&Aceptar" : Me.btnAceptar.Location = New Point(300, y + 8) : Me.btnAceptar.Size = New Size(78, 26)
        Me.btnCancelar.Text = "&Cancelar" : Me.btnCancelar.Location = New Point(382, y + 8) : Me.btnCancelar.Size = New Size(78, 26)
        Me.Controls.AddRange(New Control() {btnSeleccionarPersonal, btnAceptar, btnCancelar})
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New Size(474, y + 46)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False : Me.MinimizeBox = False : Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Novedad - " & m_strNombre
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo HayError
        ' Sections of the Pensionado class are left out.
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_nomina_seccion WHERE ide_clase_nomina <> '" & enuClaseNomina.Pensionado & "' ORDER BY nom_seccion", g_strConexion)
        For i As Integer = 0 To objDatos.Rows.Count - 1
            Me.cboSeccion.Items.Add(New ItemData(objDatos.Rows(i)("nom_seccion"), objDatos.Rows(i)("ide_seccion")))
        Next
        If Me.cboSeccion.Items.Count > 0 Then Me.cboSeccion.SelectedIndex = 0
        Exit Sub
HayError:
        f_blnError("")
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        On Error GoTo 0
        If g_blnEditando Then txtIdentificacion_Leave(Nothing, Nothing)
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        If Me.cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar sección.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
        ElseIf Me.txtPeriodo.Text = "" Then
            MsgBox("No existe un periodo de pago para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            Me.cboSeccion.Focus()
        ElseIf Me.txtPersonal.Text = "" Then
            MsgBox("Debe seleccionar el personal para asignar la novedad.", MsgBoxStyle.Information, g_strApp)
            Me.txtIdentificacion.Focus()
        ElseIf Me.cboBonificacion.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el tipo de " & m_strNombre.ToLower & ".", MsgBoxStyle.Information, g_strApp)
            Me.cboBonificacion.Focus()
        ElseIf f_Val(Me.txtTotalValorBonificacion.Text) = 0 And f_Val(Me.txtTotalPorcentajeBonificacion.Text) = 0 Then
            MsgBox("No se puede asignar la novedad sin valor.", MsgBoxStyle.Information, g_strApp)
            Me.cboBonificacion.Focus()
        Else
            Return True
        End If
        Return False
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo HayError
        If Guardar_Novedad() Then
            Me.DialogResult = DialogResult.OK
        End If
        Exit Sub
HayError:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Returns True after the commit; a change already given to the same person for the same
    ''' concept and period returns False without writing.
    ''' </summary>
    Private Function Guardar_Novedad() As Boolean
        Dim c As String = m_strConcepto
        Dim dblValor As Double = f_Val(Me.txtTotalValorBonificacion.Text)
        If dblValor = 0 Then dblValor = f_Val(Me.txtTotalPorcentajeBonificacion.Text)
        Dim strId As String = ""
        If g_blnEditando Then strId = CStr(dgvLista.Item("ide_novedad_" & c, dgvLista.CurrentRow.Index).Value)

        Dim cmd As New SqlCommand("SELECT COUNT(*) FROM nom_novedad_" & c & " WHERE ide_" & c & " = @ide AND ide_periodo = @periodo AND cod_tercero = @tercero AND ide_novedad_" & c & " <> @id", cn)
        cmd.Parameters.AddWithValue("@ide", ItemData(Me.cboBonificacion))
        cmd.Parameters.AddWithValue("@periodo", CStr(Me.txtPeriodo.Tag))
        cmd.Parameters.AddWithValue("@tercero", Me.txtCodigo.Text)
        cmd.Parameters.AddWithValue("@id", strId)
        If CInt(cmd.ExecuteScalar()) > 0 Then
            MsgBox("La novedad ya se asignó a la persona seleccionada.", MsgBoxStyle.Information, g_strApp)
            Return False
        End If

        g_Tran = cn.BeginTransaction()
        If g_blnEditando Then
            cmd = New SqlCommand("UPDATE nom_novedad_" & c & " SET ide_periodo = @periodo, ide_" & c & " = @ide, cod_tercero = @tercero, can_" & c & " = @cantidad, val_novedad_" & c & " = @valor WHERE ide_novedad_" & c & " = @id", cn, g_Tran)
        Else
            strId = f_strMaximoMas1("nom_novedad_" & c, "ide_novedad_" & c, cn, g_Tran)
            cmd = New SqlCommand("INSERT INTO nom_novedad_" & c & "(ide_novedad_" & c & ", ide_" & c & ", ide_periodo, cod_tercero, can_" & c & ", val_novedad_" & c &
                                 ", cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion)" &
                                 " VALUES(@id, @ide, @periodo, @tercero, @cantidad, @valor, @c0, @c1, @c2, @c3, @c4, @c5)", cn, g_Tran)
            For i As Integer = 0 To 5
                cmd.Parameters.AddWithValue("@c" & i, m_strCuentas(i) & "")
            Next
        End If
        cmd.Parameters.AddWithValue("@id", strId)
        cmd.Parameters.AddWithValue("@ide", ItemData(Me.cboBonificacion))
        cmd.Parameters.AddWithValue("@periodo", CStr(Me.txtPeriodo.Tag))
        cmd.Parameters.AddWithValue("@tercero", Me.txtCodigo.Text)
        cmd.Parameters.AddWithValue("@cantidad", f_Val(Me.txtCantidad.Text))
        cmd.Parameters.AddWithValue("@valor", dblValor)
        cmd.ExecuteNonQuery()
        g_Tran.Commit()
        Me.Close()
        Return True
    End Function

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' cod_depende: 1 a fixed value, 2 a percentage of the monthly salary, 3 a percentage of the
    ''' hourly wage; the result is multiplied by the quantity.
    ''' </summary>
    Private Sub Calcular(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBonificacion.SelectedIndexChanged, txtCantidad.Leave
        On Error GoTo HayError
        Me.txtTotalValorBonificacion.Text = "0"
        Me.txtTotalPorcentajeBonificacion.Text = "0"
        Me.txtValorBonificacion.Text = "0"
        Me.txtPorcentajeBonificacion.Text = "0"
        If Me.cboBonificacion.SelectedIndex = -1 Then Exit Sub

        Dim c As String = m_strConcepto
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_" & c & " WHERE ide_" & c & " ='" & ItemData(Me.cboBonificacion) & "'", g_strConexion)
        If objDatos.Rows.Count > 0 Then
            With objDatos.Rows(0)
                Dim campos() As String = {"cod_cuenta_presupuesto", "nom_cuenta_presupuesto", "cod_cuenta_debito_causacion", "nom_cuenta_debito_causacion", "cod_cuenta_credito_causacion", "nom_cuenta_credito_causacion"}
                For i As Integer = 0 To 5
                    m_strCuentas(i) = f_strNulo(.Item(campos(i)))
                Next
                If f_Val(Me.txtSalario.Text) > f_Val(.Item("sal_hasta")) Then
                    MsgBox("La novedad no puede ser asignada a la persona seleccionada, porque no aplica para este salario.", MsgBoxStyle.Information, g_strApp)
                    Me.cboBonificacion.SelectedIndex = -1
                    Exit Sub
                End If
                Dim dblCantidad As Double = f_Val(Me.txtCantidad.Text)
                Me.txtValorBonificacion.Text = Format(f_Val(.Item("val_" & c)), "N0")
                Me.txtPorcentajeBonificacion.Text = Format(f_Val(.Item("por_" & c)), "N2")
                Select Case CStr(.Item("cod_depende"))
                    Case "1"
                        Me.txtTotalValorBonificacion.Text = Format(f_Val(.Item("val_" & c)) * dblCantidad, "N0")
                    Case "2"
                        Me.txtTotalPorcentajeBonificacion.Text = Format(f_Val(.Item("por_" & c)) / 100 * f_Val(Me.txtSalario.Text) * dblCantidad, "N0")
                    Case "3"
                        Me.txtTotalPorcentajeBonificacion.Text = Format(f_Val(.Item("por_" & c)) / 100 * f_Val(Me.txtValorHora.Text) * dblCantidad, "N0")
                End Select
            End With
        End If
        Exit Sub
HayError:
        f_blnError("")
    End Sub

    Private Sub txtIdentificacion_Leave(sender As Object, e As System.EventArgs) Handles txtIdentificacion.Leave
        On Error GoTo HayError
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_salario_tercero WHERE cod_tercero ='" & Replace(Me.txtCodigo.Text, "'", "''") & "' AND año_salario = " & g_intAño, g_strConexion)
        If objDatos.Rows.Count = 1 Then
            Me.txtSalario.Text = Format(f_Val(objDatos.Rows(0)("val_salario")), "N0")
            Me.txtValorHora.Text = Format(f_Val(objDatos.Rows(0)("val_hora_salario")), "N0")
        Else
            Me.txtSalario.Text = "0"
            Me.txtValorHora.Text = "0"
        End If
        Exit Sub
HayError:
        f_blnError("")
    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo HayError
        Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & Replace(Me.txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') AND ide_seccion ='" & ItemData(Me.cboSeccion) & "'", g_strConexion)
        If objDatos.Rows.Count = 1 Then
            Me.txtPersonal.Text = objDatos.Rows(0)("nom_ter")
            Me.txtCodigo.Text = objDatos.Rows(0)("cod_ter")
        Else
            Me.txtPersonal.Text = ""
            Me.txtCodigo.Text = ""
        End If
        Exit Sub
HayError:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarPersonal_Click(sender As Object, e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero Novedad " & m_strConcepto)
        frmSelTercero.Tag = ItemData(Me.cboSeccion)
        frmSelTercero.ShowDialog()
        txtIdentificacion_Leave(Nothing, Nothing)
        Me.cboBonificacion.Focus()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        If Me.cboSeccion.SelectedIndex <> -1 Then
            Dim objDatos As DataTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(Me.cboSeccion) & "' AND per_cerrado ='N'", g_strConexion)
            If objDatos.Rows.Count > 0 Then
                Me.txtPeriodo.Text = "Desde: " & Format(objDatos.Rows(0)("per_desde"), "dd-MMM-yyyy") & "  Hasta: " & Format(objDatos.Rows(0)("per_hasta"), "dd-MMM-yyyy") & "  ---> " & objDatos.Rows(0)("mes_periodo")
                Me.txtPeriodo.Tag = objDatos.Rows(0)("ide_periodo")
            Else
                Me.txtPeriodo.Text = ""
            End If
        End If
        If Not g_blnEditando Then Me.txtIdentificacion.Text = ""
    End Sub
End Class

Public Class frmNovedadBonificacionRegistro
    Inherits frmNovedadConceptoRegistro
    Public Sub New()
        MyBase.New("bonificacion", "Bonificación")
    End Sub
    Protected Overrides ReadOnly Property dgvLista As DataGridView
        Get
            Return frmNovedadBonificacion.dgvNovedadBonificacion
        End Get
    End Property
End Class

Public Class frmNovedadhorasextrasRegistro
    Inherits frmNovedadConceptoRegistro
    Public Sub New()
        MyBase.New("horasextras", "Horas extras")
    End Sub
    Protected Overrides ReadOnly Property dgvLista As DataGridView
        Get
            Return frmNovedadhorasextras.dgvNovedadBonificacion
        End Get
    End Property
End Class

Public Class frmNovedadprimasRegistro
    Inherits frmNovedadConceptoRegistro
    Public Sub New()
        MyBase.New("primas", "Primas")
    End Sub
    Protected Overrides ReadOnly Property dgvLista As DataGridView
        Get
            Return frmNovedadprimas.dgvNovedadBonificacion
        End Get
    End Property
End Class
