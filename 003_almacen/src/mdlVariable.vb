' Holds program-wide shared state as module-level fields: SQL Server and Firebird connection and
' transaction objects, connection strings, session and user data, entity and municipality details,
' and fixed numeric codes. Because a Module's members are shared, every routine in the project
' that refers to them reads and writes the same single copy, so a value set in one place is seen
' everywhere else.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Module mdlVariable
    ''' <summary>
    ''' A separate field from g_Transaccion, though both hold a SqlTransaction, so assigning one
    ''' leaves the other unchanged.
    ''' </summary>
    Friend g_Tran As SqlTransaction
    Friend Const SQL_SERVER As String = "SQL SERVER"
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const POSTGRESQL As String = "POSTGRESQL"
    ''' <summary>
    ''' The initial text is identical to SQL_SERVER, so an exact string comparison against that
    ''' constant succeeds until the field is reassigned.
    ''' </summary>
    Friend g_strTipoServidor As String = "SQL SERVER"
    Public g_strAfectarContabilidad As String
    Public g_strNombreEntidad As String
    Public g_strInformacion As String
    Public g_strnit As String
    Public g_strCodigoEntidad As String
    Public g_strNombreFinanciero As String
    Public g_strCargoFinanciero As String
    Public g_strNombreAlcalde As String
    Public g_strNombreAlcaldeCargo As String
    Public g_strNombreMunicipio As String
    Public g_strNombreDepartamento As String
    Public g_strNormaniif As String
    Public mov_niif As String
    Public g_strMensaje As String
    Public g_strcosto As String
    Public g_blnGuardarEncabezado As Boolean
    Public g_strtipodian As String
    Public g_strResolucionFacturaciond As String
    Public g_strprefijodocs As String

    ''' <summary>
    ''' Values follow calendar month numbers, so Meses.Marzo converts to 3, the same number
    ''' Date.Month gives for March.
    ''' </summary>
    Friend Enum Meses As Integer
        Enero = 1
        Febrero = 2
        Marzo = 3
        Abril = 4
        Mayo = 5
        Junio = 6
        Julio = 7
        Agosto = 8
        Septiembre = 9
        Octubre = 10
        Noviembre = 11
        Diciembre = 12
    End Enum

    'Variables Globales
    Public g_Transaccion As SqlTransaction
    ''' <summary>
    ''' Both connections are created when the module initializes but carry no connection string
    ''' until one is assigned.
    ''' </summary>
    Friend cn As New SqlConnection() 'Variable declarada para la conexión con sql server
    Friend cnFb As New FbConnection()

    Friend ts As ToolStrip
    Friend g_intAño As Integer


    Friend monedapais As String
    Friend monedapais1 As String

    Friend g_TranFb As FbTransaction
    ''' <summary>
    ''' These start as empty strings rather than Nothing, so string operations on them before
    ''' assignment do not hit a null.
    ''' </summary>
    Friend g_strConexion As String = ""
    Friend g_strConexion1 As String = ""
    Friend g_strFb As String = ""
    Friend g_strApp As String = "ZALRAVEX Almacén"
    Friend g_strInicioSesion As String = "app_user"
    Friend g_strPwd As String = "<password>"
    Friend g_strInicioSesionnube As String = "cloud_user1"
    Friend g_strPwdnube As String = "<password>"
    Friend g_intAñoProcesar As Integer
    Friend g_intIdeAñoProcesar As Integer
    Friend g_intAñoActual As Integer
    Friend g_intAñoTrabajo As Integer
    Friend g_strBaseDatos As String
    Friend g_intIdeUsuario As Integer
    Public g_strImpresora As String
    Public g_strPuerto As String
    Public g_strDriver As String
    Public g_strCodigoCaja As String
    Public g_strCaja As String
    Friend g_strIdePuntoPago As String
    Friend g_strPuntoPago As String
    Public g_strErrorFacturacion As String
    Public g_blnEditando As Boolean
    Public g_strMunicipio As String
    Public g_strCodMunicipio As String
    Public g_strCodDepartamento As String
    Public oculto As String = "0"
    ''' <summary>
    ''' The quarter constants run from 1 to 4 and the month constants below from 1 to 3, so every
    ''' one fits the Byte fields they sit beside.
    ''' </summary>
    Public Const PRIMER_TRIMESTRE As Short = 1
    Public Const SEGUNDO_TRIMESTRE As Short = 2
    Public Const TERCER_TRIMESTRE As Short = 3
    Public Const CUARTO_TRIMESTRE As Short = 4
    Public g_bytTrimestre As Byte

    Public Const PRIMER_MES As Short = 1
    Public Const SEGUNDO_MES As Short = 2
    Public Const TERCER_MES As Short = 3
    Public g_bytMesFactura As Byte

    Public g_sngValFactura As Single
    Public g_dblngInteresAnual As Single

    Friend g_dtmFechaServidor As Date

    Public g_strNombreUsuario As String
    Public g_strNombreCompleto As String
    Public g_lngIdeUsuario As Integer


    Public Const PROGRAMA As Integer = 14

    ''' <summary>
    ''' Each code is PROGRAMA times 100 plus a sequence number, for example 14 × 100 + 1 = 1401.
    ''' </summary>
    Public Const ORDEN_COMPRA As Integer = 1401
    Public Const ORDEN_INGRESO As Integer = 1402
    Public Const ORDEN_EGRESO As Integer = 1403
    Public Const ARTICULO As Integer = 1404
    Public Const TERCERO As Integer = 1405
    Public Const PRESENTACION As Integer = 1406
    Public Const UNIDAD_MEDIDA As Integer = 1407
    Public Const TIPO_INGRESO As Integer = 1408
    Public Const TIPO_EGRESO As Integer = 1409
    Public Const RECALCULAR_KARDEX As Integer = 1410
    Public Const GRUPO As Integer = 1411
    Public Const SUBGRUPO As Integer = 1412

    Friend Const NOMBRE_PROGRAMA As String = "Almacen"
    ''' <summary>
    ''' These four continue the same 14xx sequence after SUBGRUPO (1412), running from 1413 to 1416.
    ''' </summary>
    Public Const MARCA As Integer = 1413
    Public Const MODELO As Integer = 1414
    Public Const LINEA As Integer = 1415
    Public Const REFERENCIA As Integer = 1416

    ''' <summary>
    ''' Small codes 1 to 3, separate from the 14xx range above.
    ''' </summary>
    Public Const FUNCIONARIO As Integer = 1
    Public Const PROVEEDOR As Integer = 2
    Public Const CONTRIBUYENTE As Integer = 3


    Public Const TIPO_IMPUESTO_PREDIAL As Byte = 1
    Public Const TIPO_IMPUESTO_CAR As Byte = 2
    Public Const TIPO_IMPUESTO_OTRO As Byte = 3
End Module
