' Keeps process-wide state that the forms share: one SQL Server connection and transaction, their
' Firebird counterparts, connection strings, details of the signed-in user and fixed option ids.
' Forms such as the municipality registration form start a transaction on cn and keep it in
' g_Tran, so a common error path can roll it back. g_blnEditando is the flag that registration
' forms read to choose between inserting and updating.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

Module Variables

    ''' <summary>
    ''' Holds the transaction currently open on cn; each BeginTransaction overwrites it, so only one
    ''' can be tracked at a time.
    ''' </summary>
    Friend g_Tran As SqlTransaction
    Friend cn As New SqlConnection
    Friend Const SQL_SERVER As String = "SQL SERVER"
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const POSTGRESQL As String = "FIREBIRDSQL"
    ''' <summary>
    ''' Starts as the SQL_SERVER constant.
    ''' </summary>
    Friend g_strTipoServidor As String = SQL_SERVER
    Friend g_strInicioSesion As String = "app_user"
    Friend g_strPwd As String = "PASSWORD_PLACEHOLDER"
    Friend g_strApp As String = "GERENCIE - Configuración"
    Friend g_dtmFechaServidor As Date
    Friend ts As ToolStrip

    Friend g_TranFb As FbTransaction
    Friend cnFb As New FbConnection
    Friend g_strFb As String = ""

    Friend g_strConexion As String = ""
    Friend g_strConexion1 As String = ""
    Friend g_strInicioSesionnube As String = "cloud_user1"
    Friend g_strPwdnube As String = "PASSWORD_PLACEHOLDER"

    Friend g_strNombreUsuario As String
    Friend g_strNombreCompleto As String
    Friend g_lngIdeUsuario As Long
    Friend g_strNombreEntidad As String
    Friend g_strInformacion As String
    Friend g_strRutaReporte As String
    ''' <summary>
    ''' True means the open registration form updates an existing row; False means it inserts a new
    ''' one.
    ''' </summary>
    Friend g_blnEditando As Boolean

    ''' <summary>
    ''' The option ids below follow the program number and then two digits, e.g. 18 * 100 + 2 = 1802
    ''' for CARGO.
    ''' </summary>
    Public Const PROGRAMA As Int16 = 18
    Friend Const NOMBRE_PROGRAMA As String = "Configuracion"
    Public Const CARGO As Int32 = 1802
    Public Const CENTRO_UTILIDAD As Int32 = 1803
    Public Const DEPARTAMENTO As Int32 = 1804
    Public Const MUNICIPIO As Int32 = 1805
    Public Const PERSONAL As Int32 = 1806
    Public Const DATOS_GENERALES As Int32 = 1807
    Public Const INGRESO_TIPO As Int32 = 1808
    Public Const INGRESO As Int32 = 1809

    'Variables de valor que entra
    Friend g_intAño, g_intAñoProcesar, g_intIdeAñoProcesar As Integer

    Friend g_intAñoActual As Integer

    Friend g_intAñoTrabajo As Integer 'Año que estara trabajando durante el proceso

    Friend g_strBaseDatos As String
    Friend g_intIdeUsuario As Integer

    ''' <summary>
    ''' Small codes 1 to 3, separate from the option-id range above.
    ''' </summary>
    Public Const FUNCIONARIO As Int32 = 1
    Public Const PROVEEDOR As Int32 = 2
    Public Const CONTRIBUYENTE As Int32 = 3

    ''' <summary>Option id of the currency list (frmmoneda), checked like its sibling lists.</summary>
    Public Enum TNiveles
        ''' <summary>
        ''' clase takes CARGO's value, 1802.
        ''' </summary>
        clase = CARGO
    End Enum
End Module

''' <summary>Option id of the positions list (frmCargo).</summary>
Public Enum enumModulos
    Cargo = Variables.CARGO
End Enum

''' <summary>Option id of the working-year list (frmañotrabajo), checked like its sibling lists.</summary>
Public Enum GRupoSeguridad
    areatrabajo = Variables.CARGO
End Enum
