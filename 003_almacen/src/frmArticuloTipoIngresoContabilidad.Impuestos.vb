' Looks up ledger accounts for the IVA and ICA codes typed on the form and shows their names, and
' refills the subgroup combo when a group is chosen. Each lookup reads the Contabilidad rows for
' the code and the year in g_intAñoProcesar, and narrows the result to aux_ter='S' rows when more
' than one row matches. It writes the account name into the matching text box, or clears it when
' nothing is found. The IVA lookups also fill the NIIF code and name when g_strNormaniif is "S".
' The IVA select button passes the typed code and search values to frmPlanContableSeleccionar and
' opens it as a modal dialog.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmArticuloTipoIngresoContabilidad   'Esta linea no se puede mover ni borrar
    Inherits System.Windows.Forms.Form

#Region "   CONTABILIDAD "

#Region "   Buscar"

    Public Sub BuscarCodigoIVA()
        ' Both an error and a normal finish reach L0, so pg.f_blnError is called either way, but
        ' the Exit Sub below skips it.
        On Error GoTo L0
        Dim myRegistro As DataTable

        ' Single quotes in the typed code are doubled so the code stays inside its SQL string
        ' literal.
        myRegistro = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" + Replace(txtCodigoIVA.Text, "'", "''") + "' AND tradicional='S' and anno_con = " + CStr(g_intAñoProcesar), g_strConexion)
        ' For example, if two rows match, the query is re-run with aux_ter='S'; if that returns
        ' none, the else branch clears the names.
        If myRegistro.Rows.Count > 1 Then myRegistro = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoIVA.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional='S' and aux_ter='S'", g_strConexion)
        If myRegistro.Rows.Count <> 0 Then

            ' When both flags are "N", focus goes back to the code box and the name boxes keep
            ' their previous text.
            If myRegistro.Rows(0).Item("Rec_Mov") = "N" And myRegistro.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoIVA.Focus()
                Exit Sub
            End If

            If g_strNormaniif = "S" Then
                ' This check always passes, because the query only returns rows with
                ' tradicional='S'.
                If myRegistro.Rows(0).Item("tradicional") = "S" Then
                    txtCodigoIVAniif.Text = myRegistro.Rows(0).Item("cod_cue_niif")
                    txtCuentaIVAniif.Text = myRegistro.Rows(0).Item("nom_cue_niif")
                End If
            End If

            txtCuentaIVA.Text = myRegistro.Rows(0).Item("nom_cue")
        Else
            ' Both the traditional name and the NIIF name are cleared, so no stale NIIF value is
            ' left showing.
            txtCuentaIVA.Text = ""
            txtCuentaIVAniif.Text = ""
        End If
L0:
        Dim str As String = ""
        pg.f_blnError(str)
    End Sub

    Public Sub BuscarCodigoICA()
        On Error GoTo L0
        Dim myRegistro As DataTable

        ' Follows the same steps as the IVA lookup but fills only the ICA name.
        myRegistro = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" + Replace(txtCodigoICA.Text, "'", "''") + "' AND tradicional='S' and anno_con = " + CStr(g_intAñoProcesar), g_strConexion)
        If myRegistro.Rows.Count > 1 Then myRegistro = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoICA.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional='S' and aux_ter='S'", g_strConexion)
        If myRegistro.Rows.Count <> 0 Then

            If myRegistro.Rows(0).Item("Rec_Mov") = "N" And myRegistro.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoICA.Focus()
                Exit Sub
            End If

            If g_strNormaniif = "S" Then
                If myRegistro.Rows(0).Item("tradicional") = "S" Then

                End If
            End If

            txtCuentaICA.Text = myRegistro.Rows(0).Item("nom_cue")
        Else
            txtCuentaICA.Text = ""
        End If
L0:
        Dim str As String = ""
        pg.f_blnError(str)
    End Sub

    Public Sub BuscarCodigoIVAniif()
        On Error GoTo L0
        Dim myRegistro As DataTable

        ' Here the search uses the NIIF code, and cod_cue_niif > '0' leaves out rows whose NIIF
        ' code is empty.
        myRegistro = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" + Replace(txtCodigoIVAniif.Text, "'", "''") + "' AND cod_cue_niif > '0' and anno_con = " + CStr(g_intAñoProcesar), g_strConexion)
        If myRegistro.Rows.Count > 1 Then myRegistro = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif = '" & Replace(txtCodigoIVAniif.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND cod_cue_niif > '0' and aux_ter='S'", g_strConexion)
        If myRegistro.Rows.Count <> 0 Then

            If myRegistro.Rows(0).Item("Rec_Mov") = "N" And myRegistro.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoIVAniif.Focus()
                Exit Sub
            End If

            txtCuentaIVAniif.Text = myRegistro.Rows(0).Item("nom_cue_niif")

        Else
            txtCuentaIVAniif.Text = ""
        End If
L0:
        Dim str As String = ""
        pg.f_blnError(str)
    End Sub

#End Region

    Private Sub btnSeleccionarCodigoIVA_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoIVA.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo ingreso enlace iva"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = txtCodigoIVA.Text
            .ShowDialog()
        End With
    End Sub

#End Region

#Region "   FORMATO GRID"

    Private Sub grp_Enter(sender As Object, e As EventArgs) Handles grp.Enter

    End Sub

#End Region

#Region "   CODE"

#Region "       COMBO GRUPO"

    Private Sub cboGrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGrupo.SelectedIndexChanged
        Dim sTABLAS As String
        Dim sCAMPOS As String
        Dim sCODIGO As String
        Dim sFILTRO As String
        Dim sORDEN As String

        ' The subgroup list is refilled only when a group is shown; otherwise cboSubgrupo keeps
        ' its current items.
        If cboGrupo.Text <> "" Then
            'SUBGRUPO ...
            sTABLAS = "alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo"
            sCAMPOS = "cod_subgrupo + ' -> ' +  nom_subgrupo"
            sCODIGO = "cod_subgrupo"
            ' The group code comes from the selected item's itemdata, not from its visible text.
            sFILTRO = "alm_grupo.cod_grupo ='" & Replace(CStr(cboGrupo.Items(cboGrupo.SelectedIndex).itemdata), "'", "''") & "'"
            sORDEN = "nom_subgrupo"
            ' Loads cboSubgrupo with the subgroups of the chosen group, shown as "code -> name"
            ' and ordered by name.
            SqlS.LlenarObjeto(sTABLAS, sCAMPOS, sCODIGO, sFILTRO, sORDEN, cboSubgrupo, g_strConexion, -1)
        End If
    End Sub

#End Region

#End Region

End Class
