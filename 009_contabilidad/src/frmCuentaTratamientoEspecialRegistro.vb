''' <summary>
''' Edits the set of special-treatment account codes kept in con_cuenta_tratamiento_especial. On
''' construction BuscarCuenta copies the first row of that table into fourteen text boxes and
''' records in blnCuentaEncontrada whether a row existed. When the user confirms a save,
''' btnGuardar_Click opens a transaction on cn and stores it in g_Tran. It then calls GuardarCuenta,
''' which builds an INSERT or an UPDATE from the text boxes depending on that flag and runs it
''' through g_Tran. The form closes after a commit and stays open when saving throws.
''' </summary>
Public Class frmCuentaTratamientoEspecialRegistro
    ''' <summary>
    ''' Only BuscarCuenta sets this. It stays False until a row is read, and when True GuardarCuenta
    ''' issues an UPDATE instead of an INSERT.
    ''' </summary>
    Private blnCuentaEncontrada As Boolean

    ''' <summary>
    ''' Loading runs after InitializeComponent because BuscarCuenta writes into the text boxes that
    ''' call creates.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        BuscarCuenta()
    End Sub

    ''' <summary>
    ''' Doubles each single quote, so O'Hara becomes O''Hara and stays inside the quoted SQL literal
    ''' it is concatenated into.
    ''' </summary>
    Private Function Texto(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Relies on g_Tran already being open on cn, as btnGuardar_Click arranges; the statement only
    ''' becomes permanent when that transaction commits.
    ''' </summary>
    Private Sub GuardarCuenta()
        Dim strSQL As String


        ' Si la cuenta no está entonces Insertamos, de lo contrario Actualizamos
        If Not blnCuentaEncontrada Then

            ' Columns and values are listed in the same order. A new field must go at the same
            ' position in both lists, and also into the UPDATE and into BuscarCuenta.
            strSQL = "INSERT INTO con_cuenta_tratamiento_especial(" & _
                                "activo_disponible, " & _
                                "cuenta_bancos, " & _
                                "cuenta_deudores, " & _
                                "iva_generado, " & _
                                "iva_descontable, " & _
                                "iva_retenemos, " & _
                                "utilidad_patrimonio, " & _
                                "utilidad_inflacion, " & _
                                "utilidad_gastos, " & _
                                "perdida_patrimonio, " & _
                                "perdida_inflacion, " & _
                                "perdida_gastos, " & _
                                "cuenta_cobrar, " & _
                                "cuenta_pagar" & _
        ") VALUES('" & _
        Texto(txtActivo.Text) & "','" & _
        Texto(txtBancos.Text) & "','" & _
        Texto(txtDeudores.Text) & "','" & _
        Texto(txtIvaGenerado.Text) & "','" & _
        Texto(txtIvaDescontable.Text) & "','" & _
        Texto(txtIvaRetenemos.Text) & "','" & _
        Texto(txtExcPatrimonio.Text) & "','" & _
        Texto(txtExcInflacion.Text) & "','" & _
        Texto(txtExcGastos.Text) & "','" & _
        Texto(txtPerPatrimonio.Text) & "','" & _
        Texto(txtPerInflacion.Text) & "','" & _
        Texto(txtPerGastos.Text) & "','" & _
        Texto(txtCuentaCobrar.Text) & "','" & _
        Texto(txtCuentaPagar.Text) & _
        "')"

            SqlS.f_intSQL(strSQL, cn, g_Tran)
        Else
            ' Every text box is written back, including ones the user did not change.
            strSQL = "UPDATE con_cuenta_tratamiento_especial SET " & _
                     "activo_disponible ='" & Texto(txtActivo.Text) & "'," & _
                     "cuenta_bancos ='" & Texto(txtBancos.Text) & "'," & _
                     "cuenta_deudores ='" & Texto(txtDeudores.Text) & "'," & _
                     "iva_generado ='" & Texto(txtIvaGenerado.Text) & "'," & _
                     "iva_descontable ='" & Texto(txtIvaDescontable.Text) & "'," & _
                     "iva_retenemos ='" & Texto(txtIvaRetenemos.Text) & "'," & _
                     "utilidad_patrimonio ='" & Texto(txtExcPatrimonio.Text) & "'," & _
                     "utilidad_inflacion ='" & Texto(txtExcInflacion.Text) & "'," & _
                     "utilidad_gastos ='" & Texto(txtExcGastos.Text) & "'," & _
                     "perdida_patrimonio ='" & Texto(txtPerPatrimonio.Text) & "'," & _
                     "perdida_inflacion ='" & Texto(txtPerInflacion.Text) & "'," & _
                     "perdida_gastos ='" & Texto(txtPerGastos.Text) & "'," & _
                     "cuenta_cobrar ='" & Texto(txtCuentaCobrar.Text) & "'," & _
                     "cuenta_pagar ='" & Texto(txtCuentaPagar.Text) & "'"
            SqlS.f_intSQL(strSQL, cn, g_Tran)
        End If

    End Sub

    Private Sub frmCuentaTratamientoEspecialRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub BuscarCuenta()

        Try

            Dim dtb As DataTable
            Dim strSQL As String

            ' Only the first returned row is read, so the form works as if the table holds a
            ' single record.
            strSQL = "SELECT * FROM con_cuenta_tratamiento_especial"

            ' Uses the connection string g_strConexion rather than cn, so this read happens
            ' outside any save transaction.
            dtb = SqlS.f_dtDataTable(strSQL, g_strConexion)

            With dtb
                ' Si hay registro
                If .Rows.Count > 0 Then
                    txtActivo.Text = .Rows(0)("activo_disponible")
                    txtBancos.Text = .Rows(0)("cuenta_bancos")
                    txtDeudores.Text = .Rows(0)("cuenta_deudores")
                    txtIvaGenerado.Text = .Rows(0)("iva_generado")
                    txtIvaDescontable.Text = .Rows(0)("iva_descontable")
                    txtIvaRetenemos.Text = .Rows(0)("iva_retenemos")
                    txtExcPatrimonio.Text = .Rows(0)("utilidad_patrimonio")
                    txtExcInflacion.Text = .Rows(0)("utilidad_inflacion")
                    txtExcGastos.Text = .Rows(0)("utilidad_gastos")
                    txtPerPatrimonio.Text = .Rows(0)("perdida_patrimonio")
                    txtPerInflacion.Text = .Rows(0)("perdida_inflacion")
                    txtPerGastos.Text = .Rows(0)("perdida_gastos")
                    txtCuentaCobrar.Text = .Rows(0)("cuenta_cobrar")
                    txtCuentaPagar.Text = .Rows(0)("cuenta_pagar")

                    blnCuentaEncontrada = True
                Else
                    ' An empty table leaves every box blank, and the next save inserts a row.
                    blnCuentaEncontrada = False
                End If
            End With

        Catch ex As Exception
            ' A throw from the query or from any field copy lands here. Boxes filled so far keep
            ' their values, and the flag keeps its previous value (False on a new form).
            pg.f_blnError()
        End Try
    End Sub


    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Answering No returns before the progress bar or the transaction is touched.
        If MsgBox("¿Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub

        Try

            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True

            ' g_Tran is shared state that GuardarCuenta reads, so it must be assigned before that
            ' call.
            g_Tran = cn.BeginTransaction

            pgb.Value = 40
            GuardarCuenta()

            pgb.Value = 100
            g_Tran.Commit()

            pgb.Visible = False

            MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)
            Close()

        Catch ex As Exception
            ' Hiding the bar and undoing the transaction happen only when pg.f_blnError returns
            ' True. Either way the form stays open.
            If pg.f_blnError() Then
                pgb.Visible = False
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try
    End Sub


    Private Sub frmCuentaTratamientoEspecialRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing image key raises an error that is skipped, leaving that button without an
        ' image.
        On Error Resume Next
        btnGuardar.Image = frmImg.img.Images("guardar")
        btnCancelar.Image = frmImg.img.Images("cerrar")
    End Sub
End Class
