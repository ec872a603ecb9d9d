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
        ' Only days above 31 are capped. February always gets 28 and txtAño is not checked.
        If f_Val(txtDia.Text) > 31 Then
            If cboMes.ItemData = 1 Or cboMes.ItemData = 3 Or cboMes.ItemData = 5 Or cboMes.ItemData = 7 Or cboMes.ItemData = 8 Or cboMes.ItemData = 10 Or cboMes.ItemData = 12 Then
                txtDia.Text = "31"
            ElseIf cboMes.ItemData = 4 Or cboMes.ItemData = 6 Or cboMes.ItemData = 9 Or cboMes.ItemData = 11 Then
                txtDia.Text = "30"
            Else
                txtDia.Text = "28"
            End If
        End If

        mskFechaNomina.Text = txtDia.Text & "/" & strValMes & "/" & txtAño.Text


    End Sub
#End Region
#End Region
End Class
