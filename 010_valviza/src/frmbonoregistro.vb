Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports SySObjects.Ctype
Imports SySObjects.SqlStatement
''' <summary>
''' Form that issues a points bono to a client: it checks the points to pay against the accumulated
''' points, then in one transaction writes the remaining points back to the client's tercero row and
''' inserts the alm_bonos record.
''' </summary>
Public Class frmbonoregistro 
    ''' <summary>
    ''' GuardarRegistro sets this on insert to the next tercero code padded to five digits; being
    ''' Friend, other forms in the assembly can read it.
    ''' </summary>
    Friend strCodigoTercero As String
#Region "Form Rutinas"
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------
        On Error Resume Next
        Dim strMes As String
        With mskFecIni1
            ' The start date shows today in dd/MM/yyyy, the same layout that f_strFormatoFecha
            ' turns into yyyyMMdd elsewhere.
            .Text = Format(Now, "dd/MM/yyyy")
            strMes = Month(CDate(f_strFormatoFecha(.Text, "yyyyMMdd")))
        End With
        '----------------------------------
        With mdisysfacturacion
            ' Button images are looked up by key in the image list of the main MDI form.
            btnGuardar.Image = .img.Images("guardar")
            btnCancelar.Image = .img.Images("cerrar")
        End With
        On Error GoTo 0
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub
    Public Sub New()
        InitializeComponent()
        ' The suggested bono code is filled in the constructor, before Load runs, so each new
        ' instance proposes the next code.
        txtcodigobono.Text = NumeroMaximo()
        On Error Resume Next
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, moving focus to the offending field; the
    ''' result stays False unless all pass and it is set True below. Example: 150 points to pay
    ''' against 100 accumulated shows the warning and returns False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnSi As Boolean = True
        If txtcodigobono.Text = "" Then
            MessageBox.Show("Debe ingresar el codigo del bono.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            txtcodigobono.Focus()

        ElseIf txtpuntospagados.Text = "" Then
            MessageBox.Show("Debe ingresar los puntos a pagar.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            txtpuntospagados.Focus()

        ElseIf f_Val(txtpuntospagados.Text) > f_Val(txtpuntosacumulados.Text) Then
            MessageBox.Show("Los puntos a pagar no pueden ser mayores que los puntos acumulados.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            txtpuntospagados.Focus()

        ElseIf IsDate(mskFecfin1.Text) = False Then
            MessageBox.Show("Debe ingresar una fecha de vencimiento valida.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            mskFecfin1.Focus()
        Else
            Select Case g_blnEditando
                Case False
                    ' For a new record the duplicate lookup runs on the open connection cn within
                    ' g_Tran.
                    If f_blnEncontrado("alm_bonos", "cod_bono='" & SqlTexto(txtcodigobono.Text) & "'", "cod_bono", cn, g_Tran) = True Then
                        MessageBox.Show("El número del bono que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        txtcodigobono.Focus()
                        Exit Function
                    End If
                Case blnSi
                    ' In edit mode the lookup goes through the connection string instead of cn and
                    ' g_Tran.
                    If f_blnEncontrado("alm_bonos", "cod_bono='" & SqlTexto(txtcodigobono.Text) & "' AND cod_bono<> '" & SqlTexto(txtcodigobono.Text) & "'", "cod_bono", g_strConexion) Then
                        MessageBox.Show("El número del bono que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        txtcodigobono.Focus()
                        Exit Function
                    End If
            End Select
            f_blnDatosCorrectos = True
        End If

    End Function
    ''' <summary>
    ''' The transaction is stored in the shared g_Tran so btnGuardar_Click can roll it back with
    ''' DeshacerTransaccion if any statement throws; Commit is reached only after both statements
    ''' run.
    ''' </summary>
    Private Sub GuardarRegistro()
        Dim fv As Boolean = True
        Dim c As Double
        Dim rt As String = ""
        g_Tran = cn.BeginTransaction
        Select Case g_blnEditando
            Case False
                strCodigoTercero = f_strCompletarCeros(f_strMaximoMas1("tercero", "Cod_Ter", g_strConexion), 5)
                ' Each text value goes through SqlTexto; the state is fixed to 'E', the due date
                ' is converted to yyyyMMdd, and points and value pass through Str, which puts a
                ' leading space before non-negative numbers.
                rt = "INSERT INTO alm_bonos (cod_bono, cod_ter, nit_ter, nom_ter, rep_legal, dir_ter, tel_ter, email, est_bono, fec_vencimiento, valor_puntos, valor, tipo_bono,  fax_tercero) " & _
              " VALUES('" & SqlTexto(txtcodigobono.Text) & "'," & _
              "'" & SqlTexto(txtIde.Text) & "'," & _
              "'" & SqlTexto(txtIdentificacion.Text) & "'," & _
              "'" & SqlTexto(txtCliente.Text) & "'," & _
              "'" & SqlTexto(txtRepresentanteLegal.Text) & "'," & _
              "'" & SqlTexto(txtDireccion.Text) & "'," & _
              "'" & SqlTexto(txtTelefonos.Text) & "'," & _
              "'" & SqlTexto(txtCorreo.Text) & "'," & _
              "'E','" & f_strFormatoFecha(mskFecfin1.Text, "yyyyMMdd") & "','" & Str(txtpuntospagados.Text) & "','" & Str(txtvalorbono.Text) & "','" & SqlTexto(cbotipobono.Text) & "','" & SqlTexto(txtFax.Text) & "')"
                ' Remaining points after paying, e.g. 100 accumulated minus 40 paid gives 60,
                ' which is stored in cod_dependencia of the client whose code is in txtIde.
                c = f_Val(txtpuntosacumulados.Text) - f_Val(txtpuntospagados.Text)
                ' The client update runs before the bono insert, both inside g_Tran.
                f_intSQL("UPDATE tercero SET cod_dependencia ='" & f_Val(c) & "'" & _
                       "WHERE cod_ter = '" & SqlTexto(txtIde.Text) & "'", cn, g_Tran)
                f_intSQL(rt, cn, g_Tran)

            Case fv

        End Select


        g_Tran.Commit()

        '------------------------------------------------------------------------
        'vaciando las cajas de texto
        '------------------------------------------------------------------------
        txtIde.Text = ""
        ' Only the client fields are cleared; the bono code, points and value keep their text.
        txtIdentificacion.Text = ""
        txtCliente.Text = ""
        txtRepresentanteLegal.Text = ""
        txtTelefonos.Text = ""
        txtFax.Text = ""
        txtDireccion.Text = ""
        txtCorreo.Text = ""

        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ' Rerunning the search on frmClientes refreshes that form's list after the save.
        With frmClientes
            .btnBuscar_Click(.btnBuscar, New EventArgs)
        End With
        If g_blnEditando = True Then Me.Close()
        Me.Close()
        txtIdentificacion.Focus()
    End Sub
