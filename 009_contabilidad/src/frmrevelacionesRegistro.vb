''' <summary>
''' Records a new NIIF disclosure note or edits an existing one. Accept checks the fields and asks
''' for confirmation before saving. A new note is inserted and its code is added to the cod_nota
''' list of the chosen concept row, inside one transaction held in g_Transaccion. An edit updates
''' the note row found by its code. After saving, the form closes and the list form's search runs
''' again, and the error handler can roll back the shared transaction. Picking a type reloads the
''' concept combo, and the yes/no radio buttons each call pg.ActDes on the concept combo with
''' opposite flags.
''' </summary>
Public Class frmrevelacionesRegistro

    ''' <summary>
    ''' The result stays at its default False unless every check passes; each failing check shows a
    ''' message and leaves early.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        ' The note text and code are checked; type and concept are checked for new records.
        If txtnota.Text = "" Then
            MsgBox("Debe ingresar la nota NIIF.", vbInformation, g_strApp)
            txtnota.Focus()
            Exit Function
        End If

        If txtcodigo.Text = "" Then
            MsgBox("Debe ingresar el codigo de la nota.", vbInformation, g_strApp)
            txtcodigo.Focus()
            Exit Function
        End If

        ' Only new records must have both combos selected; in edit mode this check is skipped.
        If Not g_blnEditando AndAlso (cboGrupo.SelectedIndex < 0 OrElse cboSubgrupo.SelectedIndex < 0) Then
            MsgBox("Debe seleccionar el tipo y el concepto.", vbInformation, g_strApp)
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub GuardarMarca()
        Dim rsTmp As DataTable
        If Not g_blnEditando Then
            ' Duplicates are found by note text, not by code, with single quotes doubled so the
            ' text stays inside the SQL literal.
            If f_blnEncontrado("con_revelaciones_niif", "nota='" & Replace(txtnota.Text, "'", "''") & "'", "nota", g_strConexion) Then
                MsgBox("la nota ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                txtnota.Focus()
                Exit Sub
            End If

            ' The transaction is kept in g_Transaccion so the insert and the concept update commit
            ' together, and btnAceptar_Click's handler can roll both back.
            g_Transaccion = cn.BeginTransaction
            Call f_intSQL("INSERT INTO con_revelaciones_niif(cod_nota, nota, cod_concepto, cod_tipo, anno, principal, mostrar) " &
                                               "VALUES('" & Replace(txtcodigo.Text, "'", "''") & "','" & Replace(txtnota.Text, "'", "''") & "','" & pg.ItemData(cboSubgrupo) & "','" & pg.ItemData(cboGrupo) & "','" & g_intAño & "','" & Estadorbt() & "','" & EstadoCheck() & "')", cn, g_Transaccion)
            ' Reads the concept row for the chosen type and concept to get its current cod_nota
            ' list before extending it.
            rsTmp = f_dtDataTable("SELECT * FROM con_concepto_niif WHERE cod_concepto ='" & pg.ItemData(cboSubgrupo) & "' and  cod_tipo ='" & pg.ItemData(cboGrupo) & "' ", g_strConexion)
            ' "-" marks a concept with no notes yet. Otherwise the code is appended after a "-"
            ' separator, e.g. list "3" and code 7 give "3-7".
            If rsTmp.Rows(0).Item("cod_nota") <> "-" Then
                Call f_intSQL("UPDATE con_concepto_niif SET cod_nota = '" & Replace(rsTmp.Rows(0).Item("cod_nota").ToString(), "'", "''") & "-" & Replace(txtcodigo.Text, "'", "''") & "'  " &
                                                   "WHERE cod_concepto ='" & pg.ItemData(cboSubgrupo) & "' and  cod_tipo ='" & pg.ItemData(cboGrupo) & "' ", cn, g_Transaccion)
            Else
                Call f_intSQL("UPDATE con_concepto_niif SET cod_nota = '" & Replace(txtcodigo.Text, "'", "''") & "'  " &
                                     "WHERE cod_concepto ='" & pg.ItemData(cboSubgrupo) & "' and  cod_tipo ='" & pg.ItemData(cboGrupo) & "' ", cn, g_Transaccion)
            End If
        Else

            If g_blnEditando = True Then
                g_Transaccion = cn.BeginTransaction
                ' Edits find the row by the code box, so this path cannot change the code itself,
                ' and the concept's cod_nota list is left unchanged.
                Call f_intSQL("UPDATE con_revelaciones_niif SET nota = '" & Replace(txtnota.Text, "'", "''") & "', " &
                                                        "cod_concepto = '" & pg.ItemData(cboSubgrupo) & "', " &
                                                        "cod_tipo = '" & pg.ItemData(cboGrupo) & "', " &
                                                        "anno = '" & g_intAño & "', " &
                                                        "principal = '" & Estadorbt() & "', " &
                                                        "mostrar = '" & EstadoCheck() & "' " &
                                                        "WHERE cod_nota ='" & Replace(txtcodigo.Text, "'", "''") & "'", cn, g_Transaccion)
            End If
        End If

        ' The duplicate case exits before any transaction is begun, so a transaction always exists
        ' when this line is reached.
        g_Transaccion.Commit()

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub

        ' The handler is set only after validation and confirmation, so only saving and refresh
        ' errors reach it.
        On Error GoTo ErrMasterIn
        Call GuardarMarca()
        ' Runs the list form's search again so it shows the saved note.
        frmrevelaciones.btnBuscar_Click(Nothing, Nothing)

ErrMasterIn:
        If f_blnError(gc_strMensajeErrorGuardarNuevoCTO) Then
            DeshacerTransaccion(g_Transaccion)
        End If

    End Sub

    Private Sub frmrevelacionesRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub frmrevelacionesRegistro_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Errors are ignored here, so a missing image key leaves the button without an image and
        ' the form still loads.
        On Error Resume Next
        Me.btnAceptar.Image = frmImg.img.Images.Item("ok")
        Me.btnCancelar.Image = frmImg.img.Images.Item("prohibido")
        On Error GoTo 0
        On Error GoTo ErrMasterIn

        Exit Sub
ErrMasterIn:
        f_blnError(gc_strMensajeErrorAbrirFormulario)

    End Sub
    ''' <summary>
    ''' Fills the type combo from con_tipo_niif, showing each entry as "code -&gt; name", before the
    ''' form is shown.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        LlenarObjeto("con_tipo_niif", "cod_tipo + ' -> ' + nom_tipo", "cod_tipo", "", "cod_tipo", cboGrupo, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the concept combo with only the concepts of the selected type. The type code is read
    ''' from the selected item's itemdata, and nothing is reloaded while the combo text is empty.
    ''' </summary>
    Private Sub cboGrupo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGrupo.SelectedIndexChanged
        If cboGrupo.Text <> "" Then
            LlenarObjeto("con_concepto_niif INNER JOIN con_tipo_niif ON con_concepto_niif.cod_tipo = con_tipo_niif.cod_tipo",
                                    "cod_concepto + ' -> ' +  nom_concepto", "cod_concepto", "con_tipo_niif.cod_tipo ='" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'", "cod_concepto", cboSubgrupo, g_strConexion, -1)
        End If
    End Sub

    Private Sub rbtsi_CheckedChanged(sender As Object, e As EventArgs) Handles rbtsi.CheckedChanged
        If rbtsi.Checked = True Then
            ' Choosing "yes" passes False for the concept combo.
            pg.ActDes(cboSubgrupo, False, Nothing, -2, -2)
        End If
    End Sub

    Private Sub rbtno_CheckedChanged(sender As Object, e As EventArgs) Handles rbtno.CheckedChanged
        If rbtno.Checked = True Then
            ' Choosing "no" passes True, the opposite of rbtsi.
            pg.ActDes(cboSubgrupo, True, Nothing, -2, -2)
        End If
    End Sub

    ''' <summary>
    ''' Maps the checkbox to "S" or "N", which is saved in the mostrar column.
    ''' </summary>
    Private Function EstadoCheck() As String
        If chkmostrar.Checked Then
            Return ("S")
        Else
            Return ("N")
        End If
    End Function
    ''' <summary>
    ''' Maps rbtsi to "S" or "N", which is saved in the principal column; rbtno checked gives "N".
    ''' </summary>
    Private Function Estadorbt() As String
        If rbtsi.Checked Then
            Return ("S")
        Else
            Return ("N")
        End If
    End Function

    Private Sub btnArt_Click(sender As Object, e As EventArgs) Handles btnArt.Click
        ' Sets the selector form's m_strEnviar before showing it as a modal dialog.
        frmbscseleccionar.m_strEnviar = "revelaciones"
        frmbscseleccionar.ShowDialog()
    End Sub
End Class
