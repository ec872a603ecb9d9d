Option Strict Off
Option Explicit On

Partial Public Class DS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class view_alm_facturaDataTable
        Inherits Global.System.Data.TypedTableBase(Of view_alm_facturaRow)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event view_alm_facturaRowDeleting As view_alm_facturaRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Event view_alm_facturaRowDeleted As view_alm_facturaRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overloads Sub Addview_alm_facturaRow(ByVal row As view_alm_facturaRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overloads Function Addview_alm_facturaRow( _
                    ByVal num_factura As String, _
                    ByVal fec_factura As Date, _
                    ByVal fec_vencimiento As Date, _
                    ByVal num_cotizacion As String, _
                    ByVal est_factura As String, _
                    ByVal obs_anulacion_factura As String, _
                    ByVal fec_anulacion_factura As Date, _
                    ByVal for_pago As String, _
                    ByVal dia_credito As Integer, _
                    ByVal tie_entrega As Integer, _
                    ByVal det_factura As String, _
                    ByVal resolucion_facturacion As String, _
                    ByVal ide_usuario As Integer, _
                    ByVal ide_usuario_anulacion As Integer, _
                    ByVal nom_usuario As String, _
                    ByVal nom_completo As String, _
                    ByVal cod_ter_cliente As String, _
                    ByVal nit_cliente As String, _
                    ByVal nom_cliente As String, _
                    ByVal rep_legal As String, _
                    ByVal ciudad As String, _
                    ByVal dir_ter As String, _
                    ByVal tel_ter As String, _
                    ByVal email As String, _
                    ByVal ide_mun As String, _
                    ByVal Cod_Mun As String, _
                    ByVal Nom_Mun As String, _
                    ByVal Cod_Dep As String, _
                    ByVal nom_dep As String, _
                    ByVal cod_ter_vendedor As String, _
                    ByVal nit_vendedor As String, _
                    ByVal nom_vendedor As String, _
                    ByVal can_articulo As Integer, _
                    ByVal val_articulo As Decimal, _
                    ByVal iva_articulo As Decimal, _
                    ByVal des_articulo As Decimal, _
                    ByVal descripcion As String, _
                    ByVal cod_articulo As String, _
                    ByVal nom_articulo As String, _
                    ByVal existencias As Integer, _
                    ByVal costo_articulo As Decimal, _
                    ByVal Val_Promedio As Decimal, _
                    ByVal Cod_Presentacion As String, _
                    ByVal Nom_Presentacion As String, _
                    ByVal cod_subgrupo As String, _
                    ByVal nom_subgrupo As String, _
                    ByVal cod_grupo As String, _
                    ByVal nom_grupo As String, _
                    ByVal cod_modelo As String, _
                    ByVal car_articulo As String, _
                    ByVal acc_articulo As String, _
                    ByVal Cod_Unidad_Medida As String, _
                    ByVal Nom_Unidad_Medida As String, _
                    ByVal pre_articulo As Decimal, _
                    ByVal cod_referencia As String, _
                    ByVal nom_referencia As String, _
                    ByVal cod_marca As String, _
                    ByVal nom_marca As String, _
                    ByVal cod_linea As String, _
                    ByVal nom_linea As String, _
                    ByVal nom_modelo As String, _
                    ByVal valor_letras As String, _
                    ByVal cancelada As String, _
                    ByVal cod_dependencia As Double, _
                    ByVal puntos As Double, _
                    ByVal logo_encabezado_derecho() As Byte, _
                    ByVal qrbarras() As Byte, _
                    ByVal ica_articulo As Decimal) As view_alm_facturaRow
            Dim rowview_alm_facturaRow As view_alm_facturaRow = CType(Me.NewRow, view_alm_facturaRow)
            Dim columnValuesArray() As Object = New Object() {num_factura, fec_factura, fec_vencimiento, num_cotizacion, est_factura, obs_anulacion_factura, fec_anulacion_factura, for_pago, dia_credito, tie_entrega, det_factura, resolucion_facturacion, ide_usuario, ide_usuario_anulacion, nom_usuario, nom_completo, cod_ter_cliente, nit_cliente, nom_cliente, rep_legal, ciudad, dir_ter, tel_ter, email, ide_mun, Cod_Mun, Nom_Mun, Cod_Dep, nom_dep, cod_ter_vendedor, nit_vendedor, nom_vendedor, can_articulo, val_articulo, iva_articulo, des_articulo, descripcion, cod_articulo, nom_articulo, existencias, costo_articulo, Val_Promedio, Cod_Presentacion, Nom_Presentacion, cod_subgrupo, nom_subgrupo, cod_grupo, nom_grupo, cod_modelo, car_articulo, acc_articulo, Cod_Unidad_Medida, Nom_Unidad_Medida, pre_articulo, cod_referencia, nom_referencia, cod_marca, nom_marca, cod_linea, nom_linea, nom_modelo, valor_letras, cancelada, cod_dependencia, puntos, logo_encabezado_derecho, qrbarras, ica_articulo}
            rowview_alm_facturaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowview_alm_facturaRow)
            Return rowview_alm_facturaRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function FindBynum_factura(ByVal num_factura As String) As view_alm_facturaRow
            Return CType(Me.Rows.Find(New Object() {num_factura}), view_alm_facturaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As view_alm_facturaDataTable = CType(MyBase.Clone, view_alm_facturaDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New view_alm_facturaDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub InitVars()
            Me.columnnum_factura = MyBase.Columns("num_factura")
            Me.columnfec_factura = MyBase.Columns("fec_factura")
            Me.columnfec_vencimiento = MyBase.Columns("fec_vencimiento")
            Me.columnnum_cotizacion = MyBase.Columns("num_cotizacion")
            Me.columnest_factura = MyBase.Columns("est_factura")
            Me.columnobs_anulacion_factura = MyBase.Columns("obs_anulacion_factura")
            Me.columnfec_anulacion_factura = MyBase.Columns("fec_anulacion_factura")
            Me.columnfor_pago = MyBase.Columns("for_pago")
            Me.columndia_credito = MyBase.Columns("dia_credito")
            Me.columntie_entrega = MyBase.Columns("tie_entrega")
            Me.columndet_factura = MyBase.Columns("det_factura")
            Me.columnresolucion_facturacion = MyBase.Columns("resolucion_facturacion")
            Me.columnide_usuario = MyBase.Columns("ide_usuario")
            Me.columnide_usuario_anulacion = MyBase.Columns("ide_usuario_anulacion")
            Me.columnnom_usuario = MyBase.Columns("nom_usuario")
            Me.columnnom_completo = MyBase.Columns("nom_completo")
            Me.columncod_ter_cliente = MyBase.Columns("cod_ter_cliente")
            Me.columnnit_cliente = MyBase.Columns("nit_cliente")
            Me.columnnom_cliente = MyBase.Columns("nom_cliente")
            Me.columnrep_legal = MyBase.Columns("rep_legal")
            Me.columnciudad = MyBase.Columns("ciudad")
            Me.columndir_ter = MyBase.Columns("dir_ter")
            Me.columntel_ter = MyBase.Columns("tel_ter")
            Me.columnemail = MyBase.Columns("email")
            Me.columnide_mun = MyBase.Columns("ide_mun")
            Me.columnCod_Mun = MyBase.Columns("Cod_Mun")
            Me.columnNom_Mun = MyBase.Columns("Nom_Mun")
            Me.columnCod_Dep = MyBase.Columns("Cod_Dep")
            Me.columnnom_dep = MyBase.Columns("nom_dep")
            Me.columncod_ter_vendedor = MyBase.Columns("cod_ter_vendedor")
            Me.columnnit_vendedor = MyBase.Columns("nit_vendedor")
            Me.columnnom_vendedor = MyBase.Columns("nom_vendedor")
            Me.columncan_articulo = MyBase.Columns("can_articulo")
            Me.columnval_articulo = MyBase.Columns("val_articulo")
            Me.columniva_articulo = MyBase.Columns("iva_articulo")
            Me.columndes_articulo = MyBase.Columns("des_articulo")
            Me.columndescripcion = MyBase.Columns("descripcion")
            Me.columncod_articulo = MyBase.Columns("cod_articulo")
            Me.columnnom_articulo = MyBase.Columns("nom_articulo")
            Me.columnexistencias = MyBase.Columns("existencias")
            Me.columncosto_articulo = MyBase.Columns("costo_articulo")
            Me.columnVal_Promedio = MyBase.Columns("Val_Promedio")
            Me.columnCod_Presentacion = MyBase.Columns("Cod_Presentacion")
            Me.columnNom_Presentacion = MyBase.Columns("Nom_Presentacion")
            Me.columncod_subgrupo = MyBase.Columns("cod_subgrupo")
            Me.columnnom_subgrupo = MyBase.Columns("nom_subgrupo")
            Me.columncod_grupo = MyBase.Columns("cod_grupo")
            Me.columnnom_grupo = MyBase.Columns("nom_grupo")
            Me.columncod_modelo = MyBase.Columns("cod_modelo")
            Me.columncar_articulo = MyBase.Columns("car_articulo")
            Me.columnacc_articulo = MyBase.Columns("acc_articulo")
            Me.columnCod_Unidad_Medida = MyBase.Columns("Cod_Unidad_Medida")
            Me.columnNom_Unidad_Medida = MyBase.Columns("Nom_Unidad_Medida")
            Me.columnpre_articulo = MyBase.Columns("pre_articulo")
            Me.columncod_referencia = MyBase.Columns("cod_referencia")
            Me.columnnom_referencia = MyBase.Columns("nom_referencia")
            Me.columncod_marca = MyBase.Columns("cod_marca")
            Me.columnnom_marca = MyBase.Columns("nom_marca")
            Me.columncod_linea = MyBase.Columns("cod_linea")
            Me.columnnom_linea = MyBase.Columns("nom_linea")
            Me.columnnom_modelo = MyBase.Columns("nom_modelo")
            Me.columnvalor_letras = MyBase.Columns("valor_letras")
            Me.columncancelada = MyBase.Columns("cancelada")
            Me.columncod_dependencia = MyBase.Columns("cod_dependencia")
            Me.columnpuntos = MyBase.Columns("puntos")
            Me.columnlogo_encabezado_derecho = MyBase.Columns("logo_encabezado_derecho")
            Me.columnqrbarras = MyBase.Columns("qrbarras")
            Me.columnica_articulo = MyBase.Columns("ica_articulo")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Private Sub InitClass()
            Me.columnnum_factura = New Global.System.Data.DataColumn("num_factura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_factura)
            Me.columnfec_factura = New Global.System.Data.DataColumn("fec_factura", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_factura)
            Me.columnfec_vencimiento = New Global.System.Data.DataColumn("fec_vencimiento", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_vencimiento)
            Me.columnnum_cotizacion = New Global.System.Data.DataColumn("num_cotizacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_cotizacion)
            Me.columnest_factura = New Global.System.Data.DataColumn("est_factura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnest_factura)
            Me.columnobs_anulacion_factura = New Global.System.Data.DataColumn("obs_anulacion_factura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobs_anulacion_factura)
            Me.columnfec_anulacion_factura = New Global.System.Data.DataColumn("fec_anulacion_factura", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfec_anulacion_factura)
            Me.columnfor_pago = New Global.System.Data.DataColumn("for_pago", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfor_pago)
            Me.columndia_credito = New Global.System.Data.DataColumn("dia_credito", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndia_credito)
            Me.columntie_entrega = New Global.System.Data.DataColumn("tie_entrega", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntie_entrega)
            Me.columndet_factura = New Global.System.Data.DataColumn("det_factura", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndet_factura)
            Me.columnresolucion_facturacion = New Global.System.Data.DataColumn("resolucion_facturacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnresolucion_facturacion)
            Me.columnide_usuario = New Global.System.Data.DataColumn("ide_usuario", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_usuario)
            Me.columnide_usuario_anulacion = New Global.System.Data.DataColumn("ide_usuario_anulacion", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_usuario_anulacion)
            Me.columnnom_usuario = New Global.System.Data.DataColumn("nom_usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_usuario)
            Me.columnnom_completo = New Global.System.Data.DataColumn("nom_completo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_completo)
            Me.columncod_ter_cliente = New Global.System.Data.DataColumn("cod_ter_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter_cliente)
            Me.columnnit_cliente = New Global.System.Data.DataColumn("nit_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_cliente)
            Me.columnnom_cliente = New Global.System.Data.DataColumn("nom_cliente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_cliente)
            Me.columnrep_legal = New Global.System.Data.DataColumn("rep_legal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrep_legal)
            Me.columnciudad = New Global.System.Data.DataColumn("ciudad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnciudad)
            Me.columndir_ter = New Global.System.Data.DataColumn("dir_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndir_ter)
            Me.columntel_ter = New Global.System.Data.DataColumn("tel_ter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel_ter)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnide_mun = New Global.System.Data.DataColumn("ide_mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnide_mun)
            Me.columnCod_Mun = New Global.System.Data.DataColumn("Cod_Mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Mun)
            Me.columnNom_Mun = New Global.System.Data.DataColumn("Nom_Mun", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Mun)
            Me.columnCod_Dep = New Global.System.Data.DataColumn("Cod_Dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Dep)
            Me.columnnom_dep = New Global.System.Data.DataColumn("nom_dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_dep)
            Me.columncod_ter_vendedor = New Global.System.Data.DataColumn("cod_ter_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_ter_vendedor)
            Me.columnnit_vendedor = New Global.System.Data.DataColumn("nit_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnit_vendedor)
            Me.columnnom_vendedor = New Global.System.Data.DataColumn("nom_vendedor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_vendedor)
            Me.columncan_articulo = New Global.System.Data.DataColumn("can_articulo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncan_articulo)
            Me.columnval_articulo = New Global.System.Data.DataColumn("val_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_articulo)
            Me.columniva_articulo = New Global.System.Data.DataColumn("iva_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniva_articulo)
            Me.columndes_articulo = New Global.System.Data.DataColumn("des_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndes_articulo)
            Me.columndescripcion = New Global.System.Data.DataColumn("descripcion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescripcion)
            Me.columncod_articulo = New Global.System.Data.DataColumn("cod_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_articulo)
            Me.columnnom_articulo = New Global.System.Data.DataColumn("nom_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_articulo)
            Me.columnexistencias = New Global.System.Data.DataColumn("existencias", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexistencias)
            Me.columncosto_articulo = New Global.System.Data.DataColumn("costo_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncosto_articulo)
            Me.columnVal_Promedio = New Global.System.Data.DataColumn("Val_Promedio", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVal_Promedio)
            Me.columnCod_Presentacion = New Global.System.Data.DataColumn("Cod_Presentacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Presentacion)
            Me.columnNom_Presentacion = New Global.System.Data.DataColumn("Nom_Presentacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Presentacion)
            Me.columncod_subgrupo = New Global.System.Data.DataColumn("cod_subgrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_subgrupo)
            Me.columnnom_subgrupo = New Global.System.Data.DataColumn("nom_subgrupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_subgrupo)
            Me.columncod_grupo = New Global.System.Data.DataColumn("cod_grupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_grupo)
            Me.columnnom_grupo = New Global.System.Data.DataColumn("nom_grupo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_grupo)
            Me.columncod_modelo = New Global.System.Data.DataColumn("cod_modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_modelo)
            Me.columncar_articulo = New Global.System.Data.DataColumn("car_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncar_articulo)
            Me.columnacc_articulo = New Global.System.Data.DataColumn("acc_articulo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnacc_articulo)
            Me.columnCod_Unidad_Medida = New Global.System.Data.DataColumn("Cod_Unidad_Medida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Unidad_Medida)
            Me.columnNom_Unidad_Medida = New Global.System.Data.DataColumn("Nom_Unidad_Medida", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Unidad_Medida)
            Me.columnpre_articulo = New Global.System.Data.DataColumn("pre_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpre_articulo)
            Me.columncod_referencia = New Global.System.Data.DataColumn("cod_referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_referencia)
            Me.columnnom_referencia = New Global.System.Data.DataColumn("nom_referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_referencia)
            Me.columncod_marca = New Global.System.Data.DataColumn("cod_marca", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_marca)
            Me.columnnom_marca = New Global.System.Data.DataColumn("nom_marca", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_marca)
            Me.columncod_linea = New Global.System.Data.DataColumn("cod_linea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_linea)
            Me.columnnom_linea = New Global.System.Data.DataColumn("nom_linea", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_linea)
            Me.columnnom_modelo = New Global.System.Data.DataColumn("nom_modelo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_modelo)
            Me.columnvalor_letras = New Global.System.Data.DataColumn("valor_letras", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalor_letras)
            Me.columncancelada = New Global.System.Data.DataColumn("cancelada", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncancelada)
            Me.columncod_dependencia = New Global.System.Data.DataColumn("cod_dependencia", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_dependencia)
            Me.columnpuntos = New Global.System.Data.DataColumn("puntos", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpuntos)
            Me.columnlogo_encabezado_derecho = New Global.System.Data.DataColumn("logo_encabezado_derecho", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo_encabezado_derecho)
            Me.columnqrbarras = New Global.System.Data.DataColumn("qrbarras", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqrbarras)
            Me.columnica_articulo = New Global.System.Data.DataColumn("ica_articulo", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnica_articulo)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnnum_factura}, True))
            Me.columnnum_factura.AllowDBNull = False
            Me.columnnum_factura.Unique = True
            Me.columnfec_factura.AllowDBNull = False
            Me.columnfec_vencimiento.AllowDBNull = False
            Me.columnnum_cotizacion.MaxLength = 15
            Me.columnest_factura.AllowDBNull = False
            Me.columnest_factura.MaxLength = 1
            Me.columnobs_anulacion_factura.MaxLength = 255
            Me.columnfor_pago.MaxLength = 2
            Me.columndet_factura.MaxLength = 255
            Me.columnresolucion_facturacion.AllowDBNull = False
            Me.columnresolucion_facturacion.MaxLength = 255
            Me.columnide_usuario.AllowDBNull = False
            Me.columnide_usuario_anulacion.AllowDBNull = False
            Me.columnnom_usuario.MaxLength = 100
            Me.columnnom_completo.MaxLength = 50
            Me.columncod_ter_cliente.AllowDBNull = False
            Me.columncod_ter_cliente.MaxLength = 5
            Me.columnnit_cliente.AllowDBNull = False
            Me.columnnit_cliente.MaxLength = 15
            Me.columnnom_cliente.AllowDBNull = False
            Me.columnnom_cliente.MaxLength = 60
            Me.columnrep_legal.AllowDBNull = False
            Me.columnrep_legal.MaxLength = 60
            Me.columnciudad.ReadOnly = True
            Me.columnciudad.MaxLength = 83
            Me.columndir_ter.AllowDBNull = False
            Me.columndir_ter.MaxLength = 60
            Me.columntel_ter.AllowDBNull = False
            Me.columntel_ter.MaxLength = 40
            Me.columnemail.AllowDBNull = False
            Me.columnemail.MaxLength = 50
            Me.columnide_mun.AllowDBNull = False
            Me.columnide_mun.MaxLength = 5
            Me.columnCod_Mun.AllowDBNull = False
            Me.columnCod_Mun.MaxLength = 3
            Me.columnNom_Mun.AllowDBNull = False
            Me.columnNom_Mun.MaxLength = 50
            Me.columnCod_Dep.AllowDBNull = False
            Me.columnCod_Dep.MaxLength = 2
            Me.columnnom_dep.AllowDBNull = False
            Me.columnnom_dep.MaxLength = 30
            Me.columncod_ter_vendedor.AllowDBNull = False
            Me.columncod_ter_vendedor.MaxLength = 5
            Me.columnnit_vendedor.AllowDBNull = False
            Me.columnnit_vendedor.MaxLength = 15
            Me.columnnom_vendedor.AllowDBNull = False
            Me.columnnom_vendedor.MaxLength = 60
            Me.columncan_articulo.AllowDBNull = False
            Me.columnval_articulo.AllowDBNull = False
            Me.columniva_articulo.AllowDBNull = False
            Me.columndes_articulo.AllowDBNull = False
            Me.columndescripcion.MaxLength = 500
            Me.columncod_articulo.AllowDBNull = False
            Me.columncod_articulo.MaxLength = 20
            Me.columnnom_articulo.AllowDBNull = False
            Me.columnnom_articulo.MaxLength = 2000
            Me.columnexistencias.AllowDBNull = False
            Me.columncosto_articulo.AllowDBNull = False
            Me.columnVal_Promedio.AllowDBNull = False
            Me.columnCod_Presentacion.AllowDBNull = False
            Me.columnCod_Presentacion.MaxLength = 3
            Me.columnNom_Presentacion.AllowDBNull = False
            Me.columnNom_Presentacion.MaxLength = 255
            Me.columncod_subgrupo.AllowDBNull = False
            Me.columncod_subgrupo.MaxLength = 15
            Me.columnnom_subgrupo.AllowDBNull = False
            Me.columnnom_subgrupo.MaxLength = 255
            Me.columncod_grupo.AllowDBNull = False
            Me.columncod_grupo.MaxLength = 10
            Me.columnnom_grupo.AllowDBNull = False
            Me.columnnom_grupo.MaxLength = 255
            Me.columncod_modelo.MaxLength = 3
            Me.columncar_articulo.MaxLength = 255
            Me.columnacc_articulo.MaxLength = 255
            Me.columnCod_Unidad_Medida.AllowDBNull = False
            Me.columnCod_Unidad_Medida.MaxLength = 2
            Me.columnNom_Unidad_Medida.AllowDBNull = False
            Me.columnNom_Unidad_Medida.MaxLength = 255
            Me.columncod_referencia.MaxLength = 3
            Me.columnnom_referencia.AllowDBNull = False
            Me.columnnom_referencia.MaxLength = 255
            Me.columncod_marca.MaxLength = 3
            Me.columnnom_marca.AllowDBNull = False
            Me.columnnom_marca.MaxLength = 255
            Me.columncod_linea.MaxLength = 3
            Me.columnnom_linea.AllowDBNull = False
            Me.columnnom_linea.MaxLength = 255
            Me.columnnom_modelo.AllowDBNull = False
            Me.columnnom_modelo.MaxLength = 255
            Me.columnvalor_letras.AllowDBNull = False
            Me.columnvalor_letras.MaxLength = 300
            Me.columncancelada.AllowDBNull = False
            Me.columncancelada.MaxLength = 1
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Newview_alm_facturaRow() As view_alm_facturaRow
            Return CType(Me.NewRow, view_alm_facturaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New view_alm_facturaRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(view_alm_facturaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent view_alm_facturaRowChanged(Me, New view_alm_facturaRowChangeEvent(CType(e.Row, view_alm_facturaRow), e.Action))
        End Sub

    End Class


End Class
