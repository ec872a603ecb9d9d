' Normalizes the payroll date typed as separate day, month and year when focus leaves the month
' combo. It then writes the result into mskFechaNomina as day/month/year text.
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        Dim strPeriodo As String
        ' The day is padded to two digits, e.g. "5" becomes "05".
        txtDia.Text = txtDia.Text.PadLeft(2, "0")
        ' The month number gets the same padding, e.g. 3 gives "03".
        If cboMes.ItemData < 10 Then
            strPeriodo = "0" & cboMes.ItemData
        Else
            strPeriodo = cboMes.ItemData
        End If

        ' The day is capped to the last day of the month. February allows 29 only when txtAño is a
        ' leap year.
        If pg.f_Val(txtDia.Text) > 28 Then
            If cboMes.ItemData = 1 Or cboMes.ItemData = 3 Or cboMes.ItemData = 5 Or cboMes.ItemData = 7 Or cboMes.ItemData = 8 Or cboMes.ItemData = 10 Or cboMes.ItemData = 12 Then
                If pg.f_Val(txtDia.Text) > 31 Then txtDia.Text = "31"
            ElseIf cboMes.ItemData = 4 Or cboMes.ItemData = 6 Or cboMes.ItemData = 9 Or cboMes.ItemData = 11 Then
                If pg.f_Val(txtDia.Text) > 30 Then txtDia.Text = "30"
            ElseIf pg.f_Val(txtAño.Text) >= 1 And pg.f_Val(txtAño.Text) <= 9999 AndAlso Date.IsLeapYear(CInt(pg.f_Val(txtAño.Text))) Then
                txtDia.Text = "29"
            Else
                txtDia.Text = "28"
            End If
        End If
        ' Example: day 30, month 2, year 2024 gives "29/02/2024".
        mskFechaNomina.Text = txtDia.Text & "/" & strPeriodo & "/" & txtAño.Text
    End Sub
End Class
