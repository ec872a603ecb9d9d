''' <summary>
''' Dialog that registers a new payroll discount or edits an existing one, along with its
''' traditional and NIIF accounting accounts. Aceptar validates the fields and asks for
''' confirmation. Guardar_Descuento then either updates the row selected in frmDescuento's grid
''' (when g_blnEditando is True) or inserts a row for year g_intAño. Typing an account code looks it
''' up in the contabilidad table and fills the name fields. The selection buttons open
''' frmSelCueContabilidad after setting g_strEnviar. m_blnGuardado is cleared before each save and
''' decides whether DialogResult becomes OK.
''' </summary>
Public Class frmDescuentoRegistro

    ''' <summary>
    ''' Set to True only when Guardar_Descuento runs to its end, so a duplicate-name exit or an
    ''' error leaves it False.
    ''' </summary>
    Private m_blnGuardado As Boolean

    ''' <summary>
    ''' Checks the account name rather than the code, because the name is filled only by a
    ''' successful lookup. An unknown code therefore fails here, and focus is sent to the code box.
    ''' Any failure returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreDescuento.Text) = "" Then
            MsgBox("Debe ingresar el nombre del descuento.", MsgBoxStyle.Information, g_strApp)
            txtNombreDescuento.Focus()
        ElseIf txtCuentaContable.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el descuento.", MsgBoxStyle.Information, g_strApp)
            txtCodigoContable.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub Guardar_Descuento()
        Select Case g_blnEditando
            Case True
                g_Tran = cn.BeginTransaction()
                ' Edit path: the name is not checked for duplicates and the year is left
                ' unchanged. The row key is read from frmDescuento's current grid row, so that
                ' grid must still have a row selected.
                SqlS.f_intSQL("UPDATE nom_descuento SET nom_descuento ='" & Replace(txtNombreDescuento.Text, "'", "''") & "', " & _
                         "cod_cuenta_egreso ='" & Replace(txtCodigoContable.Text, "'", "''") & "', nom_cuenta_egreso ='" & Replace(txtCuentaContable.Text, "'", "''") & "', " & _
                         "cod_cuenta_egreso_niif ='" & Replace(txtCodigoContableniif.Text, "'", "''") & "', nom_cuenta_egreso_niif ='" & Replace(txtCuentaContableniif.Text, "'", "''") & "' " & _
                         "WHERE ide_descuento ='" & frmDescuento.dgvDescuento.Rows(frmDescuento.dgvDescuento.CurrentRow.Index).Cells("ide_descuento").Value & "'", cn, g_Tran)

                g_Tran.Commit()
            Case Else
                ' Insert path: the duplicate check covers only name plus year, so the same name
                ' can exist in other years. It runs on g_strConexion, outside the transaction
                ' opened below.
                If SqlS.f_blnEncontrado("nom_descuento", "nom_descuento ='" & Replace(txtNombreDescuento.Text, "'", "''") & "' AND año_descuento ='" & CStr(g_intAño) & "'", "ide_descuento", g_strConexion) Then
                    MsgBox("El descuento ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtNombreDescuento.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction()
                ' The new key comes from SqlS.f_strMaximoMas1, called with the same connection and
                ' transaction as the INSERT.
                SqlS.f_intSQL("INSERT INTO nom_descuento (ide_descuento, nom_descuento, año_descuento, cod_cuenta_egreso, cod_cuenta_egreso_niif, nom_cuenta_egreso_niif, nom_cuenta_egreso) " & _
                         "VALUES ('" & SqlS.f_strMaximoMas1("nom_descuento", "ide_descuento", cn, g_Tran) & "','" & _
                         Replace(txtNombreDescuento.Text, "'", "''") & "','" & _
                         CStr(g_intAño) & "','" & _
                         Replace(txtCodigoContable.Text, "'", "''") & "','" & _
                         Replace(txtCodigoContableniif.Text, "'", "''") & "','" & _
                         Replace(txtCuentaContableniif.Text, "'", "''") & "','" & _
                         Replace(txtCuentaContable.Text, "'", "''") & "')", cn, g_Tran)

                g_Tran.Commit()
        End Select

        ' Reached only after a commit on either path; closing here lets btnAceptar_Click set
        ' DialogResult.
        m_blnGuardado = True
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            ' Any answer other than No proceeds with the save.
            If MsgBox("Desea guardar los cambios realizados?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), g_strApp) <> MsgBoxResult.No Then
                ' An error while saving jumps to the handler below. It rolls back g_Tran when
                ' pg.f_blnError returns True and leaves m_blnGuardado False.
                On Error GoTo f_blnError
                m_blnGuardado = False
                Guardar_Descuento()

                If m_blnGuardado Then Me.DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub

f_blnError:
                Dim strError As String = ""
                If pg.f_blnError(strError) Then
                    SqlS.DeshacerTransaccion(g_Tran)
                End If
            End If
        End If
    End Sub

    Private Sub frmDescuentoRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form on close, so each opening needs a new instance.
        MyBase.Dispose()
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Ignores failures while loading the button images so the form still opens.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()

        ' When g_strNormaniif is "N", the NIIF code box and its selector button are disabled.
        If g_strNormaniif = "N" Then
            'Se desactivan los controles para NIIF
            pg.ActDes(txtCodigoContableniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCuentaniif.Enabled = False
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCuenta_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuenta.Click
        ' Sets g_strEnviar and passes the current code to the selector. Focus moves to Aceptar
        ' once the dialog returns.
        g_strEnviar = UCase("Codigo Cuenta Contable Descuento")

        frmSelCueContabilidad.m_strCodigo = txtCodigoContable.Text
        frmSelCueContabilidad.ShowDialog()

        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoContable_Leave1(sender As Object, e As EventArgs) Handles txtCodigoContable.Leave
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoContable_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoContable.TextChanged
        On Error GoTo f_blnError

        ' Clearing the code clears only the account name; the NIIF fields keep their values.
        If txtCodigoContable.Text = "" Then
            txtCuentaContable.Text = ""
            Exit Sub
        End If

        'Busca la cuenta contable en la cual la cuenta es auxiliar. 'S'
        Dim dtDatos As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif " &
                 "FROM contabilidad " &
                 "WHERE cod_cue = '" & Replace(txtCodigoContable.Text, "'", "''") & "' AND " &
                 "anno_con ='" & CStr(g_intAño) & "' AND " &
                 "tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        ' Fills fields only when exactly one row matches code, year, tradicional = 'S' and rec_mov
        ' = 'S'; zero or several rows clear all three. Setting the NIIF code here fires
        ' txtCodigoContableniif_TextChanged.
        If dtDatos.Rows.Count = 1 Then
            txtCodigoContableniif.Text = CStr(dtDatos.Rows(0)!cod_cue_niif)
            txtCuentaContableniif.Text = CStr(dtDatos.Rows(0)!nom_cue_niif)
            txtCuentaContable.Text = CStr(dtDatos.Rows(0)!nom_cue)
        Else
            txtCuentaContable.Text = ""
            txtCodigoContableniif.Text = ""
            txtCuentaContableniif.Text = ""
        End If

        pg.dtCerrar(dtDatos)
        Exit Sub

f_blnError:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub txtCodigoContable_Leave(sender As Object, e As EventArgs)
        btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoContableniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoContableniif.TextChanged
        On Error GoTo f_blnError

        ' Does nothing while the traditional code box is empty.
        If txtCodigoContable.Text = "" Then
            Exit Sub
        End If

        'Busca la cuenta contable en la cual la cuenta es auxiliar. 'S'
        Dim dtDatos As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif " &
                 "FROM contabilidad " &
                 "WHERE cod_cue_niif = '" & Replace(txtCodigoContableniif.Text, "'", "''") & "' AND " &
                 "anno_con ='" & CStr(g_intAño) & "' AND " &
                 "rec_mov = 'S'", g_strConexion)

        ' Matches cod_cue_niif for the year with rec_mov = 'S', without the tradicional filter.
        ' One row sets the NIIF name; otherwise it is cleared.
        If dtDatos.Rows.Count = 1 Then
            txtCuentaContableniif.Text = CStr(dtDatos.Rows(0)!nom_cue_niif)
        Else
            txtCuentaContableniif.Text = ""
        End If

        pg.dtCerrar(dtDatos)
        Exit Sub

f_blnError:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        g_strEnviar = UCase("Codigo Cuenta Contable Descuento niif")
        ' Forces the selector's rbtsi option on and locks rbtno before showing it.
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoContableniif.Text
        frmSelCueContabilidad.ShowDialog()

        btnAceptar.Focus()
    End Sub
End Class
