''' <summary>
''' Form that validates a receipt-type entry and then, in one transaction, inserts a new row into
''' ALM_ORDEN_INGRESO_TIPO or updates an existing one, depending on g_blnEditando. The caller sets
''' g_blnEditando and, when editing, sets g_lngCodTipoIngreso. btnAceptar runs the checks, asks for
''' confirmation, saves and then reloads the list on frmTipoIngreso. A name that already exists
''' rolls the transaction back and keeps the form open.
''' </summary>
Public Class frmTipoIngresoRegistro

    Friend g_intRow As Integer
    ''' <summary>
    ''' Key of the row being edited; it is only read in the update branch, both to exclude itself
    ''' from the duplicate check and as the WHERE key.
    ''' </summary>
    Friend g_lngCodTipoIngreso As Long

    ''' <summary>
    ''' Checks the fields in order and stops at the first gap, showing only that message. Each
    ''' failure reaches End Function without a Return, so the result is the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Const cnsTipoIngreso As String = "Debe ingresar el tipo de ingreso."
        Const cnsTipoMovimiento As String = "Debe seleccionar el tipo de movimiento."
        Const cnsAfectaContable As String = "Debe seleccionar la afectación contable."

        With Me
            If .txtTipoIngreso.Text = "" Then
                MsgBox(cnsTipoIngreso, vbInformation, g_strApp)
                .txtTipoIngreso.Focus()
            ElseIf Not .rbtInterno.Checked And Not .rbtExterno.Checked Then
                MsgBox(cnsTipoMovimiento, vbInformation, g_strApp)
            ElseIf Not .rbtSi.Checked And Not .rbtNo.Checked Then
                MsgBox(cnsAfectaContable, vbInformation, g_strApp)
            Else
                Return True
            End If
        End With
    End Function

    Private Sub GuardarTipoIngreso()
        Const cnsTipoRegistrado As String = "El tipo de orden de ingreso se encuentra registrado con otro código."

        Dim blnOK As Boolean = True

        ' The transaction opens before the duplicate check, so every early exit below must roll it
        ' back before leaving.
        g_Transaccion = cn.BeginTransaction()

        Select Case g_blnEditando
            Case False
                ' Names are compared after doubling single quotes, so "O'Brien" is searched as
                ' 'O''Brien' and matches the stored text.
                If SqlS.f_blnEncontrado("ALM_ORDEN_INGRESO_TIPO", "Nom_Tipo_Ingreso='" & Replace(Me.txtTipoIngreso.Text, "'", "''") & "'", "nom_tipo_ingreso", g_strConexion) Then
                    MsgBox("El tipo de ingreso ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    Me.txtTipoIngreso.Focus()
                    SqlS.DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If

                ' The new key comes from f_strMaximoMas1 on cod_tipo_ingreso. The radio choices
                ' are stored as one letter: I/E for internal or external, and S/N for whether it
                ' affects accounting.
                SqlS.f_intSQL("INSERT INTO ALM_ORDEN_INGRESO_TIPO (cod_tipo_ingreso, Nom_Tipo_Ingreso, Interno_Externo, " &
                                         "afecta_contabilidad) " &
                              "VALUES('" & SqlS.f_strMaximoMas1("alm_orden_ingreso_tipo", "cod_tipo_ingreso", g_strConexion) & "','" & Replace(Me.txtTipoIngreso.Text, "'", "''") & "'," &
                                     "'" & IIf(Me.rbtInterno.Checked, "I", "E") & "','" & IIf(Me.rbtSi.Checked, "S", "N") & "')", cn, g_Transaccion)
            Case True
                ' The condition excludes the row's own code, so saving an unchanged name is not
                ' reported as a duplicate of itself.
                If SqlS.f_blnEncontrado("ALM_ORDEN_INGRESO_TIPO", "Nom_Tipo_Ingreso='" & Replace(Me.txtTipoIngreso.Text, "'", "''") & "' AND Cod_Tipo_Ingreso <>'" & g_lngCodTipoIngreso & "'", "Cod_Tipo_Ingreso", g_strConexion) Then
                    MsgBox(cnsTipoRegistrado, vbInformation, My.Application.Info.ProductName)
                    Me.txtTipoIngreso.Focus()
                    SqlS.DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If

                SqlS.f_intSQL("UPDATE ALM_ORDEN_INGRESO_TIPO SET Nom_Tipo_Ingreso = '" & Replace(Me.txtTipoIngreso.Text, "'", "''") & "', " &
                              "Interno_Externo = '" & IIf(Me.rbtInterno.Checked, "I", "E") & "'," &
                              "afecta_contabilidad='" & IIf(Me.rbtSi.Checked, "S", "N") & "' " &
                              "WHERE Cod_Tipo_Ingreso =" & g_lngCodTipoIngreso, cn, g_Transaccion)
        End Select

        ' The form closes only after a commit succeeds; a rollback path leaves it open for
        ' correction.
        g_Transaccion.Commit()
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Any error raised while saving jumps to Err_Render, which skips the list reload.
        On Error GoTo Err_Render
        GuardarTipoIngreso()
        frmTipoIngreso.LlenarTipoIngreso()
        Exit Sub

Err_Render:
        Dim strErrorPg As String = ""
        If pg.f_blnError(strErrorPg) Then
            ' The rollback runs only when pg.f_blnError returns True.
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmTipoIngresoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmTipoIngresoRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If an image is missing, the button is left without an icon instead of stopping the form
        ' from loading.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images("ok")
        Me.btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0

        On Error GoTo Err_Render
        Exit Sub

Err_Render:
        Dim strErrorPg As String = ""
        pg.f_blnError(strErrorPg)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
