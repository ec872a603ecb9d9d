Imports System.Data.SqlClient
Imports Firebirdsql.Data.firebirdclient
Module Variables
    Friend Const SQL_SERVER = "SQL SERVER"
    Friend Const FIREBIRD = "FIREBIRDSQL"
    Friend Const POSTGRESQL = "POSTGRESQL"

    Friend frmActivo
    Friend cn As New SqlConnection 'Conexion Sql Server
    Friend g_Tran As SqlTransaction
    Friend g_strTipoServidor As String = SQL_SERVER
    'FIREBIRD
    Friend cnFb As New FbConnection 'Conexion Firebird
    Friend g_TranFb As FbTransaction
    Friend g_strFb As String = ""
    'FIREBIRD

    Friend ts As ToolStrip 'Variable para el Toolstrip del sistema
    Friend g_blnEditando As Boolean 'Variable para saber que el usuario esta editando un registro

    Friend Const NOMBRE_PROGRAMA = "Talento Humano"

    Friend g_strNombreEntidad As String 'Razon social de la institucion
    Friend g_strInformacion As String 'Direccion-telefono de la Institcion
    Friend g_strCodigoDepartamento As String 'Codigo del departamento donde se encuentra la empresa
    Friend g_strNombreDepartamento As String 'Nombre del departamento donde se encuentra la empresa
    Friend g_strCodigoMunicipio As String 'Codigo del municipio donde se encuentra la empresa
    Friend g_strNombreMunicipio As String 'Nombre del municipio donde se encuentra la empresa
    Friend g_dtmFechaServidor As Date 'Fecha del servidor
    Friend g_intAño As Integer 'Del servidor
    Friend monedapais As String
    Friend monedapais1 As String
    Friend g_intAñoActual As Integer
    Friend g_intIdeUsuario As Integer
    Friend g_intAñoTrabajo As Integer

    'Conexion
    Friend g_strConexion As String
    Friend g_strConexion1 As String

    Friend g_strBaseDatos As String
    'Variables Usuario
    Friend g_lngIdeUsuario As Integer
    Friend g_strNombreUsuario As String
    Friend g_strNombreCompleto As String
    Friend g_lntIdeUsuario As Integer

    'Constante que indica que el tercero es un funcionario de nomina
    Friend Const FUNCIONARIO_NOMINA As String = "T"
    Friend g_strEnviar As String = ""

    Friend g_strInicioSesion As String = "usuario_app"
    Friend g_strPWD As String = "<password>"
    Friend g_strApp As String = "ZALRAVEX MYPYME - Talento Humano"

    'Constantes de permisos de usuario()
    Friend Const PROGRAMA As Short = 22
    Friend Const SECCION_PERSONAL As Short = 22 * 100 + 1 'Constante que indica el numero del modulo (Informacion del Personal)
    Friend Const PERSONAL As Short = 22 * 100 + 2 'Constante que indica el numero de la Opcion del menu
    Friend Const ASIGNACION_LABORAL As Short = 22 * 100 + 3
    Friend Const ACTIVA_TERCERO_NOMINA As Short = 22 * 100 + 4
    Friend Const PAIS As Short = 22 * 100 + 5

    ''' <summary>Program ids (seg_programa, version) this program uses.</summary>
    Friend Enum enumProgramas
        Talento_humano = PROGRAMA
    End Enum
    ''' <summary>Permission option ids of the screens (seg_opcion).</summary>
    Friend Enum enumForm
        frmPais = PAIS
    End Enum

End Module
