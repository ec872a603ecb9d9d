' Saves the detail grids of the personnel registration form, each into its own thu_ table keyed by
' cod_ter. Each Guardar routine works the same way: if rows exist for the given code it deletes
' all of them, then walks its DataGridView and inserts one record per grid row. The inserts go
' through a pg.SQLComando set up for Insert. Every statement runs on the shared cn connection with
' g_Tran, so a delete and its inserts belong to whatever transaction the caller has placed in
' g_Tran. The routines touch different tables and grids, so they do not depend on one another's
' order.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmPersonalRegistro

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
#Region "Procedimientos de Guardado"

    ''' <summary>
    ''' Rewrites the language rows for CodigoTercero from dgvIdioma. The id for each new row comes
    ''' from SqlS.f_strMaximoMas1 on thu_idioma_tercero. It is asked again inside the loop, so each
    ''' row's request is made after the previous row's insert has run.
    ''' </summary>
    Private Sub GuardarIdioma(ByVal CodigoTercero As String)
        Dim Fila As DataGridViewRow
        Dim L As Integer = 0
        Dim Ide_idioma_tercero As String

        Dim SQL As New pg.SQLComando

        ' Single quotes in the code are doubled before it goes into the literal, so a code O'B
        ' becomes 'O''B' in the WHERE clause. The delete removes every stored language of the
        ' person, and any still listed in the grid are written again below.
        If SqlS.f_blnEncontrado("thu_idioma_tercero", "cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", "ide_idioma_tercero", cn, g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_idioma_tercero WHERE cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", cn, g_Tran)
        End If

        ' Inserting runs only when the grid count is not exactly 1. With a count of 1, the person
        ' is left with no language rows after the delete above.
        If dgvIdioma.RowCount <> 1 Then


            SQL.RemoveAll()
            SQL.Tabla = "thu_idioma_tercero"
            ' Table and command type are set once before the loop. The loop keeps using these
            ' settings and calls only Remove, not RemoveAll, after each execution.
            SQL.TipoComando = pg.SQLComando._TipoComando.Insert

            For L = 0 To dgvIdioma.RowCount - 1

                Fila = dgvIdioma.Rows(L)

                ' The grid's placeholder row for new entries is skipped, so a grid of 3 rows whose
                ' last one is the new row inserts 2 records.
                If Not Fila.IsNewRow Then

                    Ide_idioma_tercero = SqlS.f_strMaximoMas1("thu_idioma_tercero", "ide_idioma_tercero", cn, g_Tran)

                    SQL.Add("ide_idioma_tercero", Ide_idioma_tercero, True)
                    ' The grid column nom_idioma supplies the ide_idioma field, so that cell's
                    ' Value is what gets stored as the language id.
                    SQL.Add("ide_idioma", Fila.Cells("nom_idioma").Value, True)
                    SQL.Add("cod_ter", CodigoTercero, True)
                    SQL.Add("intensidad_horas", Fila.Cells("intensidad_horas_idioma").Value, True)
                    ' Convert.ToBoolean maps the checkbox value: True gives "S", and False or
                    ' Nothing gives "N". A DBNull cell raises InvalidCastException, which stops
                    ' the save at this row.
                    SQL.Add("graduado", IIf(Convert.ToBoolean(Fila.Cells("graduado_idioma").Value), "S", "N"), True)
                    SQL.Add("habla", Fila.Cells("habla").Value, True)
                    SQL.Add("lee", Fila.Cells("lee").Value, True)
                    SQL.Add("escribe", Fila.Cells("escribe").Value, True)
                    SQL.Add("instituto", Fila.Cells("instituto_idioma").Value, True)
                    ' The statement returned by SQL.SQL() for this row's fields is executed by
                    ' f_intSQL on cn within g_Tran.
                    SqlS.f_intSQL(SQL.SQL(), cn, g_Tran)
                    SQL.Remove()

                End If

                Fila = Nothing
            Next

        End If

    End Sub

    ''' <summary>
    ''' Same replace pattern as GuardarIdioma, applied to thu_conocimiento_tercero. It deletes all
    ''' rows of the person, then inserts the conocimiento_adicional and habilidad cells of each real
    ''' grid row under a newly requested ide_conocimiento_tercero.
    ''' </summary>
    Private Sub GuardarConocimientosAdicional(ByVal CodigoTercero As String)
        Dim Fila As DataGridViewRow
        Dim L As Integer = 0
        Dim ide_conocimiento_tercero As String

        Dim SQL As New pg.SQLComando

        If SqlS.f_blnEncontrado("thu_conocimiento_tercero", "cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", "ide_conocimiento_tercero", cn, g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_conocimiento_tercero WHERE cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", cn, g_Tran)
        End If

        ' As in GuardarIdioma, a row count of exactly 1 skips every insert.
        If dgvConocimientosAdicionales.RowCount <> 1 Then


            SQL.RemoveAll()
            SQL.Tabla = "thu_conocimiento_tercero"
            SQL.TipoComando = pg.SQLComando._TipoComando.Insert

            For L = 0 To dgvConocimientosAdicionales.RowCount - 1

                Fila = dgvConocimientosAdicionales.Rows(L)

                If Not Fila.IsNewRow Then

                    ide_conocimiento_tercero = SqlS.f_strMaximoMas1("thu_conocimiento_tercero", "ide_conocimiento_tercero", cn, g_Tran)

                    SQL.Add("ide_conocimiento_tercero", ide_conocimiento_tercero, True)
                    SQL.Add("cod_ter", CodigoTercero, True)
                    SQL.Add("conocimiento", Fila.Cells("conocimiento_adicional").Value, True)
                    SQL.Add("habilidad", Fila.Cells("habilidad").Value, True)

                    SqlS.f_intSQL(SQL.SQL(), cn, g_Tran)
                    SQL.Remove()

                End If

                Fila = Nothing
            Next

        End If

    End Sub

    ''' <summary>
    ''' Replaces the work history of the person in thu_experiencia_laboral_tercero with the rows of
    ''' dgvExperienciaLaboral, one insert per non-placeholder row.
    ''' </summary>
    Private Sub GuardarExprienciaLaboral(ByVal CodigoTercero As String)
        Dim Fila As DataGridViewRow
        Dim L As Integer = 0
        Dim ide_experiencia_laboral As String

        Dim SQL As New pg.SQLComando

        If SqlS.f_blnEncontrado("thu_experiencia_laboral_tercero", "cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", "ide_experiencia_laboral", cn, g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_experiencia_laboral_tercero WHERE cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", cn, g_Tran)
        End If

        ' This guard skips only an empty grid, unlike the language and knowledge grids. A lone
        ' placeholder row passes here and is then dropped by the IsNewRow test below.
        If dgvExperienciaLaboral.RowCount <> 0 Then


            SQL.RemoveAll()
            SQL.Tabla = "thu_experiencia_laboral_tercero"
            SQL.TipoComando = pg.SQLComando._TipoComando.Insert

            For L = 0 To dgvExperienciaLaboral.RowCount - 1

                Fila = dgvExperienciaLaboral.Rows(L)

                If Not Fila.IsNewRow Then

                    ide_experiencia_laboral = SqlS.f_strMaximoMas1("thu_experiencia_laboral_tercero", "ide_experiencia_laboral", cn, g_Tran)

                    SQL.Add("ide_experiencia_laboral", ide_experiencia_laboral, True)
                    SQL.Add("cod_ter", CodigoTercero, True)
                    SQL.Add("nom_empresa", Fila.Cells("nom_empresa").Value, True)
                    SQL.Add("tipo_empresa", Fila.Cells("tipo_empresa").Value, True)
                    SQL.Add("horario", Fila.Cells("horario").Value, True)
                    SQL.Add("Ide_Mun", Fila.Cells("Ide_Mun").Value, True)
                    SQL.Add("email_empresa", Fila.Cells("email_empresa").Value, True)
                    SQL.Add("pag_web", Fila.Cells("pag_web").Value, True)
                    SQL.Add("tel_empresa", Fila.Cells("tel_empresa").Value, True)
                    SQL.Add("dir_empresa", Fila.Cells("dir_empresa").Value, True)
                    ' Both dates go through pg.f_strFormatoFecha, fec_ingreso with False and
                    ' fec_retiro with True as second argument. fec_retiro is also the only field
                    ' in this routine added with False as the third Add argument, so the two dates
                    ' are not handled alike.
                    SQL.Add("fec_ingreso", pg.f_strFormatoFecha(Fila.Cells("fec_ingreso").Value, False), True)
                    SQL.Add("fec_retiro", pg.f_strFormatoFecha(Fila.Cells("fec_retiro").Value, True), False)
                    SQL.Add("cod_cargo", Fila.Cells("cod_cargo").Value, True)
                    SQL.Add("tipo_contrato", Fila.Cells("tipo_contrato").Value, True)
                    SQL.Add("modalidad_contrato", Fila.Cells("modalidad_contrato").Value, True)
                    SQL.Add("cod_centro_costo", Fila.Cells("cod_centro_costo").Value, True)
                    ' Same S/N mapping as graduado in GuardarIdioma, here through the
                    ' short-circuiting If operator.
                    SQL.Add("esactual", If(Convert.ToBoolean(Fila.Cells("esactual").Value), "S", "N"), True)

                    ' The grid cells años and meses feed the columns anno_experiencia and
                    ' mes_experiencia.
                    SQL.Add("anno_experiencia", Fila.Cells("años").Value, True)
                    SQL.Add("mes_experiencia", Fila.Cells("meses").Value, True)

                    SQL.Add("causa_retiro", Fila.Cells("causa_retiro").Value, True)
                    SQL.Add("descripcion_labor", Fila.Cells("descripcion_labor").Value, True)

                    SqlS.f_intSQL(SQL.SQL(), cn, g_Tran)
                    SQL.Remove()

                End If

                Fila = Nothing

            Next

        End If
    End Sub

    ''' <summary>
    ''' Replaces the references of the person in thu_referencias_tercero. Each real row of
    ''' dgvReferencias becomes one insert, with a newly requested ide_referencia_tercero.
    ''' </summary>
    Private Sub GuardarReferencias(ByVal CodigoTercero As String)
        Dim Fila As DataGridViewRow
        Dim L As Integer = 0
        Dim ide_referencia_tercero As String

        Dim SQL As New pg.SQLComando

        If SqlS.f_blnEncontrado("thu_referencias_tercero", "cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", "ide_referencia_tercero", cn, g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_referencias_tercero WHERE cod_ter='" & Replace(CodigoTercero, "'", "''") & "'", cn, g_Tran)
        End If

        ' Only an empty grid is skipped; the placeholder row is dropped by the IsNewRow test.
        If dgvReferencias.RowCount <> 0 Then


            SQL.RemoveAll()
            SQL.Tabla = "thu_referencias_tercero"
            SQL.TipoComando = pg.SQLComando._TipoComando.Insert

            For L = 0 To dgvReferencias.RowCount - 1

                Fila = dgvReferencias.Rows(L)

                If Not Fila.IsNewRow Then

                    ide_referencia_tercero = SqlS.f_strMaximoMas1("thu_referencias_tercero", "ide_referencia_tercero", cn, g_Tran)

                    SQL.Add("ide_referencia_tercero", ide_referencia_tercero, True)
                    SQL.Add("ide_mun_referencia", Fila.Cells("ide_mun_referencia").Value, True)
                    SQL.Add("cod_ter", CodigoTercero, True)
                    SQL.Add("tipo_referencia", Fila.Cells("tipo_referencia").Value, True)
                    SQL.Add("nombre_referencia", Fila.Cells("nombre_referencia").Value, True)
                    SQL.Add("tel_referencia", Fila.Cells("tel_referencia").Value, True)
                    SQL.Add("car_referencia", Fila.Cells("car_referencia").Value, True)
                    SQL.Add("email_referencia", Fila.Cells("email_referencia").Value, True)

                    SqlS.f_intSQL(SQL.SQL(), cn, g_Tran)
                    SQL.Remove()

                End If

                Fila = Nothing
            Next

        End If

    End Sub

    ''' <summary>
    ''' Replaces the professions of the person with one thu_profesion_tercero row per grid row. Each
    ''' row stores only the generated id, the code and the ide_profesion cell.
    ''' </summary>
    Private Sub GuardarProfesion(ByVal IdeCodTercero As String)
        Dim SQL As New pg.SQLComando
        Dim K As Integer
        Dim Ide_Profesion_Tercero As String
        K = 0

        'Borra de la BD, los items eliminados del DataGridView
        If SqlS.f_blnEncontrado("thu_profesion_tercero", "cod_ter='" & Replace(IdeCodTercero, "'", "''") & "'", "ide_profesion_tercero", cn, Variables.g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_profesion_tercero WHERE cod_ter='" & Replace(IdeCodTercero, "'", "''") & "'", cn, g_Tran)
        End If

        'Guarda el DataGridView en la Base de Datos
        If dgvProfesion.Rows.Count <> 0 Then
            With SQL
                .RemoveAll()      'Borra cualquier campo agregado antes
                .Tabla = "thu_profesion_tercero"
                .TipoComando = pg.SQLComando._TipoComando.Insert

                ' There is no IsNewRow test here, so every row counted by Rows.Count is sent to
                ' the insert, a placeholder row included if the grid shows one.
                For K = 0 To dgvProfesion.Rows.Count - 1

                    ' The id is requested per row within g_Tran, after the previous row's insert,
                    ' as in the other routines.
                    Ide_Profesion_Tercero = SqlS.f_strMaximoMas1("thu_profesion_tercero", "ide_profesion_tercero", cn, g_Tran)
                    .Add("ide_profesion_tercero", Ide_Profesion_Tercero, True)
                    .Add("cod_ter", IdeCodTercero, True)
                    .Add("ide_profesion", dgvProfesion.Rows(K).Cells("ide_profesion").Value, True)

                    SqlS.f_intSQL(SQL.SQL(), cn, g_Tran)
                    SQL.Remove()

                    Multiplo(K, 1000)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as GuardarProfesion, applied to specialities. It deletes the person's rows in
    ''' thu_especialidad_tercero and inserts one row per grid row, with a new
    ''' ide_especialidad_tercero and the ide_especialidad cell.
    ''' </summary>
    Private Sub GuardarEspecialidad(ByVal IdeCodTercero As String)
        Dim SQL As New pg.SQLComando
        Dim K As Integer
        Dim Ide_Especialidad_Tercero As String
        K = 0

        'Borra de la BD, los items eliminados del DataGridView
        If SqlS.f_blnEncontrado("thu_especialidad_tercero", "cod_ter='" & Replace(IdeCodTercero, "'", "''") & "'", "ide_especialidad_tercero", cn, Variables.g_Tran) Then
            SqlS.f_intSQL("DELETE FROM thu_especialidad_tercero WHERE cod_ter='" & Replace(IdeCodTercero, "'", "''") & "'", cn, g_Tran)
        End If

        'Guarda el DataGridView en la Base de Datos
        If dgvEspecialidad.Rows.Count <> 0 Then
            With SQL
                .RemoveAll()      'Borra cualquier campo agregado antes
                .Tabla = "thu_especialidad_tercero"
                .TipoComando = pg.SQLComando._TipoComando.Insert

                ' As in GuardarProfesion, no row is filtered out, so the number of inserts equals
                ' dgvEspecialidad.Rows.Count.
                For K = 0 To dgvEspecialidad.Rows.Count - 1

                    Ide_Especialidad_Tercero = SqlS.f_strMaximoMas1("thu_especialidad_tercero", "ide_especialidad_tercero", cn, g_Tran)
                    .Add("ide_especialidad_tercero", Ide_Especialidad_Tercero, True)
                    .Add("cod_ter", IdeCodTercero, True)
                    .Add("ide_especialidad", dgvEspecialidad.Rows(K).Cells("ide_especialidad").Value, True)

                    SqlS.f_intSQL(SQL.SQL(), cn, g_Tran)
                    ' Remove runs before the next row's Add calls, while the Tabla and TipoComando
                    ' set above stay in use for every iteration.
                    SQL.Remove()

                    Multiplo(K, 1000)
                Next
            End With
        End If
    End Sub

#End Region
End Class
