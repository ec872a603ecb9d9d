' Shared program-wide state for the seguridad program. It holds the current user, working year,
' server date and open transactions, plus connection strings and connection objects for SQL Server
' and Firebird. It also keeps the caption used in message boxes and the entity's details. Most
' fields start empty or zero.
Imports System.Data.SqlClient

Public Module mdlVariables
    '======propiedades generales de la aplicacion
    Friend g_dtmFechaServidor As Date, g_Tran As SqlClient.SqlTransaction
    '-----parametros generales de Contabilidad
    Friend g_intAñoTrabajo As Integer
    Friend g_intIdeUsuario As Integer
    Friend Const g_blnEsContabilidadNuevo As Boolean = True
    Friend Const g_blnRequiereLlenarAños As Boolean = False
    '------Tipo de servidor
    Public Const PROGRAMA As Short = 16 'seguridad
    Friend g_lngIdeUsuario As Long
    Friend g_strNombreUsuario As String, g_strNombreCompleto As String
    Friend Const NOMBRE_PROGRAMA As String = "seguridad"

    Friend Const SQL_SERVER As String = "SQL SERVER"
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const POSTGRESQL As String = "POSTGRESQL"
    ''' <summary>
    ''' Holds one of the three server-type constants above and defaults to SQL Server.
    ''' </summary>
    Friend g_strTipoServidor As String = SQL_SERVER

    '--------------- CONEXION 1, 2 y 3 al servidor SQL SERVER
    Friend g_strInicioSesion As String = "usuario_app"
    Friend g_strPwd As String = "<PASSWORD>"

    ''' <summary>
    ''' A single shared connection object, created with no connection string.
    ''' </summary>
    Friend cn As New SqlConnection
    ''' <summary>
    ''' Connection string that Imagen.CargarImagen passes with its query.
    ''' </summary>
    Friend g_strConexion As String = ""
    Friend g_strConexion1 As String = ""

    '-------------conexion al servidor FIREBIRDSQL
    Friend g_strFb As String = ""
    Friend g_TranFB As FirebirdSql.Data.FirebirdClient.FbTransaction
    Friend cnFb As New FirebirdSql.Data.FirebirdClient.FbConnection

    ''' <summary>
    ''' Caption for every message box shown by the Imagen helpers.
    ''' </summary>
    Friend g_strApp As String = "Gerencie mypyme - Seguridad"

    Friend ts As System.Windows.Forms.ToolStrip
    Friend g_blnEditando As Boolean
    Friend g_strNombreEntidad As String
    Friend g_strCodigoEntidad As String
    Friend g_strInformacion As String
    Friend g_strDIVIPOEntidad As String
    Friend g_strMensajeEntidad As String
    Friend g_strMunicipio As String

    Friend g_strBaseDatos As String
End Module
