''' <summary>
''' A form that edits the single parking configuration row in alm_parqueadero_conf: hours, a ticket
''' message, two charge values and four accounting accounts. Each account code box is resolved
''' against the contabilidad table for year g_intAñoProcesar by a BuscarCuentaContable or
''' BuscarCuentaContableniif lookup. That lookup writes the account name into the paired name box
''' and the row's ide_contabilidad into the code box's Tag. On Aceptar the form validates, asks for
''' confirmation, then inserts or updates inside a transaction on the shared cn/g_Tran. The saved
''' account columns come from the Tags, not from the typed codes.
''' </summary>
Public Class frmconfiguracion
    Friend m_intRow As Integer
    Friend m_strCodPuntoPago As String
    Dim strRequiereCentroCosto As String
    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first empty one, showing a message and
    ''' focusing it. Leaving early keeps the function's default False. Only the two ordinary account
    ''' name boxes are checked, not the niif ones, and a name box is filled only by a successful
    ''' lookup.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txthorario.Text = "" Then
            MsgBox("Debe ingresar el horario de atencion", vbInformation + vbOKOnly, g_strApp)
            txthorario.Focus()
            Exit Function

        End If

        If txtNombreCuentaContable.Text = "" Then
            MsgBox("Seleccione un válido cuenta contable.", vbInformation + vbOKOnly, g_strApp)
            txtNombreCuentaContable.Focus()
            Exit Function
        End If

        If txtObservacion.Text = "" Then
            MsgBox("Debe ingresar un mensaje para el tiket.", vbInformation + vbOKOnly, g_strApp)
            txtObservacion.Focus()
            Exit Function
        End If
        If txtvalor.Text = "" Then
            MsgBox("Debe ingresar un valor para cobro de la hora.", vbInformation + vbOKOnly, g_strApp)
            txtvalor.Focus()
            Exit Function
        End If

        If txtvalorhora.Text = "" Then
            MsgBox("Debe ingresar un valor para cobro de la hora adicional.", vbInformation + vbOKOnly, g_strApp)
            txtvalorhora.Focus()
            Exit Function
        End If

        If txtNombreCuentaContablei.Text = "" Then
            MsgBox("Seleccione un válido cuenta contable.", vbInformation + vbOKOnly, g_strApp)
            txtNombreCuentaContablei.Focus()
            Exit Function
        End If
        ' Reached only when all six fields are non-empty.
        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Builds an INSERT or UPDATE through pg.SQLComando and runs it on cn inside g_Tran, so the
    ''' caller must open the connection and begin the transaction first. The account columns take
    ''' the code boxes' Tags, which hold ide_contabilidad values set by the lookups.
    ''' </summary>
    Private Sub GuardarPuntoPago()

        Dim strSql As String
        Dim objSQLComando As New pg.SQLComando
        ' g_blnEditando selects the statement: False adds a new row, True rewrites the existing
        ' one.
        Select Case g_blnEditando
            Case False
                With objSQLComando
                    .RemoveAll()
                    .TipoComando = pg.SQLComando._TipoComando.Insert
                    .Tabla = "alm_parqueadero_conf"
                    .Add("horario", txthorario.Text, True)
                    .Add("cod_contable_debito", txtCodigoContable.Tag, True)
                    .Add("cod_contable_credito", txtCodigoContablei.Tag, True)
                    .Add("cod_contable_debito_niif", txtCodigoContableniif.Tag, True)
                    .Add("cod_contable_credito_niif", txtCodigoContableiniif.Tag, True)
                    .Add("valor", Str(txtvalor.Text), True)
                    .Add("valor_hora", Str(txtvalorhora.Text), True)
                    .Add("observacion", txtObservacion.Text, True)

                    strSql = .SQL
                    f_intSQL(strSql, cn, g_Tran)
                End With
            Case True

                With objSQLComando
                    .RemoveAll()
                    .TipoComando = pg.SQLComando._TipoComando.Update
                    .Tabla = "alm_parqueadero_conf"
                    .Add("horario", txthorario.Text, True)
                    .Add("cod_contable_debito", txtCodigoContable.Tag, True)
                    .Add("cod_contable_credito", txtCodigoContablei.Tag, True)
                    .Add("cod_contable_debito_niif", txtCodigoContableniif.Tag, True)
                    .Add("cod_contable_credito_niif", txtCodigoContableiniif.Tag, True)
                    .Add("valor", Str(txtvalor.Text), True)
                    .Add("valor_hora", Str(txtvalorhora.Text), True)

                    .Add("observacion", txtObservacion.Text, True)

                    ' The update always targets the row whose codigo is '1', so this form
                    ' maintains one configuration row.
                    .WhereUpdate = "codigo ='1'"
                    strSql = .SQL
                    f_intSQL(strSql, cn, g_Tran)
                End With

        End Select
        ' The form closes, and FormClosed disposes it, before the caller commits; the commit works
        ' because g_Tran and cn are shared variables, not members of the form.
        Me.Close()
        
    End Sub


    ''' <summary>
    ''' Validation and confirmation happen before any connection work, so a refusal or an empty
    ''' field touches nothing in the database.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Any runtime error from opening, beginning, saving or committing jumps to Salir.
        On Error GoTo Salir
            cn = AbrirConexion(g_strConexion, cn)
            g_Tran = cn.BeginTransaction
            GuardarPuntoPago()
            g_Tran.Commit()
