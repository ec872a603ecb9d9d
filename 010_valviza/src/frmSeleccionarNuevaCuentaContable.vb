''' <summary>
''' A lookup form that searches the CONTABILIDAD table for the accounts of one year and hands back
''' the code of the chosen account. Callers set the Friend fields before showing it. The year, the
''' nature and the check boxes narrow the query, and a preloaded code starts a search as soon as the
''' form loads. btnBuscar_Click checks the active search box and calls Buscar, which builds the SQL,
''' fills dgvDatos row by row and formats each row. The Seleccionar button and a double-click share
''' one selection path, which writes the chosen code back into m_strEnviar and closes the form.
''' </summary>
Public Class frmSeleccionarNuevaCuentaContable

    ''' <summary>
    ''' m_strEnviar works both ways: on entry it is a code prefix to search for, and after a
    ''' selection it holds the chosen cod_ value. m_strNaturalezaCuenta is read through .Length, so
    ''' it must be a string rather than Nothing; an empty string means no nature filter.
    ''' </summary>
    Friend m_strEnviar As String, m_blnSoloSeleccionarAuxiliar As Boolean, m_strNaturalezaCuenta As String, m_intAñoVigenciaCargar As Integer

    Private Sub Titulo()
        Dim mstrNat As String = ""

        ' Any value other than "C", in either case, is shown as débito.
        If m_strNaturalezaCuenta.Length <> 0 Then
            Dim mstrDAE As String
            Select Case m_strNaturalezaCuenta.ToUpper
                Case "C"
                    mstrDAE = "Crédito"
                Case Else
                    mstrDAE = "Débito"
            End Select

            ' For example, with a nature of "c" a caption of "Cuentas" becomes "Cuentas - Crédito
            ' -". ProperCase leaves these words as they are.
            mstrNat = " - " & StrConv(mstrDAE, VbStrConv.ProperCase) & " -"

            Text = Text & mstrNat
        End If

    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error from here down to On Error GoTo 0 is skipped and execution continues with the
        ' next statement; the initial search reports its own errors to the user.
        On Error Resume Next

        btnBuscar.Image = mdisysfacturacion.img.Images("buscar16")
        btnSeleccionar.Image = mdisysfacturacion.img.Images("seleccionar16")

        btnCancelar.Image = mdisysfacturacion.img.Images("cancelar16")

        pg.ColumnasInvisibles(dgvDatos, ide_, rec_mov)

        ' A preloaded code goes into the code box and is searched at once. The search uses
        ' whichever radio button is already checked, because this branch does not change it.
        If Not m_strEnviar = "" Then
            txtCodigoContable.Text = m_strEnviar
            btnBuscar_Click(btnBuscar, EventArgs.Empty)
            txtCodigoContable.Focus()
        Else
            ' Checking this radio button raises CheckedChanged, which runs ActivarObjetos before
            ' the focus moves.
            rbtNombreContable.Checked = True
            txtNombreContable.Focus()
        End If

        On Error GoTo 0
    End Sub

    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Titulo()
    End Sub

    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close does not stop the caller from reading the Friend fields on the
        ' instance afterwards.
        MyBase.Dispose()
    End Sub

    Private Sub Buscar()
        Dim mstrSQL As String
        Dim mintI As Integer = 0
        Dim mdtbDatos As DataTable
        Dim mstrOrder As String = "CONTABILIDAD.COD_CUE"
        Dim mstrSubSql As String = ""
        Dim mstrSubSqlAux As String = ""
        Dim mstrSubSqlTer As String = ""
        Dim mstrSubSqlCtroCos As String = ""
        Dim mintNumeroRelacion As Integer = 0

        ' The grid is emptied first, so each search replaces the earlier results.
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""
        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' DoEvents lets the status text paint before the query blocks the UI thread.
        Application.DoEvents()

        If Not m_strNaturalezaCuenta.Length = 0 Then
            ' Single quotes are doubled so the value stays inside the SQL string literal.
            mstrSubSql = " AND (CONTABILIDAD.NAT_CUE = '" & Replace(m_strNaturalezaCuenta, "'", "''") & "') "
        Else
            mstrSubSql = ""
        End If

        ' Each checked box adds its own AND condition requiring an 'S' flag, so the checked boxes
        ' combine as one intersection.
        If chkAuxiliares.Checked Then
            mstrSubSqlAux = " AND (CONTABILIDAD.REC_MOV = 'S') "
        Else
            mstrSubSqlAux = ""
        End If

        If chkTercero.Checked Then
            mstrSubSqlTer = " AND (CONTABILIDAD.req_ter = 'S') "
        Else
            mstrSubSqlTer = ""
        End If

        If chkCentroCosto.Checked Then
            mstrSubSqlCtroCos = " AND (CONTABILIDAD.req_cec = 'S') "
        Else
            mstrSubSqlCtroCos = ""
        End If

        ' The year is concatenated inside quotes, so ANNO_CON is compared with the year as text.
        mstrSQL = "SELECT CONTABILIDAD.ide_contabilidad, CONTABILIDAD.COD_CUE, " &
                  "CONTABILIDAD.NOM_CUE, CONTABILIDAD.NOM_CUE_NIIF, " &
                  "CONTABILIDAD.NIIF, CONTABILIDAD.tradicional, CONTABILIDAD.REC_MOV, CONTABILIDAD.tip_cuenta " &
                  "FROM CONTABILIDAD " &
                  "WHERE (CONTABILIDAD.ANNO_CON = '" & m_intAñoVigenciaCargar & "') " & mstrSubSql & mstrSubSqlAux & mstrSubSqlTer & mstrSubSqlCtroCos

        ' A code search matches by prefix, so "11" finds "1105". A name search matches anywhere in
        ' the name. When rbtno is checked, only traditional accounts are searched, using NOM_CUE.
        ' Otherwise only NIIF accounts are searched, using NOM_CUE_NIIF. When rbtX is checked, no
        ' text filter is added. Every branch sorts by COD_CUE.
        If rbtCodigoContable.Checked Then
            If rbtno.Checked = True Then
                mstrSQL = mstrSQL & " AND (CONTABILIDAD.COD_CUE LIKE '" & Replace(txtCodigoContable.Text, "'", "''") & "%') AND (CONTABILIDAD.tradicional = 'S')"
                mstrOrder = "CONTABILIDAD.COD_CUE"
            Else
                mstrSQL = mstrSQL & " AND (CONTABILIDAD.COD_CUE LIKE '" & Replace(txtCodigoContable.Text, "'", "''") & "%') AND (CONTABILIDAD.niif = 'S')"
                mstrOrder = "CONTABILIDAD.COD_CUE"
            End If
        ElseIf rbtNombreContable.Checked Then
            If rbtno.Checked = True Then
                mstrSQL = mstrSQL & " AND (CONTABILIDAD.NOM_CUE LIKE '%" & Replace(txtNombreContable.Text, "'", "''") & "%') AND (CONTABILIDAD.tradicional = 'S')"
                mstrOrder = "CONTABILIDAD.COD_CUE"
            Else
                mstrSQL = mstrSQL & " AND (CONTABILIDAD.NOM_CUE_NIIF LIKE '%" & Replace(txtNombreContable.Text, "'", "''") & "%') AND (CONTABILIDAD.niif = 'S')"
                mstrOrder = "CONTABILIDAD.COD_CUE"
            End If
        End If

        mstrSQL = mstrSQL & "  ORDER BY " & mstrOrder

        mdtbDatos = f_dtDataTable(mstrSQL, g_strConexion)

        ' When nothing is found, selection is disabled until the next search returns rows.
        If mdtbDatos.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            btnSeleccionar.Enabled = False
        Else
            stbTotalRegistros.Text = "Cargando..."
            Application.DoEvents()

            ' The loop sets the bar to the index, so the bar reaches Count - 1 at most before it
            ' is reset to 0.
            pgb.Maximum = mdtbDatos.Rows.Count
            pgb.Value = 0

            For mintI = 0 To mdtbDatos.Rows.Count - 1
                dgvDatos.Rows.Add()

                With dgvDatos.Rows(dgvDatos.RowCount - 1)
                    .Cells("ide_").Value = mdtbDatos.Rows(mintI)("ide_contabilidad")
                    .Cells("cod_").Value = mdtbDatos.Rows(mintI)("cod_cue")
                    .Cells("nom_").Value = mdtbDatos.Rows(mintI)("nom_cue")
                    .Cells("nom_niif").Value = mdtbDatos.Rows(mintI)("nom_cue_niif")
                    .Cells("rec_mov").Value = mdtbDatos.Rows(mintI)("rec_mov")
                    .Cells("tradicional").Value = mdtbDatos.Rows(mintI)("tradicional")
                    .Cells("niif").Value = mdtbDatos.Rows(mintI)("niif")

                    ' Rows whose tip_cuenta is "M" are shown bold and in upper case. Other rows
                    ' get sentence case: "CAJA GENERAL" becomes "Caja general".
                    If mdtbDatos.Rows(mintI)("tip_cuenta") = "M" Then
                        .Cells("cod_").Style.Font() = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                        .Cells("nom_").Value = mdtbDatos.Rows(mintI)("nom_cue").ToString.ToUpper
                        .Cells("nom_niif").Value = mdtbDatos.Rows(mintI)("nom_cue_niif").ToString.ToUpper

                        .Cells("nom_").Style.Font() = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                        ' The NIIF name is bolded or recased only when it is not empty.
                        If .Cells("nom_niif").Value <> "" Then
                            .Cells("nom_niif").Style.Font() = New Font(Font.FontFamily, 8.5, FontStyle.Bold)
                        End If
                    Else
                        .Cells("nom_").Value = UCase(Mid(mdtbDatos.Rows(mintI)("nom_cue"), 1, 1)) & LCase(Mid(mdtbDatos.Rows(mintI)("nom_cue"), 2, mdtbDatos.Rows(mintI)("nom_cue").ToString.Length - 1))
                        If .Cells("nom_niif").Value <> "" Then
                            .Cells("nom_niif").Value = UCase(Mid(mdtbDatos.Rows(mintI)("nom_cue_niif"), 1, 1)) & LCase(Mid(mdtbDatos.Rows(mintI)("nom_cue_niif"), 2, mdtbDatos.Rows(mintI)("nom_cue_niif").ToString.Length - 1))
                        End If

                    End If

                    ' These columns are cleared here because this search does not load them.
                    .Cells("presupuesto").Value = ""
                    .Cells("cod_equivalente").Value = ""

                    'si la cuenta acepta movimientos la marco en negrilla
                    ColorearAuxiliar(dgvDatos, mdtbDatos.Rows(mintI)("rec_mov"), dgvDatos.RowCount - 1, "N", "N", False)
                End With

                pgb.Value = mintI
            Next

            pgb.Value = 0
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(mdtbDatos.Rows.Count, 0)
            btnSeleccionar.Enabled = True


        End If
    End Sub


    Private Sub ActivarObjetos()

        pg.ActDes(txtNombreContable, rbtNombreContable.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigoContable, rbtCodigoContable.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtX, rbtX.Checked, Nothing, "Vacio", "Vacio")

        pg.ActDes(txtNombrePresupuesto, rbtNombrePresupuesto.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigoPresupuesto, rbtCodigoPresupuesto.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNombreContable.CheckedChanged, rbtCodigoContable.CheckedChanged, rbtX.CheckedChanged, rbtNombrePresupuesto.CheckedChanged, rbtCodigoPresupuesto.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub dgvDatos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter

        ' The position is shown 1-based: the first row reads "Registro: 1 de N".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)

        ' Selection is blocked only when m_blnSoloSeleccionarAuxiliar is set and both rec_mov and
        ' req_ter are "N". Because And does not short-circuit, both cells are read every time.
        If m_blnSoloSeleccionarAuxiliar And dgvDatos.Rows(e.RowIndex).Cells("rec_mov").Value = "N" And dgvDatos.Rows(e.RowIndex).Cells("req_ter").Value = "N" Then
            btnSeleccionar.Enabled = False
        Else
            btnSeleccionar.Enabled = True
        End If

    End Sub

    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        ' A double-click on the header row (RowIndex -1) or on an empty grid does nothing.
        If dgvDatos.RowCount <= 0 Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        ' The click handler is called directly, so it runs even when btnSeleccionar is disabled.
        ' This is why the auxiliary rule is checked again there.
        btnSeleccionar_Click(btnSeleccionar, New System.EventArgs)
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Try
            ' Only the box of the checked search mode must be filled in; an empty box stops the
            ' search and takes the focus back to that box.
            If rbtNombreContable.Checked Then
                If txtNombreContable.Text = "" Then
                    MsgBox("Debe ingresar el nombre para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtNombreContable.Focus()
                    Exit Sub
                End If
            ElseIf rbtCodigoContable.Checked Then
                If txtCodigoContable.Text = "" Then
                    MsgBox("Debe ingresar el código para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtCodigoContable.Focus()
                    Exit Sub
                End If
            ElseIf rbtX.Checked Then
                If txtX.Text = "" Then
                    MsgBox("Debe ingresar " & rbtX.Text & " para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                    txtX.Focus()
                    Exit Sub
                End If
            End If

            Buscar()

        Catch ex As Exception
            ' Any exception from Buscar resets the progress bar and is passed to f_blnError.
            pgb.Value = 0
            Dim mstrError As String = ""
            f_blnError(mstrError)
        End Try
    End Sub

    Private Sub btnSeleccionar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        Dim mdtgCac As DataGridView
        Try
            mdtgCac = dgvDatos
            ' This repeats the CellEnter rule, because a double-click reaches this code regardless
            ' of the button's Enabled state.
            If m_blnSoloSeleccionarAuxiliar And mdtgCac.Rows(mdtgCac.CurrentRow.Index).Cells("rec_mov").Value = "N" And mdtgCac.Rows(mdtgCac.CurrentRow.Index).Cells("req_ter").Value = "N" Then
                MessageBox.Show("Sólo se pueden seleccionar cuentas auxiliares", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                ' The chosen code replaces m_strEnviar. Close then raises FormClosed, which
                ' disposes the form.
                m_strEnviar = dgvDatos("cod_", dgvDatos.CurrentRow.Index).Value
                Close()
            End If
        Catch ex As Exception
            Dim mstrError As String = ""
            f_blnError(mstrError)
        End Try

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancelling leaves m_strEnviar as the caller passed it in.
        Me.Close()
    End Sub

    Private Sub dgvDatos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub
End Class
