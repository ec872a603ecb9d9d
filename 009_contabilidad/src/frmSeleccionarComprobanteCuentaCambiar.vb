''' <summary>
''' A picker form that lists the chart of accounts and hands the code the user picks back to its
''' caller through g_strEnviar. When the form is shown, CargarCuentas fills the grid with the
''' current year's accounts. btnBuscar_Click then lets the user narrow the list by code prefix or
''' name fragment for the year typed in txtAno. Both queries keep only rows with rec_mov 'S' and an
''' empty cod_ter. The Accept button is enabled only when the grid has rows, which guarantees
''' btnAceptar_Click a current row to read.
''' </summary>
Public Class frmSeleccionarComprobanteCuentaCambiar

    ''' <summary>
    ''' Stays Nothing when the form is cancelled or closed without a successful Accept, so the
    ''' caller must check it after the form closes.
    ''' </summary>
    Friend g_strEnviar As String

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmSeleccionarComprobanteCuentaCambiar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Image assignment failures are ignored so the form still opens.
        On Error Resume Next

        btnBuscar.Image = My.Resources.buscar16
        btnAceptar.Image = My.Resources.aceptar16
        btnCancelar.Image = My.Resources.prohibido16
        On Error GoTo 0
    End Sub

    Private Sub CargarCuentas()
        On Error GoTo Err_Renamed

        Dim strCuenta As String

        ' Uses the global g_intAñoActual rather than txtAno, so the initial list ignores the year
        ' box.
        strCuenta = "SELECT COD_CUE, NOM_CUE, NAT_CUE FROM CONTABILIDAD " & _
            "WHERE rec_mov ='S' AND anno_con='" & g_intAñoActual & "' AND cod_ter='' AND cod_cue BETWEEN '1' AND '999999999999' ORDER BY COD_CUE;"

        Cursor.Current = Cursors.WaitCursor
        ' Lets the wait cursor repaint before the query blocks the UI thread.
        Application.DoEvents()
        With dgvCuenta
            .DataSource = SqlS.f_dsDataSet(strCuenta, "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With

        If dgvCuenta.RowCount <> 0 Then
            btnAceptar.Enabled = True

            dgvCuenta.Focus()
        Else
            btnAceptar.Enabled = False
        End If

        lblTotReg.Text = "Total Registros : " & FormatNumber(dgvCuenta.RowCount, 0)
        Exit Sub

Err_Renamed:
        ' Every handler in this form routes its failures to pg.f_blnError with an empty string.
        Dim Stri As String = ""
        pg.f_blnError(Stri)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        On Error GoTo Err_Renamed

        If txtAno.Text = "" Then
            MsgBox("Debe ingresar el año.", vbInformation, g_strApp)
            txtAno.Focus()
            Exit Sub
        End If

        Dim strCuenta As String = "SELECT COD_CUE, NOM_CUE, NAT_CUE FROM contabilidad "

        ' If neither option is checked, no WHERE clause is appended and the query runs unfiltered.
        If rbtOpcion_0.Checked Then
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código.", vbInformation, g_strApp)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' Prefix match: a code of "11" finds "1105". Doubled quotes keep an apostrophe literal
            ' inside the SQL string.
            strCuenta &= "WHERE Cod_Cue  LIKE  '" & Replace(txtCodigo.Text, "'", "''") & "%' AND anno_con ='" & Replace(Trim(txtAno.Text), "'", "''") & "' AND rec_mov ='S' AND cod_ter='' AND cod_cue BETWEEN '1' AND '999999999999' "

        ElseIf rbtOpcion_1.Checked Then
            If txtNombre.Text = "" Then
                MsgBox("Debe ingresar el nombre de la cuenta.", vbInformation, g_strApp)
                txtNombre.Focus()
                Exit Sub
            End If
            ' Upper-casing both sides makes the substring match case-insensitive.
            strCuenta &= "WHERE UPPER(Nom_Cue) LIKE '%" & Replace(UCase(txtNombre.Text), "'", "''") & "%' AND anno_con ='" & Replace(Trim(txtAno.Text), "'", "''") & "' AND rec_mov ='S' AND cod_ter='' AND cod_cue BETWEEN '1' AND '999999999999' "

        End If

        Cursor.Current = Cursors.WaitCursor

        With dgvCuenta
            .DataSource = SqlS.f_dsDataSet(strCuenta, "t", cn, Nothing)
            .DataMember = "t"
            .Refresh()
        End With

        If dgvCuenta.RowCount <> 0 Then
            btnAceptar.Enabled = True

            dgvCuenta.Focus()
        Else
            btnAceptar.Enabled = False
            MsgBox("No se encontraron coincidencias.", vbInformation, g_strApp)
        End If

        lblTotReg.Text = "Total Registros : " & FormatNumber(dgvCuenta.RowCount, 0)
        Exit Sub

Err_Renamed:
        Dim Stri As String = ""
        pg.f_blnError(Stri)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        On Error GoTo Err_Renamed

        ' Reads the grid column named "cod_cue" and upper-cases its value.
        g_strEnviar = UCase(dgvCuenta.Rows(dgvCuenta.CurrentRow.Index).Cells("cod_cue").Value)
        Me.Close()
        Exit Sub
Err_Renamed:
        Dim Stri As String = ""
        pg.f_blnError(Stri)
    End Sub

    Private Sub ActivarObjetos()
        ' Runs whenever either option changes, passing each text box and its option's checked
        ' state to pg.ActDes.
        pg.ActDes(txtCodigo, rbtOpcion_0.Checked, txtCodigo, "Vacio", "Vacio")
        pg.ActDes(txtNombre, rbtOpcion_1.Checked, txtNombre, "Vacio", "Vacio")
    End Sub

    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOpcion_0.CheckedChanged, rbtOpcion_1.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub frmSeleccionarComprobanteCuentaCambiar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loaded in Shown rather than Load, so the form is visible while the query runs.
        CargarCuentas()
        txtNombre.Focus()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Only the designer-defined columns appear. txtAno defaults to the current year.
        dgvCuenta.AutoGenerateColumns = False
        txtAno.Text = Format(Now, "yyyy")
    End Sub

    Private Sub frmSeleccionarComprobanteCuentaCambiar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
