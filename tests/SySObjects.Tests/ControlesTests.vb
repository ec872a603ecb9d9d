Imports SySObjects

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ControlesTests

    ''' <summary>An item as the parts fill their combos: name shown, IDs under ItemData / ItemData1.</summary>
    Public Class Elemento
        Public Property ItemData As String
        Public Property ItemData1 As String
        Public Property Name As String
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>An item whose first ID property has another name.</summary>
    Public Class ElementoOtroNombre
        Public Property d As String
        Public Property ItemData1 As String
        Public Property Name As String
    End Class

    <Fact>
    Public Sub ItemData_DaLosIdsDelElementoElegidoODelIndice()
        Dim cbo As New SySComboBox
        cbo.Items.Add(New Elemento With {.Name = "Enero", .ItemData = "1", .ItemData1 = "2024"})
        cbo.Items.Add(New Elemento With {.Name = "Febrero", .ItemData = "2", .ItemData1 = "2025"})
        cbo.Items.Add(New ElementoOtroNombre With {.Name = "Marzo", .d = "3", .ItemData1 = Nothing})
        Assert.Equal("", cbo.ItemData)
        Assert.Equal("", cbo.ItemData1)
        cbo.SelectedIndex = 1
        Assert.Equal("2", cbo.ItemData)
        Assert.Equal("2025", cbo.ItemData1)
        Assert.Equal("1", cbo.ItemData(0))
        Assert.Equal("2024", cbo.ItemData1(0))
        cbo.SelectedIndex = 2
        Assert.Equal("3", cbo.ItemData)
        Assert.Equal("", cbo.ItemData1)
        Assert.Equal("", cbo.ItemData(7))
    End Sub

    <Fact>
    Public Sub CajaVaciaTomaNullValueYSeRellenaAlSalir()
        Ui.Run(Sub()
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
                   txtValor.Text = "  "
                   Ui.Focus(txtMes)
                   Assert.Equal("0", txtValor.Text)
                   Assert.Equal(SystemColors.Window, txtValor.BackColor)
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
        Dim Recibido As EventArgs = Nothing
        Ui.Run(Sub()
                   Dim frm As New Form
                   Dim txt As New SySTextBoxButton With {.BackColor = Color.Transparent}
                   AddHandler txt.ButtonClick, Sub(s, e) Recibido = e
                   frm.Controls.Add(txt)
                   Ui.Show(frm)
                   Ui.Ctl(Of Button)(txt, "Button").PerformClick()
               End Sub)
        Assert.IsType(Of MouseEventArgs)(Recibido)
    End Sub

    Private Shared Function FallarYAvisar() As Boolean
        On Error Resume Next
        Err.Raise(5, , "Fallo de prueba")
        Return ProcsGen.f_blnError()
    End Function

    <Fact>
    Public Sub ErrorPendienteSeMuestraYSeLimpia()
        Dim Hubo As Boolean
        Dim r = Ui.Run(Sub()
                           Dim frm As New Form
                           AddHandler frm.Shown, Sub() Hubo = FallarYAvisar()
                           Ui.Show(frm)
                       End Sub)
        Assert.True(Hubo)
        Assert.Equal({"Fallo de prueba"}, r.Messages)
        Assert.Equal(0, Err.Number)
        Assert.Equal(0.0, ProcsGen.f_Val(DBNull.Value))
        Assert.Equal(0.0, ProcsGen.f_Val("abc"))
    End Sub
End Class

Public Class FirebirdTests
    ''' <summary>Fills a combo from the local catalogue as 003's login does, with both IDs on each entry.</summary>
    <Fact>
    Public Sub LlenarObjeto_LlenaElComboConLosDosIds()
        Dim Out = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(FirebirdTests).Assembly.CodeBase).LocalPath), "..", "..", "..", "..", "..", "out", "firebird"))
        Dim Cs = "pooling=False;initial catalog=" & Path.Combine(Out, "sys_apolo.gdb") & ";character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & Path.Combine(Out, "Firebird_x64", "fbembed.dll")
        Dim cbo As New SySComboBox
        Dim r = Ui.Run(Sub() BaseDatos.Firebird.LlenarObjeto("servidor_db", "descripcion", "base_datos, servidor", "", "", cbo, Cs, 0))
        Assert.Empty(r.Messages)
        Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", cbo.Text)
        Assert.Equal("sys_empresa", cbo.ItemData)
        Assert.Equal("127.0.0.1", cbo.ItemData1)
    End Sub
End Class
