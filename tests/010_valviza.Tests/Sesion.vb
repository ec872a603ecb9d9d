<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The session frmInicioSesion leaves behind (the catalogue's company, the seeded user admin, the working year) and
''' the main form mdisysfacturacion that opens every job's window; small reads of the database.
''' </summary>
Friend Module Sesion
    Friend ReadOnly Property Frm As valviza.My.MyProject.MyForms
        Get
            Return valviza.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>What the login sets (frmInicioSesion: connection, user, year).</summary>
    Friend Sub Iniciar()
        g_strConexion = Conexion(g_strInicioSesion, g_strPwd)
        If cn.State <> ConnectionState.Open Then cn.ConnectionString = g_strConexion : cn.Open()
        g_intAñoProcesar = Anno
        g_strNombreUsuario = USUARIO : g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA" : g_intIdeUsuario = 1
    End Sub

    ''' <summary>The main form as the login shows it (its Load sets ts, the year and the entity globals).</summary>
    Friend Function Principal() As mdisysfacturacion
        Dim m = Frm.mdisysfacturacion
        If Not m.Visible Then Ui.Show(m)
        Return m
    End Function

    ''' <summary>Clicks a menu item of the main form and pumps the window it opens.</summary>
    Friend Sub Menu(nombre As String)
        Dim item = Ui.Item(Principal(), nombre)
        ' the user opens the menu before clicking the item, so its drop-down has a window already
        If item.Owner IsNot Nothing Then item.Owner.CreateControl() : Dim h = item.Owner.Handle
        item.PerformClick()
        Ui.Pump(300)
    End Sub

    ''' <summary>Clicks an item of the main form's Registro menu, where the active window's own Registro items merge.</summary>
    Friend Sub Registro(nombre As String)
        Dim menu = Principal().mnu.Items.OfType(Of ToolStripMenuItem)().Single(Function(x) x.Text = "&Registro")
        menu.DropDownItems.Find(nombre, False).Single().PerformClick()
        Ui.Pump()
    End Sub

    ''' <summary>First column of the first row of a query ("" when none).</summary>
    Friend Function Valor(sql As String, ParamArray valores As Object()) As String
        Return Convert.ToString(Empresa.Valor(sql, valores), Globalization.CultureInfo.InvariantCulture)
    End Function

    Friend Sub Ejecutar(sql As String, ParamArray valores As Object())
        Empresa.Sql(sql, valores)
    End Sub

    ''' <summary>A number for codes and names that no earlier run used.</summary>
    Private m_intUltimo As Integer
    Friend Function Unico() As Integer
        m_intUltimo = Math.Max(m_intUltimo + 1, CInt(Now.Ticks \ 100000 Mod 900000000) + 100000000)   ' 10 ms steps: no run repeats another's
        Return m_intUltimo
    End Function

    ''' <summary>A customer (tercero cod_tipo C) in Cali with the given loyalty points; returns its cod_ter.</summary>
    Friend Function Cliente(n As Integer, Optional puntos As String = "0") As String
        Dim cod = "C" & n
        Ejecutar("INSERT INTO tercero (cod_ter, nit_ter, nom_ter, rep_legal, dir_ter, tel_ter, email, ide_mun, cod_tipo, cla_ter, cod_dependencia) " &
                 "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, '76001', 'C', 'C', @p7)",
                 cod, "9" & n, "CLIENTE " & n, "REP " & n, "CALLE " & n, "555" & n, "c" & n & "@pruebas.example", puntos)
        Return cod
    End Function

    ''' <summary>Answers every report viewer the job opens (frmReporteNet) by keeping its report and closing it.</summary>
    Friend Function Reportes(vistos As List(Of CrystalDecisions.CrystalReports.Engine.ReportDocument)) As Func(Of Form, Boolean)
        Return Function(d)
                   If Not TypeOf d Is frmReporteNet Then Return False
                   vistos.Add(DirectCast(d, frmReporteNet).g_Reporte)
                   d.BeginInvoke(New Action(Sub() d.Close()))
                   Return True
               End Function
    End Function

End Module

''' <summary>Data the documents need, and typing into a grid cell as a user does.</summary>
Friend Module Datos
    ''' <summary>A control on a tab page: the user opens that tab first.</summary>
    Friend Sub Mostrar(c As Control)
        Dim p = c.Parent
        Do While p IsNot Nothing
            If TypeOf p Is TabPage Then DirectCast(p.Parent, TabControl).SelectedTab = DirectCast(p, TabPage) : Ui.Pump(50)
            p = p.Parent
        Loop
    End Sub

    ''' <summary>Clicks a button (on its tab page).</summary>
    Friend Sub Pulsar(b As Button)
        Mostrar(b)
        b.PerformClick()
    End Sub

    ''' <summary>An article with stock, average cost 1000, price 1500 and 19% VAT; returns its code.</summary>
    Friend Function Articulo(n As Integer, Optional existencias As Integer = 50) As String
        Dim cod = "A" & n
        Ejecutar("INSERT INTO alm_articulo (cod_articulo, nom_articulo, can_articulo, val_promedio, pre_articulo, iva_articulo, con_devolutivo, maneja_serie, val_articulo) " &
                 "VALUES (@p0, @p1, @p2, 1000, 1500, 19, 'S', 'N', 1000)", cod, "ARTICULO " & n, existencias)
        Return cod
    End Function

    ''' <summary>Types a value into a cell of the grid (begin edit, text, end edit). On the grid's new-entry row a row
    ''' is added first, as the article button of the grids does (Mono moves an edit of the new-entry row to the next row).</summary>
    Friend Sub Celda(dgv As DataGridView, fila As Integer, columna As String, valor As String)
        dgv.Focus()
        If dgv.Rows(fila).IsNewRow Then dgv.Rows.Add()
        dgv.CurrentCell = dgv.Rows(fila).Cells(columna)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = valor
        dgv.EndEdit()
        Ui.Pump(50)
    End Sub

    ''' <summary>Answers the next input box (InputBox) with the value, as the user types it and clicks OK.</summary>
    Friend Function Entrada(valor As String) As Func(Of Form, Boolean)
        Return Function(d)
                   Todos(d).OfType(Of TextBox)().First().Text = valor
                   d.BeginInvoke(New Action(Sub() DirectCast(d.AcceptButton, Button).PerformClick()))
                   Return True
               End Function
    End Function

    Private Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Todos(x)))
    End Function

    ''' <summary>Types the identification into a box and leaves it (its Leave handler looks the party up).</summary>
    Friend Sub Tercero(caja As Control, nit As String, siguiente As Control)
        Mostrar(caja)
        Ui.Focus(caja)
        caja.Text = nit
        Ui.Focus(siguiente)
    End Sub
End Module

''' <summary>Invoices as the (missing) invoice form leaves them, with their FVE voucher.</summary>
Friend Module Facturas
    ''' <summary>Invoice number n of customer cli, dated today: 2 units of art at 1500 + 19% VAT; its FVE voucher.</summary>
    Friend Sub Factura(n As Integer, cli As String, ven As String, art As String, Optional fecha As Date = Nothing, Optional archivo As String = "")
        If fecha = Nothing Then fecha = Today
        Dim f = fecha.ToString("yyyyMMdd")
        Ejecutar("INSERT INTO alm_factura_encabezado (num_factura, fec_factura, fec_vencimiento, cod_ter, cod_ter_cliente, cod_ter_vendedor, for_pago, dia_credito, tie_entrega, det_factura, resolucion_facturacion, num_cotizacion, est_factura, ide_usuario, valor_letras, archivodian, enviodian) " &
                 "VALUES (@p0, @p1, @p1, @p2, @p2, @p3, 'C', 0, 0, @p4, '', '', 'S', 1, '', @p5, 'N')", CStr(n), f, cli, ven, "FACTURA " & n, archivo)
        Linea(n, art, 2, "LINEA")
        Dim id = CInt(Valor("SELECT IFNULL(MAX(id_enc), 0) + 1 FROM con_encabezado_movimiento"))
        Ejecutar("INSERT INTO con_encabezado_movimiento (id_enc, num_enc, cod_tmc, fec_enc, cod_ter, deb_enc, cre_enc, num_orden_egreso) VALUES (@p0, @p1, 'FVE', @p2, @p3, 3570, 3570, @p4)", id, n, f, cli, CStr(n))
        Ejecutar("INSERT INTO con_detalle_movimiento (ide_det, id_enc, cod_ter, item, cod_cue, deb_det, cre_det, num_factura, cod_tmc) VALUES (@p0, @p1, @p2, 1, '110505', 3570, 0, @p3, 'FVE')", id * 10, id, cli, CStr(n))
    End Sub

    ''' <summary>A line of invoice n: the given units of art at 1500 + 19% VAT.</summary>
    Friend Sub Linea(n As Integer, art As String, unidades As Integer, descripcion As String)
        Ejecutar("INSERT INTO alm_factura_detalle (num_factura, cod_articulo, can_articulo, val_articulo, iva_articulo, des_articulo, descripcion, costo_articulo, cant_entregado) VALUES (@p0, @p1, @p2, 1500, 19, 0, @p3, 1000, 0)", CStr(n), art, unidades, descripcion)
    End Sub
End Module
