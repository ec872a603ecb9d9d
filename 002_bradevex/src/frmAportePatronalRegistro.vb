''' <summary>
''' Lets the user enter the name of an employer contribution, check it, and save it. It inserts a
''' new row or renames an existing one, depending on the shared flag Variables.g_blnEditando. A new
''' name is first checked against the names already stored. Each write runs inside a transaction
''' kept in Variables.g_Tran and is committed at once. The accept handler sends any runtime error to
''' a label that rolls that transaction back.
''' </summary>
Public Class frmAportePatronalRegistro

#Region "Declarar Funciones"

    ''' <summary>
    ''' Returns the default False after warning and focusing the box when the name is blank or only
    ''' spaces; only reaching the end returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreAporte.Text) = "" Then
            MsgBox("Debe ingresar el nombre del aporte.", MsgBoxStyle.Information, Variables.g_strApp)
            txtNombreAporte.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    Private Sub Guardar_Aporte_Patronal()

        Dim g_blnEditar As Boolean = True

        ' False selects the insert branch; the second Case compares against g_blnEditar, which is
        ' True, so True selects the update branch.
        Dim l_blnInserta As Boolean = Variables.g_blnEditando

        Select Case l_blnInserta
            Case False

                ' Single quotes are doubled so the name stays one SQL string literal, both in this
                ' lookup and in the insert and update below.
                If SqlS.f_blnEncontrado("nom_aporte_patronal", "nom_patronal ='" & Replace(Me.txtNombreAporte.Text, "'", "''") & "'", "ide_patronal", Variables.g_strConexion) Then
                    MsgBox("El aporte patronal ya encuentra registrado.", MsgBoxStyle.Information, Variables.g_strApp)
                    Me.txtNombreAporte.Focus()
                    Exit Sub

                Else

                    Variables.g_Tran = Variables.cn.BeginTransaction()

                    ' The new id comes from f_strMaximoMas1, which is given the same connection
                    ' and transaction as the insert.
                    SqlS.f_intSQL("INSERT INTO nom_aporte_patronal " & _
                       "(ide_patronal, nom_patronal) " & _
                       "VALUES ('" & SqlS.f_strMaximoMas1("nom_aporte_patronal", "ide_patronal", Variables.cn, Variables.g_Tran) & "'," & _
                       "'" & Replace(Me.txtNombreAporte.Text, "'", "''") & "')", Variables.cn, Variables.g_Tran)

                    Variables.g_Tran.Commit()
                End If

            Case g_blnEditar

                Variables.g_Tran = Variables.cn.BeginTransaction()

                ' The row to rename is taken from the ide_aporte cell of the current row in
                ' frmAportePatronal's grid, so that form must have a row selected.
                SqlS.f_intSQL(("UPDATE nom_aporte_patronal " & _
                              "SET nom_patronal ='" & Replace(Me.txtNombreAporte.Text, "'", "''") & "' " & _
                              "WHERE ide_patronal ='" & My.Forms.frmAportePatronal.dgvAportePatronal.Rows(My.Forms.frmAportePatronal.dgvAportePatronal.CurrentRow.Index).Cells("ide_aporte").Value & "'"), _
                              Variables.cn, Variables.g_Tran)

                Variables.g_Tran.Commit()
        End Select
        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
#End Region

#Region "Declarar Subs"
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The label is also reached after a normal save, so pg.f_blnError decides whether the
        ' transaction is rolled back.
        On Error GoTo L0

        Guardar_Aporte_Patronal()

L0:
        Dim l_sql As String = ""
        If pg.f_blnError(l_sql) Then
            Call SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If

    End Sub

    Private Sub frmAportePatronalRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form load even if an image cannot be assigned; GoTo 0 ends that.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The upper-cased caption is passed through the shared g_strEnviar before the selection
        ' form is shown modally.
        Variables.g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Patronal")
        My.Forms.frmSelCueContabilidad.ShowDialog()
        Me.btnAceptar.Focus()
    End Sub

#End Region

End Class
