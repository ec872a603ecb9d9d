' Registers a new table record (code and name) in "mesas" or renames an existing one, depending on
' the global g_blnEditando flag. The save button validates the fields, asks for confirmation, then
' runs the INSERT or UPDATE inside a transaction on the shared connection cn. That transaction is
' kept in the global g_Tran, so the error handler can roll it back. The form also has helpers that
' compute a next parking entry number and print a Crystal Reports ticket.
Imports SqlS
Imports pg
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmmesasregistro

    Friend strCodigoTercero As String

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing images in the shared image list are ignored, so the form still loads without
        ' button icons.
        On Error Resume Next
        With mdisysfacturacion
            Me.btnGuardar.Image = .img.Images("guardar")
            Me.btnCancelar.Image = .img.Images("cerrar")
        End With
        On Error GoTo 0
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Sub New()
        InitializeComponent()
        On Error Resume Next
        On Error GoTo 0
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        f_blnDatosCorrectos = False

        If Me.txtcodigo.Text = "" Then
            MessageBox.Show("Debe ingresar un codigo", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.txtcodigo.Focus()
            Exit Function
        End If

        If Me.txtnombre.Text = "" Then
            MessageBox.Show("Debe ingresar ub nombre.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Me.txtnombre.Focus()
            Exit Function
        End If

        Select Case g_blnEditando
            Case False
                ' Single quotes are doubled so the typed code stays inside the SQL string literal.
                ' The lookup runs on cn within g_Tran.
                If f_blnEncontrado("mesas", "codigo='" & Replace(Me.txtcodigo.Text, "'", "''") & "'", "codigo", cn, g_Tran) Then
                    MessageBox.Show("El codigo que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Me.txtcodigo.Focus()
                    Exit Function
                End If

            Case True 'En edición, comprueba si está duplicado
                If f_blnEncontrado("alm_bonos", "cod_bono='" & Replace(Me.txtnombre.Text, "'", "''") & "' AND cod_bono<> '" & Replace(Me.txtnombre.Text, "'", "''") & "'", "cod_bono", g_strConexion) Then
                    MessageBox.Show("El número del bono que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Me.txtnombre.Focus()
                    Exit Function
                End If
        End Select

        f_blnDatosCorrectos = True
    End Function

    Private Sub GuardarRegistro()
        Dim blnValor As Boolean = True
        Dim strNumeroMaximo As String
        Dim dtConsulta As DataTable

        ' g_blnEditando picks the statement: False inserts a new row, True updates the name of the
        ' row whose code matches.
        Select Case g_blnEditando
            Case False
                ' The transaction goes into the global g_Tran rather than a local variable, so
                ' btnGuardar_Click's Catch can pass it to DeshacerTransaccion if the statement
                ' fails.
                g_Tran = cn.BeginTransaction
                f_intSQL("INSERT INTO mesas (codigo, nombre) VALUES('" & Replace(txtcodigo.Text, "'", "''") & _
                         "','" & Replace(txtnombre.Text, "'", "''") & "');", cn, g_Tran)
            ' blnValor is always True here, so this branch is the edit case.
            Case blnValor
                g_Tran = cn.BeginTransaction
                f_intSQL("UPDATE mesas SET nombre='" & Replace(txtnombre.Text, "'", "''") & "' WHERE codigo= '" & Replace(txtcodigo.Text, "'", "''") & "'", cn, g_Tran)
        End Select


        ' A single commit covers whichever branch ran. It is reached only if f_intSQL did not
        ' throw.
        g_Tran.Commit()

        txtcodigo.Text = ""

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        If g_blnEditando Then Me.Close()

        Me.Close()
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Try

            ' Validation comes before the confirmation prompt. Answering No returns before any
            ' transaction is opened.
            If Not f_blnDatosCorrectos() Then Exit Sub
            If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
            GuardarRegistro()

        Catch ex As Exception
            Dim strMensaje As String = ""
            ' f_blnError is given an empty message, then the open transaction is undone.
            f_blnError(strMensaje)
            DeshacerTransaccion(g_Tran)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmmesasregistro_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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

    Private Function NumeroMaximo() As String
        NumeroMaximo = String.Empty
        Try
            ' When f_Val reads 0 from the next-maximum value of cod_ingreso, the result is forced
            ' to 1. Otherwise the next-maximum string is fetched again and returned; the Integer 1
            ' is stored as the string "1".
            If f_Val(f_strMaximoMas1("alm_parqueadero", "cod_ingreso", cn, Nothing)) = 0 Then
                NumeroMaximo = 1
            Else
                NumeroMaximo = f_strMaximoMas1("alm_parqueadero", "cod_ingreso", cn, Nothing)
            End If
        Catch ex As Exception
            Dim strMensaje As String = ""
            f_blnError(strMensaje)
        End Try

    End Function


    Private Sub imprimir()
        Dim rd As New ReportDocument
        ' Any failure jumps to L0. A successful run also falls through to L0, where f_blnError
        ' decides whether g_Tran is undone.
        On Error GoTo L0
        rd.Load(My.Application.Info.DirectoryPath & "\Reportes\parqueadero.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Wrapping the values in single quotes makes Crystal treat the formula fields as string
        ' literals.
        rd.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
        rd.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
        rd.SetDataSource(f_dtDataTable("SELECT alm_parqueadero.*, alm_parqueadero_conf.* FROM alm_parqueadero, alm_parqueadero_conf WHERE cod_ingreso = '" & Replace(txtnombre.Text, "'", "''") & "'", g_strConexion))

        ' Prints one uncollated copy of pages 1 through 20.
        rd.PrintToPrinter(1, False, 1, 20)
L0:
        Dim strMensaje As String = ""
        If f_blnError(strMensaje) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

End Class
