' TH-03 editing a CV in frmPersonalRegistro: what the edit loads and saves back.
Partial Public Class HojaVidaTests

    ''' <summary>Opens the CV of H n with Modificar, lets Cambiar edit it, and saves.</summary>
    Private Shared Function Modificar(n As Integer, Optional Cambiar As Action(Of frmPersonalRegistro) = Nothing) As DialogAnswerer
        Return Ui.Run(Sub(r)
                          Dim l = Buscar(n)
                          r.OnForm = Function(d)
                                         Dim f = TryCast(d, frmPersonalRegistro)
                                         If f Is Nothing Then Return False
                                         d.BeginInvoke(Sub()
                                                           Cambiar?.Invoke(f)
                                                           f.btnAceptar.PerformClick()
                                                       End Sub)
                                         Return True
                                     End Function
                          l.tsmModificar.PerformClick()
                      End Sub, DialogResult.Yes)
    End Function

    ''' <summary>The edit keeps the person's nationality, loads a language with no graduated flag, and saves a changed identification.</summary>
    <Fact>
    Public Sub Modificar_ConservaLaNacionalidadCargaElIdiomaYCambiaLaIdentificacion()
        Sesion.Iniciar()
        Dim n = Unico()
        Ejecutar("INSERT INTO pais(ide_pais, cod_pais, nom_pais) VALUES(@p0, 'X', @p1)", n, "PAIS " & n)
        PersonaConHojaVida(n)
        Ejecutar("UPDATE thu_hoja_vida_tercero SET ide_pais_nacionalidad=@p0 WHERE cod_ter=@p1", n, "H" & n)
        Ejecutar("INSERT INTO thu_idioma_tercero(ide_idioma_tercero, ide_idioma, cod_ter, intensidad_horas, habla, lee, escribe, instituto) VALUES(@p0, 2, @p1, '120', 'B', 'B', 'B', 'CENTRO')", n, "H" & n)
        Assert.Contains("Información almacenada con éxito", Modificar(n, Sub(f) f.txtIdentificacion.Text = "9" & n).Messages)
        Assert.Equal(CStr(n), Valor("SELECT ide_pais_nacionalidad FROM thu_hoja_vida_tercero WHERE cod_ter=@p0", "H" & n))
        Assert.Equal("N", Valor("SELECT graduado FROM thu_idioma_tercero WHERE cod_ter=@p0", "H" & n))
        Assert.Equal("9" & n, Valor("SELECT num_identificacion FROM tercero WHERE cod_ter=@p0", "H" & n))
    End Sub
End Class
