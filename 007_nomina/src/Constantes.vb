''' <summary>
''' Option codes of the permission table (seg_opcion) and fixed values the forms name.
''' </summary>
Friend Class ClsPG
    Friend Enum Permiso
        cAuxilio = 1702
    End Enum
End Class

Friend Enum g_frmRegistro
    Aportes_Patronelas = 1707
End Enum

Friend Enum EnumVentanas
    NOVEDAD_INCENTIVO = 1723
End Enum

''' <summary>
''' Values of nom_clase_nomina.ide_clase_nomina.
''' </summary>
Friend Enum EnumClaseNova
    Liquidacion = 2
End Enum

''' <summary>
''' Yes/no flags as the tables store them (per_cerrado...).
''' </summary>
Friend NotInheritable Class g
    Friend Const si As String = "S"
    Friend Const no As String = "N"
End Class

Friend Enum enuClaseNomina
    Pensionado = 2
End Enum

Friend Module Principal
    ''' <summary>The main window the login opens (the login is shared with 009, which opens its own).</summary>
    Friend Function FormularioPrincipal() As Form
        Return mdinomina
    End Function
End Module
