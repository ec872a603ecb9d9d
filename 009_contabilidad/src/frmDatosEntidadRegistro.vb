''' <summary>
''' Shows the entity's configuration data (the entity itself, its representative and its treasurer)
''' in text boxes and writes the edits back. The constructor calls BuscarCuenta right after
''' InitializeComponent, so the fields are filled before Load runs. Saving goes through
''' btnGuardar_Click: it opens a transaction on the shared connection cn and stores it in the global
''' g_Tran, then GuardarCuenta passes g_Tran to the update before the commit. Load sets the button
''' images and locks the name and NIT fields unless g_strNombreServidor is "localhost".
''' </summary>
Public Class frmDatosEntidadRegistro
    Sub New()

        ' Llamada necesaria al diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.BuscarCuenta()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside its SQL string literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub GuardarCuenta()
        ' There is no WHERE clause, so every row of CONFIGURACION receives these values;
        ' Cod_Entidad is never written, so edits to txtCodigo are not saved.
        Dim sqlUpdate As String = "UPDATE CONFIGURACION SET Nit_Entidad ='" & TextoSql(Me.txtNit.Text) & "',Nom_Entidad ='" &
                         TextoSql(Me.txtNombre.Text) & "',Nom_Municipio ='" & TextoSql(Me.txtMunicipio.Text) & "',Dir_Entidad ='" &
                         TextoSql(Me.txtDireccion.Text) & "',Tel_Entidad ='" & TextoSql(Me.txtTelefono.Text) & "',Nit_Alcalde ='" &
                         TextoSql(Me.txtNitRepresentante.Text) & "',Nom_Alcalde ='" & TextoSql(Me.txtNombreRepresentante.Text) & "',Car_Alcalde ='" &
                         TextoSql(Me.txtCargoRepresentante.Text) & "',Nit_Tesorero ='" & TextoSql(Me.txtNitJefe.Text) & "',Nom_Tesorero ='" & TextoSql(Me.txtNombreJefe.Text) & "',Car_Tesorero ='" &
                         TextoSql(Me.txtCargoJefe.Text) & "';"

        ' Relies on g_Tran having been opened by btnGuardar_Click, so it must only be called
        ' inside that transaction.
        SqlS.f_intSQL(sqlUpdate, cn, g_Tran)
    End Sub

    Private Sub frmDatosEntidadRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarCuenta()
        Try
            Dim dtServer As DataTable
            Dim sql As String

            sql = "SELECT * FROM CONFIGURACION"
            dtServer = SqlS.f_dtDataTable(sql, g_strConexion)

            With dtServer
                ' Only the first row is read; an empty table leaves every field blank.
                If .Rows.Count > 0 Then
                    ' A NULL column is shown as an empty field; the later fields still load.
                    Me.txtCodigo.Text = .Rows(0).Item("Cod_Entidad").ToString()
                    Me.txtNit.Text = .Rows(0).Item("Nit_Entidad").ToString()
                    Me.txtNombre.Text = .Rows(0).Item("Nom_Entidad").ToString()
                    Me.txtDireccion.Text = .Rows(0).Item("Dir_Entidad").ToString()
                    Me.txtTelefono.Text = .Rows(0).Item("Tel_Entidad").ToString()
                    Me.txtMunicipio.Text = .Rows(0).Item("Nom_Municipio").ToString()
                    Me.txtNitRepresentante.Text = .Rows(0).Item("Nit_Alcalde").ToString()
                    Me.txtNombreRepresentante.Text = .Rows(0).Item("Nom_Alcalde").ToString()
                    Me.txtCargoRepresentante.Text = .Rows(0).Item("Car_Alcalde").ToString()
                    Me.txtNitJefe.Text = .Rows(0).Item("Nit_Tesorero").ToString()
                    Me.txtNombreJefe.Text = .Rows(0).Item("Nom_Tesorero").ToString()
                    Me.txtCargoJefe.Text = .Rows(0).Item("Car_Tesorero").ToString()
                End If
            End With
        Catch ex As Exception
            ' A failed query or a missing column ends loading here, so the fields after that point
            ' keep their previous text.
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If MsgBox("¿Desea guardar los cambios realizados?.", vbYesNo + vbQuestion, g_strApp) = vbNo Then
            Exit Sub
        End If

        Try
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True

            ' g_Tran is assigned before GuardarCuenta because that method reads it.
            g_Tran = cn.BeginTransaction()
            pgb.Value = 40
            Me.GuardarCuenta()
            pgb.Value = 100

            g_Tran.Commit()
            pgb.Visible = False
            MsgBox("Información almacenada con éxito.", vbInformation, g_strApp)

            Me.Close()
        Catch ex As Exception
            ' The rollback runs only when f_blnError returns True, and the form stays open either
            ' way.
            If pg.f_blnError("") = True Then
                pgb.Visible = False
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try
    End Sub

    Private Sub frmDatosEntidadRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing image key does not stop the server check that follows.
        On Error Resume Next
        btnGuardar.Image = frmImg.img.Images.Item("guardar")
        btnCancelar.Image = frmImg.img.Images.Item("cerrar")
        If g_strNombreServidor <> "localhost" Then
            Me.txtNombre.Enabled = False
            Me.txtNit.Enabled = False
        End If
    End Sub
End Class
