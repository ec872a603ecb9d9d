' Holds state shared across modules: the SQL Server and Firebird connections and their
' transactions, the server type, login credentials, the window title, user and entity data,
' working years, and constant codes for the program. Procedimientos passes g_strConexion to its
' lookups, opens g_Tran on cn and uses g_strApp as the message box title.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SQL

Module Variables
    'Variables y constantes de la aplicación
    Friend g_Tran As SqlTransaction

    Friend Const SQL_SERVER As String = "SQL SERVER"
    Friend Const FIREBIRD As String = "FIREBIRDSQL"
    Friend Const POSTGRESQL As String = "POSTGRESQL"
    Friend g_TranFb As FbTransaction
    ''' <summary>
    ''' Starts as SQL_SERVER, one of the three server-name constants declared just above.
    ''' </summary>
    Friend g_strTipoServidor As String = SQL_SERVER
    ''' <summary>
    ''' A single connection object created when the module loads and shared by all callers. It must
    ''' already be open before BeginTransaction is called on it, as VerificarCampos does.
    ''' </summary>
    Friend cn As New SqlConnection
    Friend cnFb As New FbConnection()
    Friend g_strFb As String = ""
    Friend g_strEnviar As String = ""
    ''' <summary>
    ''' Login names and passwords are held as plain fields, with a second pair carrying the nube
    ''' suffix.
    ''' </summary>
    Friend g_strInicioSesion As String = "usuario_app"
    Friend g_strPWD As String = "<DB_PASSWORD>"
    Friend g_strApp As String = "Zalravex - Nómina"
    Friend g_strInicioSesionnube As String = "usuario_nube1"
    Friend g_strPwdnube As String = "<DB_PASSWORD>"

    'Control de ventanas primarias
    Friend frmActivo As Object
    Friend ts As System.Windows.Forms.ToolStrip

    'Variables para manejo de transacciones, entidad
    'manejo de usuarios, permisos y control de formularios
    Friend g_blnEditando As Boolean
    Friend g_strNombreEntidad As String
    Friend g_strInformacion As String
    Friend g_strCodigoDepartamento As String
    Friend g_strNombreDepartamento As String
    Friend g_strCodigoMunicipio As String
    Friend g_strNombreMunicipio As String
    Friend g_strNormaniif As String


    Friend g_intAño As Integer
    Friend monedapais As String
    Friend monedapais1 As String
    Friend g_intAñoActual As Integer
    Friend g_intAñoTrabajo As Integer
    Friend g_strnit As String
    ''' <summary>
    ''' Connection string handed to the lookup helpers in Procedimientos, kept apart from the cn
    ''' object.
    ''' </summary>
    Friend g_strConexion As String
    Friend g_strConexion1 As String
    Friend g_strBaseDatos As String
    Friend g_intIdeUsuario As Integer
    ''' <summary>
    ''' Ends with a colon and a space, so further text can be appended to it.
    ''' </summary>
    Friend Const g_strMensajeError As String = "No se puede actualizar el comprobante. La cuenta de contable o presupuestal no es una cuenta auxiliar: "
    Friend g_strNombreUsuario As String
    Friend g_strNombreCompleto As String
    Friend g_lngIdeUsuario As Integer
    Friend g_blnGenerarDisponibilidad As Boolean
    Friend g_blnGenerarRegistro As Boolean
    Friend g_blnGenerarCausacion As Boolean

    Friend g_dtmFechaServidor As Date

    Friend Const FUNCIONARIO As Integer = 1
    ''' <summary>
    ''' Each code from 1701 to 1729 below is PROGRAMA 17 followed by a two-digit sequence number.
    ''' </summary>
    Friend Const PROGRAMA As Short = 17
    Friend Const NOMBRE_PROGRAMA As String = "Nómina"
    Friend Const SALARIO_PERSONAL As Integer = 1701
    Friend Const AUXILIO As Integer = 1702
    Friend Const DEDUCCION As Integer = 1703
    Friend Const BONIFICACION As Integer = 1704
    Friend Const DESCUENTO As Integer = 1705
    Friend Const PERIODO As Integer = 1706
    Friend Const APORTE_PATRONAL As Integer = 1707
    Friend Const APORTE_PARAFISCAL As Integer = 1708
    Friend Const ENTIDAD_APORTE_SALUD As Integer = 1709
    Friend Const ENTIDAD_APORTE_PENSION As Integer = 1710
    Friend Const NOVEDAD_AUXILIO As Integer = 1711
    Friend Const NOVEDAD_BONIFICACION As Integer = 1712
    Friend Const NOVEDAD_DEDUCCION As Integer = 1713
    Friend Const NOVEDAD_DESCUENTO As Integer = 1714
    Friend Const GENERAR_NOMINA As Integer = 1715
    Friend Const LIQUIDAR_NOMINA As Integer = 1716
    Friend Const ENTIDAD_APORTE_RIESGOS As Integer = 1717
    Friend Const RETROACTIVO_SUELDO As Integer = 1718
    Friend Const NOVEDAD_RETROACTIVO_SUELDO As Integer = 1719
    Friend Const SECCION_NOMINA As Integer = 1720
    Friend Const GENERAR_DOCUMENTOS As Integer = 1721
    Friend Const INCENTIVO As Integer = 1722
    Friend Const NOVEDAD_INCENTIVO As Integer = 1723
    Friend Const GENERAR_DISPONIBILIDAD As Integer = 1724
    Friend Const GENERAR_REGISTRO As Integer = 1725
    Friend Const GENERAR_CAUSACION As Integer = 1726
    Friend Const OPERADOR_PLANILLA_INTEGRADA As Integer = 1727
    Friend Const APORTE_CESANTIAS As Integer = 1728
    Friend Const GENERAR_CESANTIAS As Integer = 1729
    ''' <summary>
    ''' Payroll class values form a separate small series, not part of the 17xx codes.
    ''' </summary>
    Friend Const CLASE_NOMINA_ACTIVA As Integer = 1
    Friend Const CLASE_NOMINA_PENSIONANDOS As Integer = 2

    'Cierres por caducidad
    Friend Const g_strFechaCierrePrograma As String = "20311210"
    Friend Const g_strMensajeCierrePrograma As String = "¡Error crítico de la aplicación!!!.  Consulte con su proveedor. "


End Module
