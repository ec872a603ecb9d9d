''' <summary>
''' Registers a vehicle's entry into the parking lot. The constructor proposes the next entry
''' number, and loading the form fills in today's date and the current time. Saving first validates
''' the input and asks for confirmation. It then inserts one row into alm_parqueadero inside a
''' transaction kept in the global g_Tran on the shared connection Cn, prints a ticket and refreshes
''' frmparqueadero. The transaction is committed in GuardarRegistro, or passed to
''' DeshacerTransaccion from the Catch in btnGuardar_Click if anything throws.
''' </summary>
Public Class frmparqueaderoregistro
    ''' <summary>
    ''' Set during each save to the next tercero code, padded by f_strCompletarCeros to width 5;
    ''' Friend so other code in the assembly can read it.
    ''' </summary>
    Friend strCodigoTercero As String
    '-------------------------------------------------------
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing image key or a failed date conversion will not stop the form from opening;
        ' normal error handling returns at the end.
        On Error Resume Next
        Dim StrMes As String
        ' The dd/MM/yyyy text is what f_dtmFecha reads back when the row is saved.
        mskFec.Text = Format(Now, "dd/MM/yyyy")
        StrMes = Month(f_strFormatoFecha(mskFec.Text, "yyyyMMdd"))
        ' The entry time is taken when the form loads, not when it is saved, in 24-hour form such
        ' as 14:05:09.
        txthora.Text = Now.ToString("HH:mm:ss")
        ' The button icons come from the image list of the main form, so that form must already
        ' exist.
        With mdisysfacturacion
            btnGuardar.Image = .img.Images.Item("guardar")
            btnCancelar.Image = .img.Images.Item("cerrar")
        End With
        On Error GoTo 0
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    '-------------------------------------------------------
    Public Sub New()
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        txtcodigo.Text = NumeroMaximo()
        On Error Resume Next

        On Error GoTo 0
    End Sub
    '-------------------------------------------------------
    Private Function f_blnDatosCorrectos() As Boolean
        Dim dtmFecha As Date
        ' Checks run in order and stop at the first failure, focusing that control; any Exit
        ' Function leaves the result at its default of False.
        If txtIdentificacion.Text = "" Then
            MessageBox.Show("Debe ingresar la placa del vehiculo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtIdentificacion.Focus()
            Exit Function
        ElseIf mskFec.Text = "" Then
            MessageBox.Show("Debe ingresar una fecha  valida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            mskFec.Focus()
            Exit Function

        Else
            ' The global g_blnEditando picks the check: a new entry must not reuse an existing
            ' cod_ingreso, looked up through Cn and g_Tran.
            Select Case g_blnEditando
                Case False
                    ' Single quotes are doubled before going into the SQL literal, so A'1 becomes
                    ' A''1.
                    If f_blnEncontrado("alm_parqueadero", "cod_ingreso='" & Replace(txtcodigo.Text, "'", "''") & "'", "cod_ingreso", Cn, g_Tran) Then
                        MessageBox.Show("El número del ingreso que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        txtcodigo.Focus()
                        Exit Function
                    End If
                ' In edit mode the lookup runs against alm_bonos through g_strConexion instead of
                ' Cn.
                Case True
                    If f_blnEncontrado("alm_bonos", "cod_bono='" & Replace(txtcodigo.Text, "'", "''") & "' AND cod_bono<> '" & Replace(txtcodigo.Text, "'", "''") & "'", "cod_bono", g_strConexion) Then
                        MessageBox.Show("El número del bono que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        txtcodigo.Focus()
                        Exit Function
                    End If
            End Select
            ' Reached only when every check passed.
            f_blnDatosCorrectos = True
        End If
    End Function
    '-------------------------------------------------------
    Private Sub GuardarRegistro()
        Dim sqlParqueadero As String
        Dim dtParqueadero As DataTable
        Dim SQLCuentas As String

        ' CONTABILIDAD is joined twice, once under an alias, to bring both the debit and the
        ' credit account of the parking configuration.
        sqlParqueadero = "SELECT alm_parqueadero_conf.horario, alm_parqueadero_conf.valor,alm_parqueadero_conf.valor_hora, alm_parqueadero_conf.observacion, alm_parqueadero_conf.cod_contable_debito, alm_parqueadero_conf.cod_contable_credito,CONTABILIDAD.COD_CUE, CONTABILIDAD.NOM_CUE,CONTABILIDAD1.COD_CUE as cod_cuei, CONTABILIDAD1.NOM_CUE as nom_cuei FROM alm_parqueadero_conf INNER JOIN CONTABILIDAD ON alm_parqueadero_conf.cod_contable_debito = CONTABILIDAD.Ide_Contabilidad INNER JOIN CONTABILIDAD AS CONTABILIDAD1 ON alm_parqueadero_conf.cod_contable_credito = CONTABILIDAD1.Ide_Contabilidad "
        dtParqueadero = f_dtDataTable(sqlParqueadero, g_strConexion)

        ' The transaction is kept in the global so the Catch in btnGuardar_Click can pass it to
        ' DeshacerTransaccion if a later step throws.
        g_Tran = Cn.BeginTransaction()
        strCodigoTercero = f_strCompletarCeros(f_strMaximoMas1("tercero", "Cod_Ter", g_strConexion), 5)

        ' Exit time, duration and amount start as '0', and the exit date starts equal to the entry
        ' date. The accounts come from the first configuration row, so an empty configuration
        ' table throws here.
        SQLCuentas = "INSERT INTO alm_parqueadero (cod_ingreso, cod_placa, hora, fecha, hora_salida, fecha_salida , tiempo, valor, cod_debito, cod_credito ) " &
                           "  VALUES('" & Replace(txtcodigo.Text, "'", "''") & "','" & Replace(txtIdentificacion.Text, "'", "''") & "','" & Replace(txthora.Text, "'", "''") & "','" & f_dtmFecha(mskFec, False) & "','0','" &
                           f_dtmFecha(mskFec, False) & " ','0','0','" & f_strNulo(dtParqueadero.Rows(0).Item("cod_contable_debito")) & "','" & f_strNulo(dtParqueadero.Rows(0).Item("cod_contable_credito")) & "')"
        f_intSQL(SQLCuentas, Cn, g_Tran)
        ' The row is committed before the ticket is printed.
        g_Tran.Commit()

        txtIdentificacion.Text = ""
        txthora.Text = ""

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ' txtcodigo is left unchanged, so the printed ticket selects the entry just saved.
        imprimir()

        ' Refreshes the list on the parent form by calling its search handler directly.
        With frmparqueadero
            .btnBuscar_Click(.btnBuscar, New System.EventArgs())
        End With
        If g_blnEditando Then
            Me.Close()
        End If
        Me.Close()
        txtIdentificacion.Focus()
    End Sub
    '-------------------------------------------------------
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try
            If Not f_blnDatosCorrectos() Then
                Exit Sub
            End If

            ' Answering No leaves without touching the database.
            If MsgBox("Desea guardar los cambios realizados?.", CType(MsgBoxStyle.Information + MsgBoxStyle.YesNo, MsgBoxStyle), My.Application.Info.ProductName) = MsgBoxResult.No Then
                Exit Sub
            End If
            GuardarRegistro()
        Catch ex As Exception
            ' Any exception, including one thrown after BeginTransaction, is reported and the
            ' transaction is handed to DeshacerTransaccion.
            f_blnError("")
            DeshacerTransaccion(g_Tran)
        End Try
    End Sub
    '-------------------------------------------------------
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmparqueaderoregistro_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub txtpuntospagados_Enter(sender As Object, e As EventArgs)
    End Sub

    Private Sub txtpuntospagados_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cbotipobono_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub txtvalorbono_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub lblValorLetras_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Returns "1" when f_Val of the next number is 0, otherwise the maximum plus one. On an error
    ''' it returns an empty string.
    ''' </summary>
    Private Function NumeroMaximo() As String
        NumeroMaximo = String.Empty
        Try
            If f_Val(f_strMaximoMas1("alm_parqueadero", "cod_ingreso", cn, Nothing)) = 0 Then
                NumeroMaximo = 1
            Else
                NumeroMaximo = f_strMaximoMas1("alm_parqueadero", "cod_ingreso", cn, Nothing)
            End If
        Catch ex As Exception
            f_blnError("")
        End Try
    End Function

    Private Sub imprimir()
        Dim objrreporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' Any report error jumps to L0, and a successful print also falls through to L0.
        On Error GoTo L0
        ' The report file is looked up under Reportes in the application folder.
        objrreporte.Load(My.Application.Info.DirectoryPath & "\Reportes\parqueadero.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' The text is wrapped in single quotes so the report formula treats it as a string.
        objrreporte.DataDefinition.FormulaFields().Item("entidad").Text = "'" & g_strNombreEntidad & "'"
        objrreporte.DataDefinition.FormulaFields().Item("informacion").Text = "'" & g_strInformacion & "'"
        ' Every configuration row is paired with the entry whose cod_ingreso matches.
        objrreporte.SetDataSource(f_dtDataTable("SELECT alm_parqueadero.*, alm_parqueadero_conf.* FROM alm_parqueadero, alm_parqueadero_conf WHERE cod_ingreso = '" & Replace(txtcodigo.Text, "'", "''") & "'", g_strConexion))

        ' Prints one uncollated copy of pages 1 to 20.
        objrreporte.PrintToPrinter(1, False, 1, 20)
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
        ' The report is closed and disposed on both the success and the error path.
        objrreporte.Close()
        objrreporte.Dispose()
    End Sub
End Class
