' Lets the user look up an accounting account for the current year and hand its code back to the
' caller. A search runs only after the text box for the chosen mode (name, code or parent code) is
' filled in. BuscarCuenta then builds a SQL query from that mode and from rbtno, which chooses
' between rows flagged tradicional or niif, and binds the result to dgvCuenta. Picking a row with
' the Select button or a double-click stores its uppercased cod_cue in g_strEnviar and closes the
' form, which then disposes itself.
Imports SySObjects
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmSeleccionarCuenta
    ''' <summary>
    ''' Result of the dialog: the uppercased cod_cue of the chosen row. The Cancel path closes the
    ''' form without assigning it.
    ''' </summary>
    Friend g_strEnviar As String

#Region "Cuenta"

    Friend Sub btnBuscar_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error Goto f_Err

        ' Each search mode has its own text box. An empty box shows a message and returns focus to
        ' it, so no query is sent.
        If rbtBuscar_0.Checked = True Then
            If txtCuenta.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", _
                MsgBoxStyle.Information, g_strApp)
                txtCuenta.Focus()
                Exit Sub
            End If
        Else
            If rbtBuscar_1.Checked = True Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", _
                        MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            Else
                If rbtBuscar_2.Checked = True Then
                    If txtCodigoDepende.Text = "" Then
                        MsgBox("Debe ingresar el código depende completo o parcial para realizar la búsqueda.", _
                             MsgBoxStyle.Information, g_strApp)
                        txtCodigoDepende.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        BuscarCuenta()

f_Err:
        Dim strNombreRuta As String = ""
        f_blnError(strNombreRuta)

    End Sub

    Private Sub BuscarCuenta()


        Dim strConsulta As String

        ' Every branch doubles single quotes in the typed text before embedding it, so O'Neil
        ' becomes O''Neil inside the literal.
        strConsulta = "SELECT * FROM contabilidad "

        ' Name mode matches anywhere in Nom_cue: typing caja yields Nom_cue LIKE '%caja%'.
        If rbtBuscar_0.Checked = True Then
            ' When rbtno is checked, the query keeps rows with tradicional = 'S'. Otherwise it
            ' keeps rows with niif = 'S'. The same choice is repeated in every mode.
            If rbtno.Checked = True Then
                strConsulta &= " WHERE Nom_cue LIKE '%" & _
                Replace(txtCuenta.Text, "'", "''") & "%' AND Anno_Con ='" & _
                g_intAñoActual & "' AND tradicional ='S'"
            Else
                strConsulta &= " WHERE Nom_cue LIKE '%" & _
                Replace(txtCuenta.Text, "'", "''") & "%' AND Anno_Con ='" & _
                g_intAñoActual & "' AND niif ='S'"
            End If

        ElseIf rbtBuscar_1.Checked = True Then
            If rbtno.Checked = True Then
                ' Code mode is a prefix match on either column: typing 11 yields (Cod_cue LIKE
                ' '11%' OR Cod_depende LIKE '11%'), so child accounts of 11 also appear.
                strConsulta &= " WHERE (Cod_cue LIKE '" & _
                Replace(txtCodigo.Text, "'", "''") & "%' OR Cod_depende LIKE '" & _
                Replace(txtCodigo.Text, "'", "''") & "%') AND Anno_Con ='" & _
                g_intAñoActual & "' AND tradicional ='S'"
            Else
                strConsulta &= " WHERE (Cod_cue LIKE '" & _
                Replace(txtCodigo.Text, "'", "''") & "%' OR Cod_depende LIKE '" & _
                Replace(txtCodigo.Text, "'", "''") & "%') AND Anno_Con ='" & _
                g_intAñoActual & "' AND niif ='S'"
            End If

        Else
            If rbtBuscar_2.Checked = True Then
                If rbtno.Checked = True Then
                    ' Parent-code mode matches only the Cod_depende prefix.
                    strConsulta &= " WHERE Cod_depende  LIKE  '" & _
                    Replace(txtCodigoDepende.Text, "'", "''") & "%'" & " AND Anno_Con ='" & _
                    g_intAñoActual & "' AND tradicional ='S'"
                Else
                    strConsulta &= " WHERE Cod_depende  LIKE  '" & _
                    Replace(txtCodigoDepende.Text, "'", "''") & "%'" & " AND Anno_Con ='" & _
                    g_intAñoActual & "' AND niif ='S'"
                End If
            End If
        End If

        With dgvCuenta
            ' The table is named "t" here, so DataMember must use the same name for the grid to
            ' show rows.
            .DataSource = f_dsDataSet(strConsulta & " ORDER BY Cod_Cue", "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With

    End Sub

    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click

        On Error GoTo f_Err

        With Me
            ' An empty grid leaves g_strEnviar untouched and keeps the form open.
            If dgvCuenta.RowCount = 0 Then Exit Sub

            ' The code is read from the grid's current row, so this cell name has to exist among
            ' the grid's predefined columns.
            .g_strEnviar = UCase(dgvCuenta.Rows(dgvCuenta.CurrentRow.Index).Cells("cod_cue").Value)

            .Close()
        End With

f_Err:
        Dim strNombreRuta As String = ""
        f_blnError(strNombreRuta)


    End Sub
#End Region

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub



    Private Sub frmSeleccionarCuenta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes on close, so the form instance is not reused after a selection or a cancel.
        Me.Dispose()
    End Sub

    Private Sub frmSeleccionarCuenta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing image resources are ignored, so the form still loads without icons.
        On Error Resume Next


        btnCancelar.Image = My.Resources.prohibido16
        btnBuscar.Image = My.Resources.buscar16
        btnSeleccionar.Image = My.Resources.aceptar16

        On Error GoTo 0
        Return

    End Sub

    ''' <summary>
    ''' Passes each search box together with the checked state of its own radio button.
    ''' </summary>
    Private Sub ActivarObjetos()

        Call ActDes(txtCuenta, rbtBuscar_0.Checked, Nothing, "Vacio", "Vacio")
        Call ActDes(txtCodigo, rbtBuscar_1.Checked, Nothing, "Vacio", "Vacio")
        Call ActDes(txtCodigoDepende, rbtBuscar_2.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub frmSeleccionarCuenta_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        txtCuenta.Focus()

    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtBuscar_1.CheckedChanged, rbtBuscar_0.CheckedChanged


        Call ActivarObjetos()

    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        dgvCuenta.AutoGenerateColumns = False


    End Sub


    Private Sub dgvCuenta_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuenta.CellContentClick

    End Sub

   
    Private Sub dgvCuenta_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuenta.CellDoubleClick

        On Error GoTo f_Err

        With Me
            If dgvCuenta.RowCount = 0 Then Exit Sub

            ' Same selection as the Select button, triggered by double-clicking any cell.
            .g_strEnviar = UCase(dgvCuenta.Rows(dgvCuenta.CurrentRow.Index).Cells("cod_cue").Value)
            .Close()
        End With

f_Err:
        Dim strNombreRuta As String = ""
        f_blnError(strNombreRuta)


    End Sub
    

    Private Sub rbtno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtno.CheckedChanged

    End Sub
End Class
