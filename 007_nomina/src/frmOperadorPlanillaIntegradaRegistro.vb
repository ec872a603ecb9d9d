''' <summary>
''' Registers a new operator of the integrated payroll, or edits an existing one, in
''' nom_operador_planilla. The operator name and code come from the tercero table by identification
''' number, and the bank account names, traditional and NIIF, come from contabilidad. Typing in the
''' identification or account code boxes runs lookups that fill the dependent boxes, and the
''' selection buttons open frmSelTercero or frmSelCueContabilidad after setting g_strEnviar.
''' Accepting checks the two name boxes and asks for confirmation. It then updates the row selected
''' in frmOperadorPlanillaIntegrada.dgvOperador when g_blnEditando is set, or inserts a new row
''' otherwise, inside the transaction held in g_Tran.
''' </summary>
Public Class frmOperadorPlanillaIntegradaRegistro
    'Funciones, subrutinas y métodos.
    '===========================================================================================
    Private Function f_strValorSQL(ByVal strValor As String) As String
        'Duplicar las comillas simples para usar el valor dentro de una sentencia SQL.
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Both checked boxes are filled only by lookups, so this in effect requires a matched tercero
    ''' and a matched traditional account. Leaving through Exit Function returns the Boolean
    ''' default, False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        'Descripción.....: Verificar si los datos del formulario son válidos.
        '===========================================================================================
        If Microsoft.VisualBasic.Trim(txtEntidad.Text) = "" Then
            ' An empty operator name sends focus to txtIdentificacion, because that box's lookup
            ' is what fills the name.
            MsgBox("Debe ingresar un nombre de operador registrado.", MsgBoxStyle.Information, g_strApp)

            Call txtIdentificacion.Focus()

            Exit Function
        End If

        If Microsoft.VisualBasic.Trim(txtCuentaBanco.Text) = "" Then
            ' An empty account name sends focus to txtCodigoBanco, whose lookup fills it.
            MsgBox("Debe ingresar una cuenta contable correcta.", MsgBoxStyle.Information, g_strApp)

            Call txtCodigoBanco.Focus()

            Exit Function
        End If

        Return True
    End Function

    Private Sub Guardar_Operador_Planilla_Integrada()
        ' g_blnEditando is global state set outside this form and chooses between UPDATE and
        ' INSERT.
        If g_blnEditando Then
            If g_blnEditando = True Then
                'Instrucciones para editar.
                g_Tran = cn.BeginTransaction

                ' The WHERE key is read from the current row of dgvOperador on
                ' frmOperadorPlanillaIntegrada, so that grid must have a current row while
                ' editing. Edits do not run the duplicate-name check that inserts run.
                Call f_intSQL("UPDATE nom_operador_planilla SET nom_operador ='" & f_strValorSQL(txtEntidad.Text) & "'" &
                                                              ", cod_operador ='" & f_strValorSQL(txtCodigo.Text) & "'" &
                                                              ", nit_operador ='" & f_strValorSQL(txtIdentificacion.Text) & "'" &
                                                              ", cod_cuenta_banco ='" & f_strValorSQL(txtCodigoBanco.Text) & "'" &
                                                              ", nom_cuenta_banco ='" & f_strValorSQL(txtCuentaBanco.Text) & "'" &
                                                              ", cod_cuenta_banco_niif ='" & f_strValorSQL(txtCodigoBanconiif.Text) & "'" &
                                                              ", nom_cuenta_banco_niif ='" & f_strValorSQL(txtCuentaBanconiif.Text) & "'" &
                                                              " WHERE ide_operador ='" & frmOperadorPlanillaIntegrada.dgvOperador.Rows(frmOperadorPlanillaIntegrada.dgvOperador.CurrentRow.Index).Cells("ide_operador").Value & "'", cn, g_Tran)

                g_Tran.Commit()
            End If
        Else
            ' Inserts only: a row with the same nom_operador stops the save before any transaction
            ' starts, and the form stays open.
            If f_blnEncontrado("nom_operador_planilla", "nom_operador ='" & f_strValorSQL(txtEntidad.Text) & "'", "ide_operador", g_strConexion) Then
                MsgBox("El operador de la planilla ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)

                Call txtIdentificacion.Focus()

                Exit Sub
            End If

            'Instrucciones para insertar.
            g_Tran = cn.BeginTransaction

            ' The new ide_operador comes from f_strMaximoMas1, called on the same connection and
            ' transaction as the INSERT.
            Call f_intSQL("INSERT INTO nom_operador_planilla (ide_operador, cod_operador, nit_operador, nom_operador, cod_cuenta_banco, nom_cuenta_banco, cod_cuenta_banco_niif, nom_cuenta_banco_niif)" &
                          " VALUES (" & "'" & f_strMaximoMas1("nom_operador_planilla", "ide_operador", cn, g_Tran) & "'" &
                                  ",'" & f_strValorSQL(txtCodigo.Text) & "'" &
                                  ",'" & f_strValorSQL(txtIdentificacion.Text) & "'" &
                                  ",'" & f_strValorSQL(txtEntidad.Text) & "'" &
                                  ",'" & f_strValorSQL(txtCodigoBanco.Text) & "'" &
                                  ",'" & f_strValorSQL(txtCuentaBanco.Text) & "'" &
                                  ",'" & f_strValorSQL(txtCodigoBanconiif.Text) & "'" &
                                  ",'" & f_strValorSQL(txtCuentaBanconiif.Text) & "')", cn, g_Tran)

            g_Tran.Commit()
        End If

        ' Returning OK tells the caller that the save went through. Both exits from the duplicate
        ' check skip this, so the caller sees no OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Call Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        'Descripción.....: Guardar a nivel de general los cambios realizados.
        '===========================================================================================
        Dim strError As String

        ' Validation and confirmation run before error trapping starts, so answering No leaves
        ' nothing to undo.
        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        On Error GoTo Falla

        Call Guardar_Operador_Planilla_Integrada()

' Control falls into Falla after a successful save as well as after an error, so f_blnError runs
' on both paths. Only when it returns True is g_Tran passed to DeshacerTransaccion.
Falla:
        strError = ""
        If f_blnError(strError) Then
            Call DeshacerTransaccion(g_Tran)
        End If
        Exit Sub
    End Sub

    'Eventos de los Controles.
    '===========================================================================================
    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call MyBase.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Código por defecto cuando se ejecuta el Load del formulario.
        '===========================================================================================
        On Error Resume Next
        ' Resume Next lets Load finish even if a resource image cannot be loaded, leaving that
        ' button without an image.
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    'Inicializar.
    '===========================================================================================
    Public Sub New()
        Call InitializeComponent()
        'Añadir cualquier otra inicialización después de la llamada a InitializeComponent().

    End Sub

    'Código por defecto.
    '===========================================================================================
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Call Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarEntidad.Click
        ' ShowDialog is modal, so focus moves to txtCodigoBanco only after the selector closes.
        g_strEnviar = UCase("Codigo Tercero Operador Planilla")

        Call frmSelTercero.ShowDialog()

        Call txtCodigoBanco.Focus()

    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dt As DataTable

        On Error GoTo Falla

        ' This runs on every change of the text. Only exactly one matching tercero fills the name
        ' and code. No match, or several matches, clears both boxes, and f_blnDatosCorrectos then
        ' refuses the save.
        dt = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strValorSQL(txtIdentificacion.Text) & "'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtEntidad.Text = dt.Rows(0)("nom_ter")
            txtCodigo.Text = dt.Rows(0)("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If

        Call dtCerrar(dt)
' An error skips dtCerrar and jumps here. The success path also falls through to this point.
Falla:
        Dim strError As String = ""
        Call f_blnError(strError)
    End Sub

    Private Sub txtCodigoBanco_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoBanco.TextChanged
        Dim dt As DataTable

        On Error GoTo Falla

        ' Only accounts of the year in g_intAño that are traditional and have rec_mov 'S' are
        ' accepted. A single match also fills both NIIF boxes, and that change can run the NIIF
        ' lookup handler.
        dt = f_dtDataTable("SELECT * FROM contabilidad WHERE cod_cue ='" & f_strValorSQL(txtCodigoBanco.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional ='S' AND rec_mov ='S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaBanco.Text = dt.Rows(0)("nom_cue")
            txtCodigoBanco.Text = dt.Rows(0)("cod_cue")
            txtCuentaBanconiif.Text = dt.Rows(0)("nom_cue_niif")
            txtCodigoBanconiif.Text = dt.Rows(0)("cod_cue_niif")
        Else
            ' Without a single match only the traditional account name is cleared. Both NIIF boxes
            ' keep their earlier values.
            txtCuentaBanco.Text = ""
            txtCuentaBanco.Text = ""
        End If

        Call dtCerrar(dt)
Falla:
        Dim strError As String = ""
        Call f_blnError(strError)
    End Sub

    Private Sub btnSeleccionarCuenta_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Operador Planilla")
        ' The code already typed is handed to the selector through m_strCodigo.
        frmSelCueContabilidad.m_strCodigo = txtCodigoBanco.Text
        Call frmSelCueContabilidad.ShowDialog()

        Call btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoBanconiif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoBanconiif.TextChanged
        Dim dt As DataTable

        On Error GoTo Falla

        ' Unlike the traditional lookup, this query does not require tradicional = 'S'. It matches
        ' on cod_cue_niif for the current year and movement-receiving accounts.
        dt = f_dtDataTable("SELECT * FROM contabilidad WHERE cod_cue_niif ='" & f_strValorSQL(txtCodigoBanconiif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov ='S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaBanconiif.Text = dt.Rows(0)("nom_cue_niif")
        Else
            txtCuentaBanconiif.Text = ""
            txtCuentaBanconiif.Text = ""
        End If

        Call dtCerrar(dt)
Falla:
        Dim strError As String = ""
        Call f_blnError(strError)
    End Sub

    Private Sub btnSeleccionarCuentaniif_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCuentaniif.Click
        g_strEnviar = UCase("Codigo Cuenta Operador Planilla niif")
        ' Before the selector opens it is forced into its rbtsi option and rbtno is disabled, so
        ' the user cannot switch options while choosing the NIIF account.
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBanconiif.Text
        Call frmSelCueContabilidad.ShowDialog()

        Call btnAceptar.Focus()
    End Sub
End Class
