Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class configuracionDataTable
        Inherits Global.System.Data.TypedTableBase(Of configuracionRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property prefijo_contratoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprefijo_contrato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ley_contrato_minima_cuantiaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnley_contrato_minima_cuantia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Encabezado_Certificado_PresupuestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEncabezado_Certificado_Presupuesto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Mensaje_Entidad_ComprobanteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMensaje_Entidad_Comprobante
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property codigo_departamentoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigo_departamento
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property codigo_municipioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodigo_municipio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property interactua_contratacion_almacenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninteractua_contratacion_almacen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property logo_encabezado_derechoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogo_encabezado_derecho
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property logo_encabezado_izquierdoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogo_encabezado_izquierdo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property encabezado_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnencabezado_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property encabezado_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnencabezado_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property encabezado_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnencabezado_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As configuracionRow
            Get
                Return CType(Me.Rows(index),configuracionRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event configuracionRowChanging As configuracionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event configuracionRowChanged As configuracionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event configuracionRowDeleting As configuracionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event configuracionRowDeleted As configuracionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddconfiguracionRow(ByVal row As configuracionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddconfiguracionRow( _
                    ByVal Cod_Entidad As String,  _
                    ByVal Nit_Entidad As String,  _
                    ByVal Nom_Entidad As String,  _
                    ByVal Dat_Entidad As String,  _
                    ByVal Nom_Municipio As String,  _
                    ByVal Nom_Departamento As String,  _
                    ByVal Dir_Entidad As String,  _
                    ByVal Tel_Entidad As String,  _
                    ByVal Nit_Alcalde As String,  _
                    ByVal Nom_Alcalde As String,  _
                    ByVal Car_Alcalde As String,  _
                    ByVal Nit_Tesorero As String,  _
                    ByVal Nom_Tesorero As String,  _
                    ByVal Car_Tesorero As String,  _
                    ByVal Num_Ingreso As Decimal,  _
                    ByVal Nit_Presupuesto As String,  _
                    ByVal Nom_Presupuesto As String,  _
                    ByVal Car_Presupuesto As String,  _
                    ByVal Nit_Financiero As String,  _
                    ByVal Nom_Financiero As String,  _
                    ByVal Car_Financiero As String,  _
                    ByVal afectar_contabilidad_almacen As String,  _
                    ByVal juramento_normatividad As String,  _
                    ByVal requisitos_normatividad As String,  _
                    ByVal perfeccionamiento_legalizacion As String,  _
                    ByVal prefijo_contrato As String,  _
                    ByVal ley_contrato_minima_cuantia As String,  _
                    ByVal Encabezado_Certificado_Presupuesto As String,  _
                    ByVal Mensaje_Entidad_Comprobante As String,  _
                    ByVal codigo_departamento As String,  _
                    ByVal codigo_municipio As String,  _
                    ByVal interactua_contratacion_almacen As String,  _
                    ByVal logo_encabezado_derecho() As Byte,  _
                    ByVal logo_encabezado_izquierdo() As Byte,  _
                    ByVal encabezado_1 As String,  _
                    ByVal encabezado_2 As String,  _
                    ByVal encabezado_3 As String) As configuracionRow
            Dim rowconfiguracionRow As configuracionRow = CType(Me.NewRow,configuracionRow)
            Dim columnValuesArray() As Object = New Object() {Cod_Entidad, Nit_Entidad, Nom_Entidad, Dat_Entidad, Nom_Municipio, Nom_Departamento, Dir_Entidad, Tel_Entidad, Nit_Alcalde, Nom_Alcalde, Car_Alcalde, Nit_Tesorero, Nom_Tesorero, Car_Tesorero, Num_Ingreso, Nit_Presupuesto, Nom_Presupuesto, Car_Presupuesto, Nit_Financiero, Nom_Financiero, Car_Financiero, afectar_contabilidad_almacen, juramento_normatividad, requisitos_normatividad, perfeccionamiento_legalizacion, prefijo_contrato, ley_contrato_minima_cuantia, Encabezado_Certificado_Presupuesto, Mensaje_Entidad_Comprobante, codigo_departamento, codigo_municipio, interactua_contratacion_almacen, logo_encabezado_derecho, logo_encabezado_izquierdo, encabezado_1, encabezado_2, encabezado_3}
            rowconfiguracionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowconfiguracionRow)
            Return rowconfiguracionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As configuracionDataTable = CType(MyBase.Clone,configuracionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New configuracionDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCod_Entidad = MyBase.Columns("Cod_Entidad")
            Me.columnNit_Entidad = MyBase.Columns("Nit_Entidad")
            Me.columnNom_Entidad = MyBase.Columns("Nom_Entidad")
            Me.columnDat_Entidad = MyBase.Columns("Dat_Entidad")
            Me.columnNom_Municipio = MyBase.Columns("Nom_Municipio")
            Me.columnNom_Departamento = MyBase.Columns("Nom_Departamento")
            Me.columnDir_Entidad = MyBase.Columns("Dir_Entidad")
            Me.columnTel_Entidad = MyBase.Columns("Tel_Entidad")
            Me.columnNit_Alcalde = MyBase.Columns("Nit_Alcalde")
            Me.columnNom_Alcalde = MyBase.Columns("Nom_Alcalde")
            Me.columnCar_Alcalde = MyBase.Columns("Car_Alcalde")
            Me.columnNit_Tesorero = MyBase.Columns("Nit_Tesorero")
            Me.columnNom_Tesorero = MyBase.Columns("Nom_Tesorero")
            Me.columnCar_Tesorero = MyBase.Columns("Car_Tesorero")
            Me.columnNum_Ingreso = MyBase.Columns("Num_Ingreso")
            Me.columnNit_Presupuesto = MyBase.Columns("Nit_Presupuesto")
            Me.columnNom_Presupuesto = MyBase.Columns("Nom_Presupuesto")
            Me.columnCar_Presupuesto = MyBase.Columns("Car_Presupuesto")
            Me.columnNit_Financiero = MyBase.Columns("Nit_Financiero")
            Me.columnNom_Financiero = MyBase.Columns("Nom_Financiero")
            Me.columnCar_Financiero = MyBase.Columns("Car_Financiero")
            Me.columnafectar_contabilidad_almacen = MyBase.Columns("afectar_contabilidad_almacen")
            Me.columnjuramento_normatividad = MyBase.Columns("juramento_normatividad")
            Me.columnrequisitos_normatividad = MyBase.Columns("requisitos_normatividad")
            Me.columnperfeccionamiento_legalizacion = MyBase.Columns("perfeccionamiento_legalizacion")
            Me.columnprefijo_contrato = MyBase.Columns("prefijo_contrato")
            Me.columnley_contrato_minima_cuantia = MyBase.Columns("ley_contrato_minima_cuantia")
            Me.columnEncabezado_Certificado_Presupuesto = MyBase.Columns("Encabezado_Certificado_Presupuesto")
            Me.columnMensaje_Entidad_Comprobante = MyBase.Columns("Mensaje_Entidad_Comprobante")
            Me.columncodigo_departamento = MyBase.Columns("codigo_departamento")
            Me.columncodigo_municipio = MyBase.Columns("codigo_municipio")
            Me.columninteractua_contratacion_almacen = MyBase.Columns("interactua_contratacion_almacen")
            Me.columnlogo_encabezado_derecho = MyBase.Columns("logo_encabezado_derecho")
            Me.columnlogo_encabezado_izquierdo = MyBase.Columns("logo_encabezado_izquierdo")
            Me.columnencabezado_1 = MyBase.Columns("encabezado_1")
            Me.columnencabezado_2 = MyBase.Columns("encabezado_2")
            Me.columnencabezado_3 = MyBase.Columns("encabezado_3")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCod_Entidad = New Global.System.Data.DataColumn("Cod_Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCod_Entidad)
            Me.columnNit_Entidad = New Global.System.Data.DataColumn("Nit_Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNit_Entidad)
            Me.columnNom_Entidad = New Global.System.Data.DataColumn("Nom_Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Entidad)
            Me.columnDat_Entidad = New Global.System.Data.DataColumn("Dat_Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDat_Entidad)
            Me.columnNom_Municipio = New Global.System.Data.DataColumn("Nom_Municipio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Municipio)
            Me.columnNom_Departamento = New Global.System.Data.DataColumn("Nom_Departamento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Departamento)
            Me.columnDir_Entidad = New Global.System.Data.DataColumn("Dir_Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDir_Entidad)
            Me.columnTel_Entidad = New Global.System.Data.DataColumn("Tel_Entidad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Entidad)
            Me.columnNit_Alcalde = New Global.System.Data.DataColumn("Nit_Alcalde", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNit_Alcalde)
            Me.columnNom_Alcalde = New Global.System.Data.DataColumn("Nom_Alcalde", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Alcalde)
            Me.columnCar_Alcalde = New Global.System.Data.DataColumn("Car_Alcalde", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCar_Alcalde)
            Me.columnNit_Tesorero = New Global.System.Data.DataColumn("Nit_Tesorero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNit_Tesorero)
            Me.columnNom_Tesorero = New Global.System.Data.DataColumn("Nom_Tesorero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Tesorero)
            Me.columnCar_Tesorero = New Global.System.Data.DataColumn("Car_Tesorero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCar_Tesorero)
            Me.columnNum_Ingreso = New Global.System.Data.DataColumn("Num_Ingreso", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNum_Ingreso)
            Me.columnNit_Presupuesto = New Global.System.Data.DataColumn("Nit_Presupuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNit_Presupuesto)
            Me.columnNom_Presupuesto = New Global.System.Data.DataColumn("Nom_Presupuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Presupuesto)
            Me.columnCar_Presupuesto = New Global.System.Data.DataColumn("Car_Presupuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCar_Presupuesto)
            Me.columnNit_Financiero = New Global.System.Data.DataColumn("Nit_Financiero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNit_Financiero)
            Me.columnNom_Financiero = New Global.System.Data.DataColumn("Nom_Financiero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Financiero)
            Me.columnCar_Financiero = New Global.System.Data.DataColumn("Car_Financiero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCar_Financiero)
            Me.columnafectar_contabilidad_almacen = New Global.System.Data.DataColumn("afectar_contabilidad_almacen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnafectar_contabilidad_almacen)
            Me.columnjuramento_normatividad = New Global.System.Data.DataColumn("juramento_normatividad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnjuramento_normatividad)
            Me.columnrequisitos_normatividad = New Global.System.Data.DataColumn("requisitos_normatividad", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrequisitos_normatividad)
            Me.columnperfeccionamiento_legalizacion = New Global.System.Data.DataColumn("perfeccionamiento_legalizacion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnperfeccionamiento_legalizacion)
            Me.columnprefijo_contrato = New Global.System.Data.DataColumn("prefijo_contrato", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprefijo_contrato)
            Me.columnley_contrato_minima_cuantia = New Global.System.Data.DataColumn("ley_contrato_minima_cuantia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnley_contrato_minima_cuantia)
            Me.columnEncabezado_Certificado_Presupuesto = New Global.System.Data.DataColumn("Encabezado_Certificado_Presupuesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEncabezado_Certificado_Presupuesto)
            Me.columnMensaje_Entidad_Comprobante = New Global.System.Data.DataColumn("Mensaje_Entidad_Comprobante", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMensaje_Entidad_Comprobante)
            Me.columncodigo_departamento = New Global.System.Data.DataColumn("codigo_departamento", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodigo_departamento)
            Me.columncodigo_municipio = New Global.System.Data.DataColumn("codigo_municipio", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodigo_municipio)
            Me.columninteractua_contratacion_almacen = New Global.System.Data.DataColumn("interactua_contratacion_almacen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninteractua_contratacion_almacen)
            Me.columnlogo_encabezado_derecho = New Global.System.Data.DataColumn("logo_encabezado_derecho", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo_encabezado_derecho)
            Me.columnlogo_encabezado_izquierdo = New Global.System.Data.DataColumn("logo_encabezado_izquierdo", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogo_encabezado_izquierdo)
            Me.columnencabezado_1 = New Global.System.Data.DataColumn("encabezado_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnencabezado_1)
            Me.columnencabezado_2 = New Global.System.Data.DataColumn("encabezado_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnencabezado_2)
            Me.columnencabezado_3 = New Global.System.Data.DataColumn("encabezado_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnencabezado_3)
            Me.columnCod_Entidad.MaxLength = 5
            Me.columnNit_Entidad.MaxLength = 15
            Me.columnNom_Entidad.MaxLength = 100
            Me.columnDat_Entidad.MaxLength = 200
            Me.columnNom_Municipio.MaxLength = 60
            Me.columnNom_Departamento.MaxLength = 100
            Me.columnDir_Entidad.MaxLength = 60
            Me.columnTel_Entidad.MaxLength = 30
            Me.columnNit_Alcalde.MaxLength = 15
            Me.columnNom_Alcalde.MaxLength = 60
            Me.columnCar_Alcalde.MaxLength = 60
            Me.columnNit_Tesorero.MaxLength = 15
            Me.columnNom_Tesorero.MaxLength = 60
            Me.columnCar_Tesorero.MaxLength = 60
            Me.columnNum_Ingreso.AllowDBNull = false
            Me.columnNit_Presupuesto.MaxLength = 15
            Me.columnNom_Presupuesto.MaxLength = 100
            Me.columnCar_Presupuesto.MaxLength = 60
            Me.columnNit_Financiero.MaxLength = 15
            Me.columnNom_Financiero.MaxLength = 100
            Me.columnCar_Financiero.MaxLength = 60
            Me.columnafectar_contabilidad_almacen.AllowDBNull = false
            Me.columnafectar_contabilidad_almacen.MaxLength = 1
            Me.columnjuramento_normatividad.MaxLength = 2000
            Me.columnrequisitos_normatividad.MaxLength = 2000
            Me.columnperfeccionamiento_legalizacion.MaxLength = 2000
            Me.columnprefijo_contrato.MaxLength = 10
            Me.columnley_contrato_minima_cuantia.MaxLength = 100
            Me.columnEncabezado_Certificado_Presupuesto.AllowDBNull = false
            Me.columnEncabezado_Certificado_Presupuesto.MaxLength = 200
            Me.columnMensaje_Entidad_Comprobante.AllowDBNull = false
            Me.columnMensaje_Entidad_Comprobante.MaxLength = 200
            Me.columncodigo_departamento.AllowDBNull = false
            Me.columncodigo_departamento.MaxLength = 2
            Me.columncodigo_municipio.AllowDBNull = false
            Me.columncodigo_municipio.MaxLength = 5
            Me.columninteractua_contratacion_almacen.AllowDBNull = false
            Me.columninteractua_contratacion_almacen.MaxLength = 1
            Me.columnencabezado_1.AllowDBNull = false
            Me.columnencabezado_1.MaxLength = 100
            Me.columnencabezado_2.AllowDBNull = false
            Me.columnencabezado_2.MaxLength = 100
            Me.columnencabezado_3.AllowDBNull = false
            Me.columnencabezado_3.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewconfiguracionRow() As configuracionRow
            Return CType(Me.NewRow,configuracionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New configuracionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(configuracionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent configuracionRowChanged(Me, New configuracionRowChangeEvent(CType(e.Row,configuracionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent configuracionRowChanging(Me, New configuracionRowChangeEvent(CType(e.Row,configuracionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent configuracionRowDeleted(Me, New configuracionRowChangeEvent(CType(e.Row,configuracionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent configuracionRowDeleting(Me, New configuracionRowChangeEvent(CType(e.Row,configuracionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveconfiguracionRow(ByVal row As configuracionRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
