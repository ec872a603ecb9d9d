''' <summary>
''' Moves the ledger movement detail lines of one account to another account within a chosen year,
''' in one transaction. The year box is prefilled with the current year, and leaving either account
''' box, or picking an account with its selection button, looks up and shows that account's name.
''' Accepting runs the field checks, then confirms both accounts exist as movement accounts for that
''' year and caches the new account's name. Only then does it open a transaction on cn, rewrite each
''' matching detail row's code and name, and commit. Errors jump to a handler that undoes the
''' transaction when f_blnError returns True.
''' </summary>
Public Class frmCambiarCuentaContable

    ''' <summary>
    ''' Set by f_blnVerificar_Cuenta and written into every updated detail row, so verification must
    ''' run before Cambiar_Cuenta.
    ''' </summary>
    Dim strNombreCuentaNueva As String

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        txtAno.Text = g_intAñoActual

    End Sub

    Private Sub frmCambiarCuentaContable_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The result defaults to False and becomes True only if every check passes; checks run top to
    ''' bottom and stop at the first failure, focusing that box, e.g. old and new both "1105" gives
    ''' the must-differ message.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtAno.Text = "" Then
            MsgBox("Debe ingresar el año para el cambio de cuenta.", 64, g_strApp)
            txtAno.Focus()
        ElseIf txtCuentaAnterior.Text = "" Then
            MsgBox("Debe ingresar el código de la cuenta a cambiar.", 64, g_strApp)
            txtCuentaAnterior.Focus()
        ElseIf txtCuentaNueva.Text = "" Then
            MsgBox("Debe ingresar el código de la cuenta nueva.", 64, g_strApp)
            txtCuentaNueva.Focus()
        ElseIf txtCuentaAnterior.Text = txtCuentaNueva.Text Then
            MsgBox("El código de la nueva cuenta debe ser diferente a la cuenta anterior.", 64, g_strApp)
            txtCuentaNueva.Focus()
        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    Private Sub CargarCuenta(ByVal txtCodigoCuenta As TextBox, ByVal txtNombreCuenta As TextBox)
        Dim sIn As String
        Dim dt As DataTable

        ' An empty code clears the shown name without querying.
        If txtCodigoCuenta.TextLength = 0 Then
            txtNombreCuenta.Text = String.Empty
        Else
            ' Single quotes are doubled so typed values stay inside their SQL string literals.
            sIn = "SELECT nom_cue " & _
                  "FROM contabilidad " & _
                  "WHERE cod_cue ='" & Replace(Trim(txtCodigoCuenta.Text), "'", "''") & "' AND " & _
                  "anno_con ='" & Replace(Trim(txtAno.Text), "'", "''") & "' AND " & _
                  "rec_mov ='S' AND cod_ter='' AND " & _
                  "cod_cue BETWEEN '1' AND '999999999999' "
            dt = SqlS.f_dtDataTable(sIn, g_strConexion)
            ' An account with no match for the year also clears the name, so no earlier name is
            ' left showing.
            If dt.Rows.Count = 0 Then
                txtNombreCuenta.Text = String.Empty
            Else
                txtNombreCuenta.Text = dt.Rows(0)("nom_cue")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the old account, then the new one, by code, year and rec_mov 'S'; a missing old
    ''' account returns False before the new one is queried.
    ''' </summary>
    Private Function f_blnVerificar_Cuenta() As Boolean

        Dim dt As DataTable
        Dim sIn As String

        sIn = "SELECT * FROM contabilidad " & _
              "WHERE cod_cue ='" & Replace(Trim(txtCuentaAnterior.Text), "'", "''") & "' AND " & _
              "anno_con ='" & Replace(Trim(txtAno.Text), "'", "''") & "' AND rec_mov ='S'"
        dt = SqlS.f_dtDataTable(sIn, g_strConexion)
        If dt.Rows.Count = 0 Then
            MsgBox("La cuenta que desea cambiar no existe o no es una cuenta auxiliar en el plan contable.", 64, g_strApp)
            txtCuentaAnterior.Focus()
        Else
            sIn = "SELECT * FROM contabilidad " & _
              "WHERE cod_cue ='" & Replace(Trim(txtCuentaNueva.Text), "'", "''") & "' AND " & _
              "anno_con ='" & Replace(Trim(txtAno.Text), "'", "''") & "' AND rec_mov ='S'"
            dt = SqlS.f_dtDataTable(sIn, g_strConexion)
            If dt.Rows.Count = 0 Then
                MsgBox("La cuenta nueva no existe o no es una cuenta auxilair en el plan contable.", 64, g_strApp)
                txtCuentaNueva.Focus()
            Else
                strNombreCuentaNueva = dt.Rows(0)("nom_cue")
                f_blnVerificar_Cuenta = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Finds the old account's detail rows whose header date falls in the year, then updates each
    ''' by ide_det; with no rows nothing changes, yet the caller still commits and reports success.
    ''' </summary>
    Private Sub Cambiar_Cuenta()

        Dim sIn As String
        Dim dt As DataTable
        Dim i As Integer

        sIn = "SELECT * FROM view_con_encabezado_detalle " & _
              "WHERE cod_cue ='" & Replace(Trim(txtCuentaAnterior.Text), "'", "''") & "' AND YEAR(fec_enc) ='" & Replace(Trim(txtAno.Text), "'", "''") & "'"
        ' This read uses g_strConexion, while the updates below go through cn inside g_Tran.
        dt = SqlS.f_dtDataTable(sIn, g_strConexion)

        For i = 0 To dt.Rows.Count - 1
            sIn = "UPDATE con_detalle_movimiento " & _
                  "SET cod_cue ='" & Replace(Trim(txtCuentaNueva.Text), "'", "''") & "', " & _
                  "nom_cue ='" & Replace(strNombreCuentaNueva, "'", "''") & "' " & _
                  "WHERE ide_det ='" & dt.Rows(i)("ide_det") & "'"

            SqlS.f_intSQL(sIn, cn, g_Tran)
        Next

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

On Error GoTo L0

        Dim sIn As String

        If Not f_blnDatosCorrectos() Then Exit Sub
        If Not f_blnVerificar_Cuenta() Then Exit Sub

        ' The transaction must exist before Cambiar_Cuenta, whose updates all pass g_Tran, so the
        ' commit applies them together.
        g_Tran = cn.BeginTransaction

        Cambiar_Cuenta()

        g_Tran.Commit()

        MsgBox("Cambio realizado con éxito...", 64, g_strApp)

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()

        Exit Sub

L0:

        sIn = ""
        ' The transaction is undone only when f_blnError returns True.
        If f_blnError(sIn) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If


    End Sub

    Private Sub btnSeleccionarCuentaAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuentaAnterior.Click, btnSeleccionarCuentaNueva.Click
        ' The year is required first because the name lookup filters by it.
        If txtAno.TextLength = 0 Then
            MsgBox("Ingrese el año.", 64, g_strApp)
            txtAno.Focus()
            Exit Sub
        End If
        ' Both buttons share this handler and branch on the control Name, so renaming a button
        ' skips its case.
        Select Case CType(sender, Button).Name
            Case "btnSeleccionarCuentaAnterior"
                SelecccionarCuentaCambio(txtCuentaAnterior)
                ' Calling the Leave handler directly refreshes the shown name after selection.
                txtCuentaAnterior_Leave(Nothing, Nothing)
            Case "btnSeleccionarCuentaNueva"
                SelecccionarCuentaCambio(txtCuentaNueva)
                txtCuentaNueva_Leave(Nothing, Nothing)
        End Select
    End Sub

    Private Sub txtCuentaAnterior_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCuentaAnterior.Leave
        CargarCuenta(txtCuentaAnterior, txtNombreCuentaAnterior)
    End Sub

    Private Sub txtCuentaNueva_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCuentaNueva.Leave
        CargarCuenta(txtCuentaNueva, txtNombreCuentaNueva)
    End Sub

    Private Sub frmCambiarCuentaContable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
' Missing image resources are ignored so the form still loads; On Error GoTo 0 restores normal
' error handling.
On Error Resume Next
        Me.btnAceptar.Image = My.Resources.guardar16
        Me.btnCancelar.Image = My.Resources.cancelar16
On Error GoTo 0
    End Sub
End Class
