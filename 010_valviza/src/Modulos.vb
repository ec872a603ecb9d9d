''' <summary>
''' Permission codes under the names the report and remission forms use; the values are the
''' option codes of mdlVariable (VIEW_SEG_USUARIO.Ide_Opcion).
''' </summary>
Friend NotInheritable Class SysModulos
    Friend Enum eModulos As Short
        Cotizacion = mdlVariable.COTIZACION
    End Enum
End Class

Friend Enum eOpciones As Short
    Remisiones_Mantenimiento_Remisiones = mdlVariable.REMISION
End Enum
