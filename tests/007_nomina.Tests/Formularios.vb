''' <summary>Opens the program's forms as its menu handlers do, and fills dialogs as a user would.</summary>
Public Module Formularios
    ''' <summary>The program's default instance of a form (what the menu handlers show), by name.</summary>
    Public Function Forma(Nombre As String) As Form
        Return DirectCast(Ui.Member(Global.nomina.My.MyProject.Forms, Nombre), Form)
    End Function

    ''' <summary>Shows a list form (without its MDI parent, whose Load runs the licence check) and activates it.</summary>
    Public Function AbrirLista(Nombre As String) As Form
        Dim f = Forma(Nombre)
        ' activating another MDI child deactivates the one that was active (it takes its buttons off the toolbar)
        For Each otro In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot f AndAlso x.Visible).ToList()
            Ui.Invoke(otro, "OnDeactivate", EventArgs.Empty)
        Next
        Ui.Show(f)
        ' Without a window manager (Xvfb) the window is never activated: raise what activation raises.
        Ui.Invoke(f, "OnActivated", EventArgs.Empty)
        Ui.Pump(200)
        Return f
    End Function

    ''' <summary>Clicks a button of the shared MDI toolbar (ts) that the active list form filled.</summary>
    Public Sub Barra(Nombre As String)
        Dim b = Variables.ts.Items(Nombre)
        Assert.True(b IsNot Nothing, "toolbar button " & Nombre & " missing")
        b.PerformClick()
        Ui.Pump(200)
    End Sub

    Private Iterator Function Todos(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In Todos(x)
                Yield y
            Next
        Next
    End Function

    ''' <summary>
    ''' Fills what a user fills in a registration dialog: the person by identification (as typed, then leaving the
    ''' box), every list left unselected with its first entry, and every empty text box with a value its name asks
    ''' for (Valores overrides by control name).
    ''' </summary>
    Public Sub Llenar(f As Form, Optional Valores As Dictionary(Of String, String) = Nothing)
        If Valores Is Nothing Then Valores = New Dictionary(Of String, String)
        ' the section first (the person is looked up in it), then the person, then the rest
        Dim sec = f.Controls.Find("cboSeccion", True)
        If sec.Length > 0 AndAlso Valores.ContainsKey("cboSeccion") Then
            DirectCast(sec(0), ComboBox).SelectedIndex = DirectCast(sec(0), ComboBox).FindStringExact(Valores("cboSeccion"))
        End If
        Dim ident = f.Controls.Find("txtIdentificacion", True)
        If ident.Length > 0 Then
            ident(0).Text = If(Valores.ContainsKey("txtIdentificacion"), Valores("txtIdentificacion"), Datos.Identificacion)
            Valores.Remove("txtIdentificacion")
            Try
                Ui.Invoke(f, "txtIdentificacion_Leave", Nothing, EventArgs.Empty)
            Catch ex As MissingMethodException
            End Try
        End If
        For Each c In Todos(f).OfType(Of ComboBox)()
            If Valores.ContainsKey(c.Name) Then
                c.SelectedIndex = c.FindStringExact(Valores(c.Name))
            ElseIf c.SelectedIndex = -1 AndAlso c.Items.Count > 0 Then
                c.SelectedIndex = 0
            End If
        Next
        For Each c In Todos(f).OfType(Of TextBoxBase)()
            Dim n = c.Name
            If Valores.ContainsKey(n) Then c.Text = Valores(n) : Continue For
            If c.Text.Trim <> "" AndAlso c.Text.Trim <> "0" AndAlso Not (TypeOf c Is MaskedTextBox AndAlso Not IsDate(c.Text)) Then Continue For
            Dim l = n.ToLower
            If TypeOf c Is MaskedTextBox Then
                c.Text = "01/02/" & Anno
            ElseIf l.Contains("porcentaje") Then
                If c.Text = "" Then c.Text = "0"
            ElseIf l.Contains("salariodesde") Then
                c.Text = "0"
            ElseIf l.Contains("salariohasta") Then
                c.Text = "90000000"
            ElseIf l.Contains("valor") OrElse l.Contains("cantidad") Then
                c.Text = "1000"
            ElseIf l.StartsWith("txtcodigo") OrElse l.StartsWith("txtnit") Then
                c.Text = "9" & Datos.Marca
            ElseIf c.Text = "" Then
                c.Text = "PRUEBA " & n.Substring(3).ToUpper & " " & Datos.Marca
            End If
        Next
    End Sub

    ''' <summary>Runs Accion on the next modal dialog (no message box) the answerer meets, after it has loaded.</summary>
    Public Sub AlDialogo(a As DialogAnswerer, Accion As Action(Of Form))
        a.OnForm = Function(dlg)
                       a.OnForm = Nothing
                       dlg.BeginInvoke(Sub()
                                           Accion(dlg)
                                           ' a dialog the action did not close (refused input) is cancelled, as the user would
                                           If dlg.Visible AndAlso dlg.Modal Then dlg.DialogResult = DialogResult.Cancel
                                       End Sub)
                       Return True
                   End Function
    End Sub

    ''' <summary>"control=value;control=value" as a dictionary for Llenar.</summary>
    Public Function Pares(Texto As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each p In If(Texto, "").Split(";"c).Where(Function(x) x.Contains("="))
            d(p.Substring(0, p.IndexOf("="c))) = p.Substring(p.IndexOf("="c) + 1)
        Next
        Return d
    End Function

    Public Sub Clic(f As Form, Boton As String)
        DirectCast(f.Controls.Find(Boton, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the list form Lista as its menu handler does, clicks the toolbar's Nuevo, fills and saves the dialog it
    ''' opens; the table must hold a new row. Valores: "control=value;…", "lista.control=value" for a list on the
    ''' list form, "limpiar=condition" for rows of earlier runs the form would refuse as repeated (@p0 in it is the
    ''' employee Datos.Tercero).
    ''' </summary>
    Public Sub NuevoGuardaUnaFila(Lista As String, Tabla As String, Optional Valores As String = Nothing)
        Dim antes As Integer
        Dim a = Ui.Run(Sub(ans)
                           Sesion.Iniciar()
                           Datos.Preparar()
                           Dim v = Pares(Valores)
                           If v.ContainsKey("limpiar") Then Sql("DELETE FROM " & Tabla & " WHERE " & v("limpiar"), Datos.Tercero) : v.Remove("limpiar")
                           antes = Datos.Filas(Tabla)
                           Dim f = AbrirLista(Lista)
                           For Each k In v.Keys.Where(Function(x) x.StartsWith("lista.")).ToList()
                               Dim c = DirectCast(f.Controls.Find(k.Substring(6), True)(0), ComboBox)
                               c.SelectedIndex = c.FindStringExact(v(k))
                               v.Remove(k)
                           Next
                           AlDialogo(ans, Sub(dlg)
                                              Llenar(dlg, v)
                                              Clic(dlg, "btnAceptar")
                                          End Sub)
                           Barra("tsbNuevo")
                       End Sub, DialogResult.Yes, 60)
        Assert.True(Datos.Filas(Tabla) > antes, Lista & ": " & String.Join(" | ", a.Messages))
    End Sub
End Module
