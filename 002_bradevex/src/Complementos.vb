''' <summary>
''' Globals and helpers of this program that the shared Variables module does not hold.
''' </summary>
Module Complementos
    ''' <summary>Password of the local Firebird catalogue (sys_apolo.gdb).</summary>
    Friend g_strPwdFb As String = "MASTERKEY"
End Module

''' <summary>Payroll classes of nom_clase_nomina.</summary>
Friend Enum eClaseNomina
    Incentivo = 1
End Enum

Friend Enum ENUM_NOMINA_CLASE
    PRINCIPAL = 1
End Enum

Friend Enum enuClaseNomina
    Activa = 1
    Pensionado = 2
End Enum

Friend NotInheritable Class ESys
    ''' <summary>
    ''' Connection to the working company database on the licence server, whose address is the
    ''' ServidorLicencias setting of the program's configuration file.
    ''' </summary>
    Friend Shared Function DevolverConexionLicencia() As String
        Dim objCadena As New SqlConnectionStringBuilder(g_strConexion)
        objCadena.DataSource = ConfigurationManager.AppSettings("ServidorLicencias")
        Return objCadena.ConnectionString
    End Function
End Class
