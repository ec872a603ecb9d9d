' Tests run one at a time; each drives SyS boxes on a bare form inside Ui.Run, moving focus with
' Ui.Focus so their Enter and Leave handling runs before its result is asserted.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ControlesTests

    <Fact>
    Public Sub CajaVaciaTomaNullValueYSeRellenaAlSalir()
        Ui.Run(Sub()
                   ' es-CO reads "1234,5" as 1234.5, and the expected N2 text below is formatted
                   ' in this same thread culture.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-CO")
                   Dim frm As New Form
                   Dim txtValor As New SySTextBox, txtMes As New SySTextBox, txtNombre As New SySTextBox, txtTotal As New SySTextBox
                   txtValor.SyS.NullValue = "0"
                   txtValor.SyS.BackColorGotFocus = SystemColors.Info
                   txtValor.SyS.BackColorLostFocus = SystemColors.Window
                   txtMes.SyS.PadLeft = "0" : txtMes.SyS.TotalWidthLeft = 2
                   txtTotal.SyS.FormatText = "N2"
                   frm.Controls.AddRange({txtValor, txtMes, txtNombre, txtTotal})
                   Ui.Show(frm)
                   Ui.Focus(txtValor)
                   Assert.Equal(SystemColors.Info, txtValor.BackColor)
                   ' Only spaces, so leaving the box should set NullValue "0" and restore the
                   ' lost-focus color.
                   txtValor.Text = "  "
                   Ui.Focus(txtMes)
                   Assert.Equal("0", txtValor.Text)
                   Assert.Equal(SystemColors.Window, txtValor.BackColor)
                   ' PadLeft "0" to width 2 turns "5" into "05" on leaving.
                   txtMes.Text = "5"
                   Ui.Focus(txtNombre)
                   Assert.Equal("05", txtMes.Text)
                   Ui.Focus(txtTotal)
                   Assert.Equal("", txtNombre.Text)
                   txtTotal.Text = "1234,5"
                   Ui.Focus(txtValor)
                   Assert.Equal(1234.5.ToString("N2"), txtTotal.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub BotonDeLaCajaAvisaConMouseEventArgs()
        ' Set on the UI thread and read after Run has joined it.
        Dim Recibido As EventArgs = Nothing
        Ui.Run(Sub()
                   Dim frm As New Form
                   Dim txt As New SySTextBoxButton With {.BackColor = Color.Transparent}
                   AddHandler txt.ButtonClick, Sub(s, e) Recibido = e
                   frm.Controls.Add(txt)
                   Ui.Show(frm)
                   ' Ctl finds the inner button by its name "Button".
                   Ui.Ctl(Of Button)(txt, "Button").PerformClick()
               End Sub)
        Assert.IsType(Of MouseEventArgs)(Recibido)
    End Sub
End Class