' Salir is reached both by falling through after a successful commit and by an error jump.
' f_blnError decides which happened, and only a True result rolls the transaction back.
Salir:
        Dim strError As String = ""
        If f_blnError(strError) = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmconfiguracion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing on close means the form instance cannot be shown again and must be recreated.
        Me.Dispose()
    End Sub

    Private Sub frmconfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are ignored here so that a missing image key in mdisysfacturacion.img cannot stop
        ' the form from loading; normal error handling resumes afterward.
        On Error Resume Next

        ' When g_strnormaniif is "N", the two niif code boxes and their selectors are disabled.
        ' Their Tags then keep whatever value they already had, and that value is what gets saved.
        If g_strnormaniif = "N" Then
            txtCodigoContableiniif.Enabled = False
            txtCodigoContableniif.Enabled = False
            btnSeleccionarCodigoContableiniif.Enabled = False
            btnSeleccionarCodigoContableniif.Enabled = False
        End If


        btnAceptar.Image = mdisysfacturacion.img.Images("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images("cerrar")
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up txtCodigoContable for the processing year. If more than one row matches, it queries
    ''' again keeping only rows with rec_mov 'N'. For example, two rows with rec_mov 'S' and 'N'
    ''' leave just the 'N' row. If that first row also has Aux_Ter 'N', focus returns to the code
    ''' box and the name is left as it was. No Tag is set on any path.
    ''' </summary>
    Sub BuscarCodigoDebitoConcepto()
        Dim DtCodigo As DataTable
        On Error GoTo Salir
        DtCodigo = f_dtDataTable("SELECT * FROM contabilidad WHERE cod_cue= '" & Replace(txtCodigoContable.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If DtCodigo.Rows.Count > 1 Then
            DtCodigo = f_dtDataTable("SELECT * FROM contabilidad WHERE cod_cue ='" & Replace(txtCodigoContable.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & "  AND rec_mov = 'N'", g_strConexion)
        End If
        If DtCodigo.Rows.Count = 0 Then
            txtNombreCuentaContable.Text = ""
        Else
            If DtCodigo.Rows(0)("Rec_Mov") = "N" And DtCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoContable.Focus()
                Exit Sub
            End If
            txtNombreCuentaContable.Text = DtCodigo.Rows(0)("nom_cue")
        End If
Salir:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub


    ''' <summary>
    ''' Clears the name and opens the account selector with the processing year; every other
    ''' selector call in the recursive lookups passes 0. It then resolves whatever code the box
    ''' holds.
    ''' </summary>
    Private Sub btnSeleccionarCodigoContable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoContable.Click
        txtNombreCuentaContable.Text = ""
        SeleccionarNuevaCuentaContable(txtCodigoContable.Text, "", True, g_intAñoProcesar)
        BuscarCuentaContable(txtCodigoContable, txtNombreCuentaContable, "")
    End Sub

    ''' <summary>
    ''' An empty code leaves the name blank and does not touch the Tag, so a previously found
    ''' account id is still saved.
    ''' </summary>
    Private Sub txtCodigoContable_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContable.Leave
        txtNombreCuentaContable.Text = ""
        If txtCodigoContable.Text = "" Then Exit Sub
        BuscarCuentaContable(txtCodigoContable, txtNombreCuentaContable, "")
    End Sub

    'Busca la cuenta contable
    Friend Sub BuscarCuentaContable(ByVal CodigoCuenta As SySObjects.SySTextBox, ByVal NombreCuenta As TextBox, ByVal Naturaleza As String)
        Dim Dt As DataTable
        Dim strSql As String
        Dim strNat As String

        On Error GoTo Salir
        ' The name is cleared before the empty-code check, so an empty code ends with a blank name
        ' and an unchanged Tag.
        NombreCuenta.Text = ""
        If Naturaleza.Length <> 0 Then
            strNat = " AND nat_cue='" & Naturaleza & "' "
        Else
            strNat = ""
        End If

        If CodigoCuenta.Text = "" Then Exit Sub
        ' Single quotes in the typed code are doubled; Naturaleza is inserted as given.
        strSql = "SELECT * FROM contabilidad WHERE cod_cue='" & Replace(CodigoCuenta.Text, "'", "''") & "' AND anno_con=" & g_intAñoProcesar & " AND  tradicional='S' and (rec_mov='S' OR aux_ter='S') " & strNat
        Dt = f_dtDataTable(strSql, g_strConexion)
        If Dt.Rows.Count = 0 Then

            ' After the selector, the lookup runs again on the same code box and name box.
            SeleccionarNuevaCuentaContable(CodigoCuenta.Text, Naturaleza, True, 0)
            BuscarCuentaContable(CodigoCuenta, NombreCuenta, Naturaleza)

            Exit Sub
        End If

        ' A row found only through aux_ter 'S' has Rec_Mov 'N'. The selector still opens, but the
        ' found row's id and name are stored anyway by the next two lines.
        If Dt.Rows(0)("Rec_Mov") = "N" Then
            NombreCuenta.Text = ""
            SeleccionarNuevaCuentaContable(CodigoCuenta.Text, Naturaleza, True, 0)
        End If
        CodigoCuenta.Tag = Dt.Rows(0)("ide_contabilidad")
        NombreCuenta.Text = Dt.Rows(0)("Nom_Cue")
Salir:

        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Same flow as the three-argument BuscarCuentaContable, but without the tradicional 'S'
    ''' filter, and the name comes from Nom_Cue_niif; repeated lookups call this niif version.
    ''' </summary>
    Friend Sub BuscarCuentaContableniif(ByVal CodigoCuenta As SySObjects.SySTextBox, ByVal NombreCuenta As TextBox, ByVal Naturaleza As String)
        Dim Dt As DataTable
        Dim strSql As String
        Dim strNat As String

        On Error GoTo Salir
        NombreCuenta.Text = ""
        If Naturaleza.Length <> 0 Then
            strNat = " AND nat_cue='" & Naturaleza & "' "
        Else
            strNat = ""
        End If

        If CodigoCuenta.Text = "" Then Exit Sub
        strSql = "SELECT * FROM contabilidad WHERE cod_cue='" & Replace(CodigoCuenta.Text, "'", "''") & "' AND anno_con=" & g_intAñoProcesar & " AND (rec_mov='S' OR aux_ter='S') " & strNat
        Dt = f_dtDataTable(strSql, g_strConexion)
        If Dt.Rows.Count = 0 Then

            SeleccionarNuevaCuentaContable(CodigoCuenta.Text, Naturaleza, True, 0)
            BuscarCuentaContableniif(CodigoCuenta, NombreCuenta, Naturaleza)

            Exit Sub
        End If

        If Dt.Rows(0)("Rec_Mov") = "N" Then
            NombreCuenta.Text = ""
            SeleccionarNuevaCuentaContable(CodigoCuenta.Text, Naturaleza, True, 0)
        End If
        CodigoCuenta.Tag = Dt.Rows(0)("ide_contabilidad")
        NombreCuenta.Text = Dt.Rows(0)("Nom_Cue_niif")
Salir:

        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    'Busca la cuenta contable
    Friend Sub BuscarCuentaContable(ByVal Naturaleza As String)
        Dim Dt As DataTable
        Dim strSql As String
        Dim strNat As String
        If Naturaleza.Length <> 0 Then
            strNat = " AND nat_cue='" & Naturaleza & "'"
        Else
            strNat = ""
        End If

        txtNombreCuentaContable.Text = ""
        txtCodigoContable.Tag = ""
        On Error GoTo Salir


        strSql = "SELECT * FROM Contabilidad WHERE cod_cue='" & Replace(txtCodigoContable.Text, "'", "''") & "' AND anno_con=" & g_intAñoProcesar & " AND  (rec_mov='S' OR aux_ter='S') "
        Dt = f_dtDataTable(strSql, g_strConexion)
        If Dt.Rows.Count = 0 Then
            MsgBox("Código incorrecto.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            SeleccionarNuevaCuentaContable(txtCodigoContable.Text, "", True, 0)
            BuscarCuentaContable("")
            Exit Sub
        End If
        txtCodigoContable.Tag = Dt.Rows(0)("ide_contabilidad")
        txtNombreCuentaContable.Text = Dt.Rows(0)("nom_cue")
Salir:

        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Same flow as the debit selector, applied to the credit account boxes.
    ''' </summary>
    Private Sub btnSeleccionarCodigoContablei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoContablei.Click
        txtNombreCuentaContablei.Text = ""
        SeleccionarNuevaCuentaContable(txtCodigoContablei.Text, "", True, g_intAñoProcesar)
        BuscarCuentaContable(txtCodigoContablei, txtNombreCuentaContablei, "")
    End Sub


    ''' <summary>
    ''' Same rule as the debit box: an empty code clears only the name, not the Tag.
    ''' </summary>
    Private Sub txtCodigoContablei_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContablei.Leave
        txtNombreCuentaContablei.Text = ""
        If txtCodigoContablei.Text = "" Then Exit Sub
        BuscarCuentaContable(txtCodigoContablei, txtNombreCuentaContablei, "")
    End Sub

    Private Sub txtCodigoContablei_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContablei.TextChanged

    End Sub

    Private Sub txtObservacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObservacion.TextChanged

    End Sub

    Private Sub txtCodigoContable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoContable.TextChanged

    End Sub

    ''' <summary>
    ''' The niif debit box uses the niif lookup, so its name comes from Nom_Cue_niif.
    ''' </summary>
    Private Sub txtCodigoContableniif_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContableniif.Leave
        txtNombreCuentaContableniif.Text = ""
        If txtCodigoContableniif.Text = "" Then Exit Sub
        BuscarCuentaContableniif(txtCodigoContableniif, txtNombreCuentaContableniif, "")
    End Sub

    Private Sub txtCodigoContableniif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoContableniif.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the selector with the processing year, then resolves the niif debit code with the niif
    ''' lookup.
    ''' </summary>
    Private Sub btnSeleccionarCodigoContableniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoContableniif.Click
        txtNombreCuentaContableniif.Text = ""
        SeleccionarNuevaCuentaContable(txtCodigoContableniif.Text, "", True, g_intAñoProcesar)
        BuscarCuentaContableniif(txtCodigoContableniif, txtNombreCuentaContableniif, "")

    End Sub

    ''' <summary>
    ''' Same as the niif debit selector, applied to the niif credit boxes.
    ''' </summary>
    Private Sub btnSeleccionarCodigoContableiniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoContableiniif.Click
        txtNombreCuentaContableiniif.Text = ""
        SeleccionarNuevaCuentaContable(txtCodigoContableiniif.Text, "", True, g_intAñoProcesar)
        BuscarCuentaContableniif(txtCodigoContableiniif, txtNombreCuentaContableiniif, "")

    End Sub

    ''' <summary>
    ''' An empty niif credit code clears only its name, leaving its Tag for saving.
    ''' </summary>
    Private Sub txtCodigoContableiniif_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoContableiniif.Leave
        txtNombreCuentaContableiniif.Text = ""
        If txtCodigoContableiniif.Text = "" Then Exit Sub
        BuscarCuentaContableniif(txtCodigoContableiniif, txtNombreCuentaContableiniif, "")

    End Sub

    Private Sub txtCodigoContableiniif_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoContableiniif.TextChanged

    End Sub
End Class