#End Region
#Region "BUTTONS CLICK"

    ''' <summary>
    ''' Flow is validate, ask for confirmation, then save; any exception shows the error and rolls
    ''' back g_Tran.
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Try
            If f_blnDatosCorrectos() = False Then Exit Sub
            ' Answering No leaves the database untouched and the form open.
            If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
            GuardarRegistro()
        Catch ex As Exception
            f_blnError("")
            DeshacerTransaccion(g_Tran)
        End Try
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmbonoregistro_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub



    Private Sub txtpuntospagados_Enter(sender As Object, e As EventArgs) Handles txtpuntospagados.Enter

        ' Bono value is points times 4, e.g. 25 points gives 100, then spelled out in upper case
        ' with the monedapais and monedapais1 currency words.
        txtvalorbono.Text = f_Val(txtpuntospagados.Text) * 4
        lblValorLetras.Text = UCase(f_strNumeroPalabra(f_Val(txtvalorbono.Text), " " & monedapais, monedapais1 & "", 0))
    End Sub

    Private Sub txtpuntospagados_TextChanged(sender As Object, e As EventArgs) Handles txtpuntospagados.TextChanged
        ' Typing reuses the Enter handler, so the value and the words update on every keystroke.
        txtpuntospagados_Enter(sender, e)
    End Sub

    Private Sub cbotipobono_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbotipobono.SelectedIndexChanged
        ' Changing the bono type recomputes with the same factor of 4; the type does not change
        ' the value.
        txtvalorbono.Text = f_Val(txtpuntospagados.Text) * 4
        lblValorLetras.Text = UCase(f_strNumeroPalabra(f_Val(txtvalorbono.Text), " " & monedapais, monedapais1 & "", 0))
    End Sub
    Private Sub txtvalorbono_TextChanged(sender As Object, e As EventArgs) Handles txtvalorbono.TextChanged
        ' Assigning txtvalorbono from the handlers above also raises this event, so the words
        ' follow any value set in code or typed by hand.
        lblValorLetras.Text = UCase(f_strNumeroPalabra(f_Val(txtvalorbono.Text), " " & monedapais, monedapais1 & "", 0))
    End Sub
    Private Sub lblValorLetras_Click(sender As Object, e As EventArgs) Handles lblValorLetras.Click

    End Sub

#End Region
#Region "Funciones bono"

    ''' <summary>
    ''' Takes max plus one of alm_bonos.cod_bono and falls back to "1" when that result evaluates to
    ''' 0 under f_Val; on an exception it shows the error and returns Nothing, leaving the code box
    ''' empty so validation asks for a code.
    ''' </summary>
    Private Function NumeroMaximo() As String
        Dim strResultado As String = String.Empty
        '--------------------------------------------------------------------------------------
        Try
            If f_Val(f_strMaximoMas1("alm_bonos", "cod_bono", cn, Nothing)) = 0 Then
                strResultado = "1"
            Else
                strResultado = f_strMaximoMas1("alm_bonos", "cod_bono", cn, Nothing)
            End If
        Catch ex As Exception
            f_blnError("")
            Exit Function
        End Try

        Return strResultado
    End Function

    Private Function SqlTexto(ByVal strValor As String) As String
        ' Doubles single quotes so text can sit inside quoted SQL literals, e.g. O'Neil becomes
        ' O''Neil.
        Return Replace(strValor, "'", "''")
    End Function

#End Region

End Class
