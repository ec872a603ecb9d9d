Partial Public Class ds
    Inherits Global.System.Data.DataSet
    
    Partial Public Class configuracionRow
        Inherits Global.System.Data.DataRow
        
        Private tableconfiguracion As configuracionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableconfiguracion = CType(Me.Table,configuracionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Cod_Entidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Cod_EntidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Cod_Entidad' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Cod_EntidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nit_Entidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nit_EntidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nit_Entidad' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nit_EntidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Entidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_EntidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Entidad' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_EntidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Dat_Entidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Dat_EntidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Dat_Entidad' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Dat_EntidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Municipio() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_MunicipioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Municipio' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_MunicipioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Departamento() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_DepartamentoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Departamento' de la tabla 'configuracion' es DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_DepartamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Dir_Entidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Dir_EntidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Dir_Entidad' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Dir_EntidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Tel_Entidad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Tel_EntidadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Tel_Entidad' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Tel_EntidadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nit_Alcalde() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nit_AlcaldeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nit_Alcalde' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nit_AlcaldeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Alcalde() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_AlcaldeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Alcalde' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_AlcaldeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Car_Alcalde() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Car_AlcaldeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Car_Alcalde' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Car_AlcaldeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nit_Tesorero() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nit_TesoreroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nit_Tesorero' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nit_TesoreroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Tesorero() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_TesoreroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Tesorero' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_TesoreroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Car_Tesorero() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Car_TesoreroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Car_Tesorero' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Car_TesoreroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Num_Ingreso() As Decimal
            Get
                Return CType(Me(Me.tableconfiguracion.Num_IngresoColumn),Decimal)
            End Get
            Set
                Me(Me.tableconfiguracion.Num_IngresoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nit_Presupuesto() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nit_PresupuestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nit_Presupuesto' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nit_PresupuestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Presupuesto() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_PresupuestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Presupuesto' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_PresupuestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Car_Presupuesto() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Car_PresupuestoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Car_Presupuesto' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Car_PresupuestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nit_Financiero() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nit_FinancieroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nit_Financiero' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nit_FinancieroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Nom_Financiero() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Nom_FinancieroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Nom_Financiero' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Nom_FinancieroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Car_Financiero() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.Car_FinancieroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'Car_Financiero' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.Car_FinancieroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property afectar_contabilidad_almacen() As String
            Get
                Return CType(Me(Me.tableconfiguracion.afectar_contabilidad_almacenColumn),String)
            End Get
            Set
                Me(Me.tableconfiguracion.afectar_contabilidad_almacenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property juramento_normatividad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.juramento_normatividadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'juramento_normatividad' de la tabla 'configuracion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.juramento_normatividadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property requisitos_normatividad() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.requisitos_normatividadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'requisitos_normatividad' de la tabla 'configuracion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.requisitos_normatividadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property perfeccionamiento_legalizacion() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.perfeccionamiento_legalizacionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'perfeccionamiento_legalizacion' de la tabla 'configuracion'"& _ 
                            " es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.perfeccionamiento_legalizacionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property prefijo_contrato() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.prefijo_contratoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'prefijo_contrato' de la tabla 'configuracion' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.prefijo_contratoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ley_contrato_minima_cuantia() As String
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.ley_contrato_minima_cuantiaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ley_contrato_minima_cuantia' de la tabla 'configuracion' es "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.ley_contrato_minima_cuantiaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Encabezado_Certificado_Presupuesto() As String
            Get
                Return CType(Me(Me.tableconfiguracion.Encabezado_Certificado_PresupuestoColumn),String)
            End Get
            Set
                Me(Me.tableconfiguracion.Encabezado_Certificado_PresupuestoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Mensaje_Entidad_Comprobante() As String
            Get
                Return CType(Me(Me.tableconfiguracion.Mensaje_Entidad_ComprobanteColumn),String)
            End Get
            Set
                Me(Me.tableconfiguracion.Mensaje_Entidad_ComprobanteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property codigo_departamento() As String
            Get
                Return CType(Me(Me.tableconfiguracion.codigo_departamentoColumn),String)
            End Get
            Set
                Me(Me.tableconfiguracion.codigo_departamentoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property codigo_municipio() As String
            Get
                Return CType(Me(Me.tableconfiguracion.codigo_municipioColumn),String)
            End Get
            Set
                Me(Me.tableconfiguracion.codigo_municipioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property interactua_contratacion_almacen() As String
            Get
                Return CType(Me(Me.tableconfiguracion.interactua_contratacion_almacenColumn),String)
            End Get
            Set
                Me(Me.tableconfiguracion.interactua_contratacion_almacenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property logo_encabezado_derecho() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.logo_encabezado_derechoColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'logo_encabezado_derecho' de la tabla 'configuracion' es DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.logo_encabezado_derechoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property logo_encabezado_izquierdo() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableconfiguracion.logo_encabezado_izquierdoColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'logo_encabezado_izquierdo' de la tabla 'configuracion' es DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableconfiguracion.logo_encabezado_izquierdoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property encabezado_1() As String
            Get
                Return CType(Me(Me.tableconfiguracion.encabezado_1Column),String)
            End Get
            Set
                Me(Me.tableconfiguracion.encabezado_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property encabezado_2() As String
            Get
                Return CType(Me(Me.tableconfiguracion.encabezado_2Column),String)
            End Get
            Set
                Me(Me.tableconfiguracion.encabezado_2Column) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class salario_terceroRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_ter() As String
            Get
                Return CType(Me(Me.tablesalario_tercero.nom_terColumn),String)
            End Get
            Set
                Me(Me.tablesalario_tercero.nom_terColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property est_tercero() As String
            Get
                Try 
                    Return CType(Me(Me.tablesalario_tercero.est_terceroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'est_tercero' de la tabla 'salario_tercero' es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesalario_tercero.est_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property val_salario() As Decimal
            Get
                Return CType(Me(Me.tablesalario_tercero.val_salarioColumn),Decimal)
            End Get
            Set
                Me(Me.tablesalario_tercero.val_salarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_entidad_salud() As String
            Get
                Return CType(Me(Me.tablesalario_tercero.nom_entidad_saludColumn),String)
            End Get
            Set
                Me(Me.tablesalario_tercero.nom_entidad_saludColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property nom_entidad_pension() As String
            Get
                Return CType(Me(Me.tablesalario_tercero.nom_entidad_pensionColumn),String)
            End Get
            Set
                Me(Me.tablesalario_tercero.nom_entidad_pensionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isest_terceroNull() As Boolean
            Return Me.IsNull(Me.tablesalario_tercero.est_terceroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setest_terceroNull()
            Me(Me.tablesalario_tercero.est_terceroColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
