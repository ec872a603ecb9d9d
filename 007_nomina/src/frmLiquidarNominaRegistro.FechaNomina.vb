Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

#Region "PROCEDIMIENTOS"

    '---------------------------------------------------------------------------------------------------------
    'Metodo para iniciar la validacion de los campos cuando salen del foco en el formulario
    '---------------------------------------------------------------------------------------------------------
#Region "DIA/MES"
    ''' <summary>
    ''' On leaving the month, the day is padded and capped, then mskFechaNomina is rebuilt as
    ''' dd/mm/yyyy. Example: day "35" with month 4 gives "30/04/" plus the year.
    ''' </summary>
    Private Sub cboMes_Leave(sender As Object, e As EventArgs) Handles cboMes.Leave
        Dim strValMes As String

        txtDia.Text = txtDia.Text.PadLeft(2, "0")

        ' Pads the month to two digits, so month 3 becomes "03".
        If cboMes.ItemData < 10 Then
            strValMes = "0" & cboMes.ItemData
        Else
            strValMes = cboMes.ItemData
        End If
        ' The day is capped to the last day of the month. February allows 29 only when txtAño is a leap year.
        If f_Val(txtDia.Text) > 28 Then
            If cboMes.ItemData = 1 Or cboMes.ItemData = 3 Or cboMes.ItemData = 5 Or cboMes.ItemData = 7 Or cboMes.ItemData = 8 Or cboMes.ItemData = 10 Or cboMes.ItemData = 12 Then
                If f_Val(txtDia.Text) > 31 Then txtDia.Text = "31"
            ElseIf cboMes.ItemData = 4 Or cboMes.ItemData = 6 Or cboMes.ItemData = 9 Or cboMes.ItemData = 11 Then
                If f_Val(txtDia.Text) > 30 Then txtDia.Text = "30"
            ElseIf f_Val(txtAño.Text) >= 1 And f_Val(txtAño.Text) <= 9999 AndAlso Date.IsLeapYear(CInt(f_Val(txtAño.Text))) Then
                txtDia.Text = "29"
            Else
                txtDia.Text = "28"
            End If
        End If

        mskFechaNomina.Text = txtDia.Text & "/" & strValMes & "/" & txtAño.Text


    End Sub
#End Region
#End Region
End Class
