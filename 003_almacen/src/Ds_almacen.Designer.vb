Option Strict Off
Option Explicit On

Partial Public Class Ds_almacen
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ingreso_concepto_imprimirRow
        Inherits Global.System.Data.DataRow
        
        Private tableingreso_concepto_imprimir As ingreso_concepto_imprimirDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableingreso_concepto_imprimir = CType(Me.Table,ingreso_concepto_imprimirDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ingreso() As ULong
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.num_ingresoColumn),ULong)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'num_ingreso' de la tabla 'ingreso_concepto_imprimir' es DBN"& _ 
                            "ull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.num_ingresoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fec_ingreso() As Date
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.fec_ingresoColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'fec_ingreso' de la tabla 'ingreso_concepto_imprimir' es DBNu"& _ 
                            "ll.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.fec_ingresoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nit_tercero() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nit_terceroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nit_tercero' de la tabla 'ingreso_concepto_imprimir' es DBN"& _ 
                            "ull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nit_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tercero() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_terceroColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tercero' de la tabla 'ingreso_concepto_imprimir' es DBNu"& _ 
                            "ll.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_terceroColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ciudad() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.ciudadColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'ciudad' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.ciudadColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property direccion() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.direccionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'direccion' de la tabla 'ingreso_concepto_imprimir' es DBN"& _ 
                            "ull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.direccionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telefono() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.telefonoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'telefono' de la tabla 'ingreso_concepto_imprimir' es DBNul"& _ 
                            "l.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.telefonoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_letras() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.val_letrasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'val_letras' de la tabla 'ingreso_concepto_imprimir' es DBNu"& _ 
                            "ll.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.val_letrasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property det_ingreso() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.det_ingresoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'det_ingreso' de la tabla 'ingreso_concepto_imprimir' es D"& _ 
                            "BNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.det_ingresoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto1() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto1' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto1() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto1' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo1() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo1Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo1' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor1' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto2() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto2' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto2() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto2' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo2() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo2Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo2' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor2' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto3() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto3' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto3() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto3' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo3() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo3Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo3' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor3() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor3Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor3' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto4() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto4' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto4() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto4' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo4() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo4Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo4' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor4() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor4Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor4' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto5() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto5' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto5() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto5' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo5() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo5Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo5' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor5() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor5Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor5' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto6() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto6' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto6() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto6' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo6() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo6Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo6' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor6() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor6Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor6' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto7() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto7' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto7() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto7' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo7() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo7Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo7' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor7() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor7Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor7' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto8() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto8' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto8() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto8' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo8() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo8Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo8' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor8() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor8Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor8' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto9() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto9' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto9() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto9' de la tabla 'ingreso_concepto_imprimir"& _ 
                            "' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo9() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo9Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo9' de la tabla 'ingreso_concepto_imprimir' es"& _ 
                            " DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor9() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor9Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor9' de la tabla 'ingreso_concepto_imprimir' es DBNull"& _ 
                            ".",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_tipo_concepto10() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'cod_tipo_concepto10' de la tabla 'ingreso_concepto_imprimi"& _ 
                            "r' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_tipo_concepto10() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_tipo_concepto10' de la tabla 'ingreso_concepto_imprimi"& _ 
                            "r' es DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property can_articulo10() As UInteger
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.can_articulo10Column),UInteger)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'can_articulo10' de la tabla 'ingreso_concepto_imprimir' e"& _ 
                            "s DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.can_articulo10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valor10() As Double
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.valor10Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'valor10' de la tabla 'ingreso_concepto_imprimir' es DBNu"& _ 
                            "ll.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.valor10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_usuario() As String
            Get
                Try 
                    Return CType(Me(Me.tableingreso_concepto_imprimir.nom_usuarioColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("El valor de la columna 'nom_usuario' de la tabla 'ingreso_concepto_imprimir' es D"& _ 
                            "BNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableingreso_concepto_imprimir.nom_usuarioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnum_ingresoNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.num_ingresoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnum_ingresoNull()
            Me(Me.tableingreso_concepto_imprimir.num_ingresoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfec_ingresoNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.fec_ingresoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfec_ingresoNull()
            Me(Me.tableingreso_concepto_imprimir.fec_ingresoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnit_terceroNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nit_terceroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnit_terceroNull()
            Me(Me.tableingreso_concepto_imprimir.nit_terceroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_terceroNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_terceroColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_terceroNull()
            Me(Me.tableingreso_concepto_imprimir.nom_terceroColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsciudadNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.ciudadColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetciudadNull()
            Me(Me.tableingreso_concepto_imprimir.ciudadColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdireccionNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.direccionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdireccionNull()
            Me(Me.tableingreso_concepto_imprimir.direccionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstelefonoNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.telefonoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettelefonoNull()
            Me(Me.tableingreso_concepto_imprimir.telefonoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_letrasNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.val_letrasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_letrasNull()
            Me(Me.tableingreso_concepto_imprimir.val_letrasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdet_ingresoNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.det_ingresoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdet_ingresoNull()
            Me(Me.tableingreso_concepto_imprimir.det_ingresoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto1Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto1Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto1Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto1Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo1Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo1Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor1Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor1Null()
            Me(Me.tableingreso_concepto_imprimir.valor1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto2Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto2Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto2Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto2Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo2Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo2Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor2Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor2Null()
            Me(Me.tableingreso_concepto_imprimir.valor2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto3Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto3Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto3Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto3Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo3Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo3Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor3Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor3Null()
            Me(Me.tableingreso_concepto_imprimir.valor3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto4Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto4Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto4Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto4Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo4Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo4Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor4Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor4Null()
            Me(Me.tableingreso_concepto_imprimir.valor4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto5Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto5Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto5Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto5Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo5Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo5Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor5Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor5Null()
            Me(Me.tableingreso_concepto_imprimir.valor5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto6Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto6Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto6Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto6Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo6Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo6Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor6Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor6Null()
            Me(Me.tableingreso_concepto_imprimir.valor6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto7Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto7Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto7Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto7Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo7Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo7Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor7Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor7Null()
            Me(Me.tableingreso_concepto_imprimir.valor7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto8Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto8Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto8Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto8Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo8Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo8Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor8Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor8Null()
            Me(Me.tableingreso_concepto_imprimir.valor8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto9Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto9Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto9Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto9Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo9Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo9Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor9Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor9Null()
            Me(Me.tableingreso_concepto_imprimir.valor9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_tipo_concepto10Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.cod_tipo_concepto10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_tipo_concepto10Null()
            Me(Me.tableingreso_concepto_imprimir.cod_tipo_concepto10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_tipo_concepto10Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_tipo_concepto10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_tipo_concepto10Null()
            Me(Me.tableingreso_concepto_imprimir.nom_tipo_concepto10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscan_articulo10Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.can_articulo10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcan_articulo10Null()
            Me(Me.tableingreso_concepto_imprimir.can_articulo10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvalor10Null() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.valor10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvalor10Null()
            Me(Me.tableingreso_concepto_imprimir.valor10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_usuarioNull() As Boolean
            Return Me.IsNull(Me.tableingreso_concepto_imprimir.nom_usuarioColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_usuarioNull()
            Me(Me.tableingreso_concepto_imprimir.nom_usuarioColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
