''' <summary>
''' Looks up an egress order by number and shows its date, type, counterpart and notes. Typing in
''' txtNumeroEgreso runs BuscarRegistro, which fills the fields from view_alm_orden_egreso. Choosing
''' a type runs Interno_Externo, which stores that type's interno_externo flag in
''' m_strInternoExterno and relabels the counterpart group. btnSeleccionar reads the same flag to
''' pick which selection dialog to open. Accept asks for confirmation and then calls GuardarRegistro
''' under an error handler that may roll back g_Transaccion.
''' </summary>
Public Class frmOrdenEgresoActualizar

    Public m_strCodTerceroCentro As String
    Private m_strInternoExterno As String

    Public Sub New()
        InitializeComponent()
        ' The combo is filled in the constructor, so it already holds the egress types before Load
        ' runs and before BuscarRegistro matches a type name.
        SqlS.LlenarObjeto("alm_orden_egreso_tipo", "nom_tipo_egreso", "cod_tipo_egreso", "", "nom_tipo_egreso", cboTipoEgreso, g_strConexion, -1)
    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        Return True
    End Function

    Private Sub GuardarRegistro()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The handler is set only after confirmation. L0 is reached after an error and after a
        ' normal return, and the rollback runs only when pg.f_blnError returns True.
        On Error GoTo L0

        GuardarRegistro()

L0:
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmOrdenEgresoActualizar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frmOrdenEgresoActualizar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing image in frmImg is ignored so the form still loads, and GoTo 0 restores normal
        ' error raising.
        On Error Resume Next
        btnAceptar.Image = My.Forms.frmImg.img.Images("Ok")
        btnCancelar.Image = My.Forms.frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BuscarRegistro()
        Dim dtTEgresoEnc As DataTable

        On Error GoTo L0

        With txtNumeroEgreso
            ' Single quotes in the typed number are doubled, so the text stays inside one quoted
            ' literal.
            dtTEgresoEnc = SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso WHERE num_egreso = '" & Replace(.Text, "'", "''") & "'", g_strConexion)

            If dtTEgresoEnc.Rows.Count <> 0 Then
                .Text = dtTEgresoEnc.Rows(0).Item("num_egreso")
                mskFechaEgreso.Text = Format(CDate(dtTEgresoEnc.Rows(0).Item("fec_egreso")), "dd/MM/yyyy")
                ' Selecting the type fires cboTipoEgreso_SelectedIndexChanged, which clears the
                ' identification and name boxes. Those boxes must therefore be filled after this
                ' line.
                pg.f_intEncontrarCombo(cboTipoEgreso, CStr(dtTEgresoEnc.Rows(0).Item("nom_tipo_egreso")))

                ' For "I" the box shows the centre code, otherwise it shows Nit_Ter.
                ' m_strCodTerceroCentro holds cod_ter_centro_utilidad in both cases.
                If dtTEgresoEnc.Rows(0).Item("interno_externo") = "I" Then
                    m_strCodTerceroCentro = dtTEgresoEnc.Rows(0).Item("cod_ter_centro_utilidad")
                    txtIdentificacionTercero.Text = dtTEgresoEnc.Rows(0).Item("cod_ter_centro_utilidad")
                Else
                    m_strCodTerceroCentro = dtTEgresoEnc.Rows(0).Item("cod_ter_Centro_Utilidad")
                    txtIdentificacionTercero.Text = dtTEgresoEnc.Rows(0).Item("Nit_Ter")
                End If

                txtTercero.Text = dtTEgresoEnc.Rows(0).Item("nom_ter")
                txtObservacion.Text = dtTEgresoEnc.Rows(0).Item("det_egreso")
            Else
                mskFechaEgreso.Text = "__/__/____"
                cboTipoEgreso.SelectedIndex = -1
                m_strCodTerceroCentro = ""
                txtIdentificacionTercero.Text = ""
                txtTercero.Text = ""
                txtObservacion.Text = ""
            End If

        End With

        pg.dtCerrar(dtTEgresoEnc)

L0:
        pg.f_blnError("")


    End Sub

    Private Sub txtNumeroEgreso_TextChanged(sender As Object, e As EventArgs) Handles txtNumeroEgreso.TextChanged
        If txtNumeroEgreso.Text <> "" Then
            BuscarRegistro()

        End If


    End Sub

    Private Sub cboTipoEgreso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoEgreso.SelectedIndexChanged
        If cboTipoEgreso.Text <> "" Then
            Interno_Externo()
        End If

        ' The boxes are cleared on every change, even when the combo is emptied, so no counterpart
        ' from the previous type remains.
        txtIdentificacionTercero.Text = ""
        txtTercero.Text = ""
    End Sub

    Private Sub Interno_Externo()
        Dim Integro As DataTable
        On Error GoTo L0
        Integro = SqlS.f_dtDataTable("SELECT *  " _
                                    & "FROM alm_orden_egreso_tipo " _
                                    & "WHERE cod_tipo_egreso = " & pg.ItemData(cboTipoEgreso), g_strConexion)

        If Integro.Rows.Count <> 0 Then
            m_strInternoExterno = Integro.Rows(0).Item("interno_externo")

            If m_strInternoExterno = "I" Then
                lblIdentificacion.Text = "Código:"
                lblNombre.Text = "Centro de utilidad:"
                grpTercero.Text = " Centro de utilidad "
            Else
                grpTercero.Text = " Proveedor "
                lblIdentificacion.Text = "Identificación:"
                lblNombre.Text = "Proveedor:"
            End If
        Else
            ' An unknown type leaves the flag empty, so btnSeleccionar opens no dialog.
            m_strInternoExterno = ""
        End If

        pg.dtCerrar(Integro)

L0:
        pg.f_blnError("")

    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        ' The cost-centre picker receives the current code in g_strEnviar, and whatever it leaves
        ' there is copied back.
        If m_strInternoExterno = "I" Then
            With frmCentroCostoSeleccionar
                .g_strEnviar = txtIdentificacionTercero.Text
                .ShowDialog()
                txtIdentificacionTercero.Text = .g_strEnviar
            End With
            Exit Sub
        End If

        ' The third-party picker receives a caller tag and the current code, and its result is not
        ' read back here.
        If m_strInternoExterno = "E" Then
            With frmTerceroSeleccionar
                .m_strEnviar = "Orden de Egreso Actualizar"
                .m_strCodigo = txtIdentificacionTercero.Text
                .ShowDialog()
            End With
            Exit Sub
        End If
    End Sub
End Class
