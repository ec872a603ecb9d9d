' Captures a payroll operator's identification, code, name, accounting account code and account
' name, then inserts or updates one row of nom_operador_planilla inside a transaction. Typing an
' identification fills the name and code from the tercero table, and typing an account code fills
' the account name from the contabilidad table. The shared flag g_blnEditando selects insert or
' update. In update mode the key is read from the current row of the grid on
' frmOperadorPlanillaIntegrada, so that grid must have a current row. The two selection buttons
' set the shared g_strEnviar value before opening their chooser dialogs.
Option Strict Off
Option Explicit On

Public Class frmOperadorPlanillaIntegradaRegistro

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function f_strEscaparComillas(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function
    
    ''' <summary>
    ''' Checks only the two fields filled by the lookups, so a blank name or account name means the
    ''' typed identification or code matched no single row; Exit Function returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtEntidad.Text) = "" Then
            MsgBox("Debe ingresar un nombre de operador registrado.", MsgBoxStyle.Information, g_strApp)
            txtIdentificacion.Focus()
            Exit Function
        End If

        If Trim(txtCuentaBanco.Text) = "" Then
            MsgBox("Debe ingresar una cuenta contable correcta.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBanco.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub Guardar_Operador_Planilla_Integrada()
        Dim blnSalir As Boolean = True

        Select Case g_blnEditando
            Case False
                ' Before inserting, looks for an existing operator with the same name and stops if
                ' one is found.
                If f_blnEncontrado("nom_operador_planilla", "nom_operador ='" & f_strEscaparComillas(txtEntidad.Text) & "'", "ide_operador", g_strConexion) = True Then
                    MsgBox("El operador de la planilla ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtIdentificacion.Focus()
                    Exit Sub
                End If
                ' The new key comes from f_strMaximoMas1, which runs on the same connection and
                ' transaction as the insert.
                g_Tran = cn.BeginTransaction

                f_intSQL("INSERT INTO nom_operador_planilla (ide_operador, cod_operador, nit_operador, nom_operador, " & _
                         "cod_cuenta_banco, nom_cuenta_banco) " & _
                         "VALUES ('" & f_strMaximoMas1("nom_operador_planilla", "ide_operador", cn, g_Tran) & "','" & _
                         f_strEscaparComillas(txtCodigo.Text) & "','" & _
                         f_strEscaparComillas(txtIdentificacion.Text) & "','" & _
                         f_strEscaparComillas(txtEntidad.Text) & "','" & _
                         f_strEscaparComillas(txtCodigoBanco.Text) & "','" & _
                         f_strEscaparComillas(txtCuentaBanco.Text) & "')", cn, g_Tran)

                g_Tran.Commit()
                
            Case True
                g_Tran = cn.BeginTransaction

                ' Every editable column is rewritten, keyed by the ide_operador of the row
                ' currently selected in the caller's grid.
                f_intSQL("UPDATE nom_operador_planilla SET " & _
                         "nom_operador ='" & f_strEscaparComillas(txtEntidad.Text) & "', " & _
                         "cod_operador ='" & f_strEscaparComillas(txtCodigo.Text) & "', " & _
                         "nit_operador ='" & f_strEscaparComillas(txtIdentificacion.Text) & "', " & _
                         "cod_cuenta_banco ='" & f_strEscaparComillas(txtCodigoBanco.Text) & "', " & _
                         "nom_cuenta_banco ='" & f_strEscaparComillas(txtCuentaBanco.Text) & "' " & _
                         "WHERE ide_operador ='" & frmOperadorPlanillaIntegrada.dgvOperador.Rows(frmOperadorPlanillaIntegrada.dgvOperador.CurrentRow.Index).Cells("ide_operador").Value & "'", cn, g_Tran)

                g_Tran.Commit()
        End Select

        Me.Close()

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Execution reaches ErrHandler after an error and also after a normal return; the
        ' transaction is rolled back only when pg.f_blnError returns True.
        On Error GoTo ErrHandler

        Call Guardar_Operador_Planilla_Integrada()

ErrHandler:
        If pg.f_blnError = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close releases the form, so each use needs a fresh instance.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors while assigning the button images are ignored so the form still loads.
        On Error Resume Next

        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarEntidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarEntidad.Click
        ' Sets the shared g_strEnviar value before the modal chooser opens; focus then moves to
        ' the account code field.
        g_strEnviar = UCase("Codigo Tercero Operador Planilla")
        frmSelTercero.ShowDialog()
        txtCodigoBanco.Focus()
    End Sub

    Private Sub txtIdentificacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged

        On Error GoTo ErrHandler
        ' Runs a query on every change of the identification text.
        Dim dtTabla As DataTable = f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & f_strEscaparComillas(txtIdentificacion.Text) & "'", g_strConexion)

        ' Exactly one match is required; zero or several matches clear the name and code, which
        ' makes validation fail.
        If dtTabla.Rows.Count = 1 Then
            txtEntidad.Text = dtTabla.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtTabla.Rows(0).Item("cod_ter")
        Else
            txtEntidad.Text = ""
            txtCodigo.Text = ""
        End If

        dtCerrar(dtTabla)

ErrHandler:
        pg.f_blnError()

    End Sub

    Private Sub txtCodigoBanco_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoBanco.TextChanged
        On Error GoTo ErrHandler
        ' Only accounts for the current year g_intAño and with rec_mov = 'S' are accepted.
        Dim dtTabla As DataTable = f_dtDataTable("SELECT * FROM contabilidad WHERE cod_cue ='" & f_strEscaparComillas(txtCodigoBanco.Text) & _
                                                                        "' AND anno_con ='" & g_intAño & "' AND rec_mov ='S'", g_strConexion)

        If dtTabla.Rows.Count = 1 Then
            txtCuentaBanco.Text = dtTabla.Rows(0).Item("nom_cue")
            ' Writes the stored code back into the field being typed in; if that changes the text,
            ' this handler runs again and repeats the lookup.
            txtCodigoBanco.Text = dtTabla.Rows(0).Item("cod_cue")
        Else
            txtCuentaBanco.Text = ""
            txtCuentaBanco.Text = ""
        End If

        dtCerrar(dtTabla)

ErrHandler:
        pg.f_blnError()

    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        ' Sets g_strEnviar before the account chooser opens, then moves focus to the accept
        ' button.
        g_strEnviar = UCase("Codigo Cuenta Operador Planilla")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub
End Class
