' Lets the user search accounting accounts for one year, by name or by code prefix, and pick one
' whose code is returned in g_strEnviar. The Search button checks the input, builds a query on the
' contabilidad table and binds the result to the grid. Accept, or a double-click on a row, stores
' the upper-cased cod_cue of the current row and closes the form. The form disposes itself when
' closed, so each search needs a fresh instance.
Option Strict Off
Option Explicit On
Imports SySObjects.SqlHelper
Imports System.Resources
Public Class frmSeleccionarCuentaCambiar
    ''' <summary>
    ''' Upper-cased code of the chosen account; closing the form with Cancel leaves it unchanged.
    ''' </summary>
    Friend g_strEnviar As String
    ''' <summary>
    ''' Date text whose year, taken through Year(), limits the search to anno_con; it must convert
    ''' to a date, or the search jumps to the error handler.
    ''' </summary>
    Friend strFecha As String

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmSeleccionarCuentaCambiar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Once disposed here, this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub frmSeleccionarCuentaCambiar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' When the global flag is "N", rbtsi is disabled; rbtsi is the option that sends searches
        ' to the niif = 'S' filter.
        If g_strnormaniif = "N" Then
            rbtsi.Enabled = False
        End If
        Me.btnBuscar.Image = My.Resources.buscar16
        Me.btnAceptar.Image = My.Resources.aceptar16
        Me.btnCancelar.Image = My.Resources.prohibido16
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Returns True only when the active criterion has text, because Exit Function leaves the
    ''' default False. If neither option button is checked, nothing is tested and it returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If rbtOpcion_0.Checked = True Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", vbInformation, My.Application.Info.ProductName)
                txtNombre.Focus()
                Exit Function
            End If
        ElseIf rbtOpcion_1.Checked = True Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo o parcial para realizar la búsqueda.", vbInformation, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Function
            End If
        End If
        Return True
    End Function

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim strSql As String = ""
        Dim strWhere As String = ""

        If (Not f_blnDatosCorrectos()) Then Exit Sub
        On Error GoTo L0
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        strSql = "SELECT nom_cue, cod_cue, nom_cue_niif FROM contabilidad "

        ' With rbtno checked, only accounts flagged tradicional = 'S' are listed; any other state
        ' uses niif = 'S'. Both filters also require rec_mov = 'S' and the year of strFecha.
        If rbtno.Checked = True Then
            If rbtOpcion_0.Checked Then 'Nombre
                ' Prefix match with single quotes doubled: typing O'Br gives LIKE 'O''Br%', and
                ' the code 11 matches 1105 and 110505.
                strWhere = "WHERE nom_cue LIKE '" & txtNombre.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND tradicional = 'S' and rec_mov ='S' "

            ElseIf rbtOpcion_1.Checked Then 'Codigo
                strWhere = "WHERE cod_cue LIKE '" & txtCodigo.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND tradicional = 'S' and rec_mov ='S' "
            End If

        Else
            If rbtOpcion_0.Checked Then 'Nombre
                strWhere = "WHERE nom_cue LIKE '" & txtNombre.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND niif = 'S' and rec_mov ='S' "

            ElseIf rbtOpcion_1.Checked Then 'Codigo
                strWhere = "WHERE cod_cue LIKE '" & txtCodigo.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND niif = 'S' and rec_mov ='S' "
            End If
        End If
        ' Ordering by cod_cue keeps the grid in chart order, whichever criterion was used.
        strSql = strSql & strWhere & " ORDER BY cod_cue"


        Me.dgvDatos.DataSource = f_dsDataSet(strSql, "t", cn, Nothing)
        Me.dgvDatos.DataMember = "t"
        If dgvDatos.RowCount > 0 Then
            lblTotReg.Text = "Total Registros : " & FormatNumber(dgvDatos.RowCount, 0)
            ' With Option Strict Off the row count converts to Boolean, so any nonzero count
            ' enables Accept.
            btnAceptar.Enabled = Me.dgvDatos.RowCount
            dgvDatos.Focus()
            System.Windows.Forms.Cursor.Current = Cursors.Arrow
            Exit Sub
        Else

            ' With zero rows the query is built and bound again. The label and the Accept button
            ' are then set from that result, which can show zero rows and disable Accept.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            strSql = "SELECT nom_cue, cod_cue, nom_cue_niif FROM contabilidad "

            If rbtno.Checked = True Then
                If rbtOpcion_0.Checked Then 'Nombre
                    strWhere = "WHERE nom_cue LIKE '" & txtNombre.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND tradicional = 'S' and rec_mov ='S' "

                ElseIf rbtOpcion_1.Checked Then 'Codigo
                    strWhere = "WHERE cod_cue LIKE '" & txtCodigo.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND tradicional = 'S' and rec_mov ='S' "
                End If
            Else
                If rbtOpcion_0.Checked Then 'Nombre
                    strWhere = "WHERE nom_cue LIKE '" & txtNombre.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND niif = 'S' and rec_mov ='S' "

                ElseIf rbtOpcion_1.Checked Then 'Codigo
                    strWhere = "WHERE cod_cue LIKE '" & txtCodigo.Text.Replace("'", "''") & "%' AND anno_con ='" & Year(strFecha) & "' AND niif = 'S' and rec_mov ='S' "
                End If
            End If
            strSql = strSql & strWhere & " ORDER BY cod_cue"

            Me.dgvDatos.DataSource = f_dsDataSet(strSql, "t", cn, Nothing)
            Me.dgvDatos.DataMember = "t"

            lblTotReg.Text = "Total Registros : " & FormatNumber(dgvDatos.RowCount, 0)
            btnAceptar.Enabled = Me.dgvDatos.RowCount
            dgvDatos.Focus()
            System.Windows.Forms.Cursor.Current = Cursors.Arrow
        End If

L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        On Error GoTo L0
        ' Reads cod_cue from the grid's current row. With no current row, CurrentRow is Nothing
        ' and the error handler runs instead of Close.
        g_strEnviar = UCase(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells("cod_cue").Value)
        Me.Close()
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub ActivarObjetos()
        ActDes(Me.txtCodigo, rbtOpcion_1.Checked, Me.txtCodigo, "Vacio", "Vacio")
        ActDes(Me.txtNombre, rbtOpcion_0.Checked, Me.txtNombre, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Both criterion buttons share this handler, so the code and name boxes follow whichever
    ''' button is checked.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtOpcion_1.CheckedChanged, rbtOpcion_0.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub frmSeleccionarCuentaCambiar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtNombre.Focus()
    End Sub

    Private Sub dgvDatos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub

    ''' <summary>
    ''' Works like Accept: a double-click picks the current row's code and closes the form.
    ''' </summary>
    Private Sub dgvDatos_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellDoubleClick
        On Error GoTo L0
        g_strEnviar = UCase(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells("cod_cue").Value)
        Me.Close()
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
End Class
