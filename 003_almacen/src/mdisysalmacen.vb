' Main MDI window of the warehouse application: it loads shared settings at startup, keeps the
' program's row in the version table current, and opens every maintenance, movement and report
' screen. Load fills shared globals from the configuracion and Moneda tables through DatosEntidad
' and moneda. It then writes the install path and running version into the version row whose
' ide_programa is '14', and may offer an update. Menu handlers either open a default form instance
' as an MDI child, or run an f_Permiso check and show a modal dialog. Two timers keep polling the
' version row and make the sys1 status label blink once esNuevaVersion reports a newer build.
Imports SySObjects.mdlFunciones
Imports SySObjects.SQLS
Imports System.Data.SqlClient
Imports SySObjects.ProGeneral
Imports System.IO

Public Class mdisysalmacen

    ''' <summary>
    ''' Holds Major.Minor.Build of the running assembly, filled by Actualizar_Version during Load,
    ''' so the Shown handler can put it in the status bar.
    ''' </summary>
    Dim m_strVersion As String
    ''' <summary>
    ''' Folder path of the update directory under the startup path, built by
    ''' Actualizalugarinstalacion and stored in the version table's ruta column.
    ''' </summary>
    Dim m_strVersion1 As String

    ''' <summary>
    ''' Called first in Load; hides the toolbar and takes the exit icon from the shared image list
    ''' frmImg.img by its key "salir".
    ''' </summary>
    Private Sub VisibleMenu()
        tsBarra.Visible = False
        tsmSalir.Image = frmImg.img.Images("salir")
    End Sub

    ''' <summary>
    ''' Has no Handles clause; tsmCascada_Click gives the same cascade layout from the menu.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub tsmMosaicoVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmMosaicoVertical.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub tsmMosaicoHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmMosaicoHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Private Sub tsmOrganizarIconos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmOrganizarIconos.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    ''' <summary>
    ''' MdiChildren returns an array copy, so closing a child inside the loop does not disturb the
    ''' iteration; a child that cancels its own closing stays open.
    ''' </summary>
    Private Sub tsmCerrarTodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrarTodo.Click
        Dim f As Form
        For Each f In Me.MdiChildren
            f.Close()
        Next
    End Sub
    Private Sub tsmCascada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCascada.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub
    ''' <summary>
    ''' Runs only when FormClosing was not cancelled. With On Error Resume Next, a failure closing
    ''' cn still lets the login form be closed.
    ''' </summary>
    Private Sub mdisysalmacen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        cn.Close()
        frmInicioSesion.Close()
    End Sub

    ''' <summary>
    ''' Order matters: ts must reference the toolbar before anything uses it, and DatosEntidad must
    ''' fill the entity globals before the checks at the end read g_strNormaniif and
    ''' g_strNombreEntidad. Actualizalugarinstalacion runs before Actualizar_Version, so the version
    ''' row it inserts is found and updated there. Both branches of the g_strNormaniif test are
    ''' empty.
    ''' </summary>
    Private Sub mdisysalmacen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Publishes the toolbar through the shared variable ts so code outside this form can reach
        ' it.
        ts = tsBarra

        VisibleMenu()
        DatosEntidad()
        moneda()
        almacen.Version.eliminarArchivoVersion()
        Actualizalugarinstalacion()
        Actualizar_Version()
        If g_strNormaniif = "N" Then

        Else

        End If
        ' The user-data menu is disabled when the entity name read from configuracion equals this
        ' fixed literal.
        If g_strNombreEntidad = "EMPRESA DE EJEMPLO" Then
            tsmDatosUsuario.Enabled = False
        Else
        End If

    End Sub

    ''' <summary>
    ''' Shown fires after Load, so the globals and m_strVersion are already set. Items are looked up
    ''' by key, and an unknown key returns Nothing, which would throw on .Text. With a working year
    ''' of 2024, the last item reads "Año: 2024".
    ''' </summary>
    Private Sub mdisysalmacen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With stb
            .Items("usuario").Text = g_strNombreUsuario
            .Items("nom_completo").Text = g_strNombreCompleto
            .Items("entidad").Text = g_strNombreEntidad
            .Items("Version").Text = "Versión " & m_strVersion
            .Items("año").Text = "Año: " & g_intAñoTrabajo

        End With

    End Sub


    ''' <summary>
    ''' One handler serves both the menu item and the toolbar button. Me.Close still goes through
    ''' the FormClosing confirmation.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click,
    tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Guards every way of closing, including the window's close box. Answering No sets e.Cancel,
    ''' so FormClosed, and with it the closing of the connection, runs only after Yes.
    ''' </summary>
    Private Sub mdisysalmacen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim m_intRespuesta As MsgBoxResult

        m_intRespuesta = MsgBox("Desea salir de la aplicación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)

        If m_intRespuesta = MsgBoxResult.No Then : e.Cancel = True : Exit Sub : End If

    End Sub

    ''' <summary>
    ''' Copies the first row of configuracion into shared globals used across the application. Extra
    ''' rows are ignored. With no rows, the globals keep their earlier values and still reach
    ''' f_licencia.
    ''' </summary>
    Private Sub DatosEntidad()

        Dim m_dtDatos As DataTable

        m_dtDatos = f_dtDataTable("SELECT * FROM configuracion", g_strConexion)
        If m_dtDatos.Rows.Count > 0 Then

            g_strNombreEntidad = m_dtDatos.Rows(0)("nom_entidad")
            g_strInformacion = m_dtDatos.Rows(0)("dat_entidad")
            g_strnit = m_dtDatos.Rows(0)("nit_entidad")
            g_strAfectarContabilidad = m_dtDatos.Rows(0)("afectar_contabilidad_almacen")
            g_strCodigoEntidad = m_dtDatos.Rows(0)("cod_entidad")
            g_strNombreAlcalde = m_dtDatos.Rows(0)("nom_alcalde")
            g_strNombreAlcaldeCargo = m_dtDatos.Rows(0)("car_alcalde")
            g_strNombreMunicipio = m_dtDatos.Rows(0)("nom_municipio")
            g_strNombreDepartamento = m_dtDatos.Rows(0)("nom_departamento")
            g_strNormaniif = m_dtDatos.Rows(0)("norma_niif")

            g_strMensaje = m_dtDatos.Rows(0)("eslogan_entidad")
            g_strcosto = m_dtDatos.Rows(0)("costo")
            ' g_strtipodian is filled from the fax_entidad column; the global and column names
            ' differ, so keep that pairing if either side changes.
            g_strtipodian = m_dtDatos.Rows(0)("fax_entidad")
            g_strResolucionFacturaciond = m_dtDatos.Rows(0)("resolucion_facturaciond")
            g_strprefijodocs = m_dtDatos.Rows(0)("prefijod")



        End If
        ' Runs whether or not a configuration row was found, using the entity name and NIT now
        ' held in the globals.
        f_licencia(g_strNombreEntidad, g_strnit)

        ' Releases the configuration table through dtCerrar once its values have been copied.
        dtCerrar(m_dtDatos)

    End Sub
    ''' <summary>
    ''' Under On Error Resume Next, a failing Open does not stop the handler. If cn was already
    ''' open, Open throws, the error is skipped, and the state check still reports the connection as
    ''' restored.
    ''' </summary>
    Private Sub tsmReconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReconectar.Click

        On Error Resume Next

        cn.Open()

        ' Only Open and Closed produce a message; other states such as Broken or Connecting end
        ' the handler silently.
        If cn.State = ConnectionState.Open Then
            MsgBox("Conexión reestablecida.", MsgBoxStyle.Information, g_strApp)
        ElseIf cn.State = ConnectionState.Closed Then
            MsgBox("La conexión no pudo ser reestablecida, inténtelo nuevamente.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Pattern used by the MDI menu handlers: the VB default instance is reused, MdiParent attaches
    ''' it to this window, and Show followed by Activate brings an already open instance to the
    ''' front instead of opening a second copy.
    ''' </summary>
    Private Sub tsmTercero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTercero.Click

        With frmTercero
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmPresentaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPresentaciones.Click

        With frmPresentacion
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmUnidadMedida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmUnidadMedida.Click

        With frmUnidadMedida
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmTipoIngreso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTipoIngreso.Click

        With frmTipoIngreso
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmTipoEgreso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTipoEgreso.Click

        With frmTipoEgreso
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    ''' <summary>
    ''' Wired to both the menu item and the toolbar button, like the ingress and egress order
    ''' handlers below.
    ''' </summary>
    Private Sub tsmOrdenCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOrdenCompra.Click, tsbOrdenCompra.Click

        With frmOrdenCompra
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmOrdenIngreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOrdenIngreso.Click, tsbOrdenIngreso.Click

        With frmOrdenIngreso
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmOrdenEgreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOrdenEgreso.Click, tsbOrdenEgreso.Click

        With frmOrdenEgreso
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    ''' <summary>
    ''' Report handlers check the select permission for the matching module through f_Permiso and
    ''' leave quietly when PermisoSelect is False; the report then opens as a modal dialog, not as
    ''' an MDI child.
    ''' </summary>
    Private Sub tsmReporteOrdenCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReporteOrdenCompra.Click
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_COMPRA, g_strConexion).PermisoSelect Then Exit Sub

        frmOrdenCompraImprimir.ShowDialog()
    End Sub

    Private Sub tsmReporteOrdenIngreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReporteOrdenIngreso.Click
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect Then Exit Sub

        frmOrdenIngresoImprimir.ShowDialog()

    End Sub

    Private Sub tsmReporteOrdenEgreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReporteOrdenEgreso.Click
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion).PermisoSelect Then Exit Sub

        frmOrdenEgresoImprimir.ShowDialog()
    End Sub
    ''' <summary>
    ''' The supply-contract report is gated by the ORDEN_INGRESO select permission, not by a
    ''' separate module.
    ''' </summary>
    Private Sub tsmReporteContratoSuministro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReporteContratoSuministro.Click
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect Then Exit Sub
        frmOrdenIngresoContratoImprimir.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the general data dialog with no permission check.
    ''' </summary>
    Private Sub DatoGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatoGeneral.Click

        frmDatosGenerales.ShowDialog()

    End Sub

    Private Sub AsignarArticuloTipoIngreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsignarArticuloTipoIngreso.Click


        With frmArticuloMigrarTipoIngreso
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmArticulo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmArticulo.Click

        With frmArticulo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmEnlaceArticuloTipoDeIngreso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEnlaceArticuloTipoDeIngreso.Click
        With frmArticuloTipoIngresoContabilidad
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub AsignarArticuloTipoEgreso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AsignarArticuloTipoEgreso.Click

        With frmArticuloMigrarTipoEgreso
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub
    Private Sub tsmEnlaceArticuloTipoEgreso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEnlaceArticuloTipoEgreso.Click
        With frmArticuloTipoEgresoContabilidad
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub RecalcularKardex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecalcularKardex.Click

        With frmRecalcularKardex
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    ''' <summary>
    ''' Updating egress orders needs PermisoUpdate on ORDEN_EGRESO rather than the select permission
    ''' the reports use.
    ''' </summary>
    Private Sub OrdenEgresoActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdenEgresoActualizar.Click
        If Not f_Permiso("Actualizar", mdlVariable.ORDEN_EGRESO, g_strConexion).PermisoUpdate Then Exit Sub

        frmOrdenEgresoActualizar.ShowDialog()
    End Sub

    Private Sub Grupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grupo.Click

        With frmGrupo
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub Subgrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Subgrupo.Click

        With frmSubgrupo
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    ''' <summary>
    ''' Both the ingress and egress select permissions are required; lacking either one ends the
    ''' handler before the dialog opens.
    ''' </summary>
    Private Sub Existencia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Existencia.Click
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect Then Exit Sub
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion).PermisoSelect Then Exit Sub

        frmExistenciaImprimir.ShowDialog()

    End Sub

    Private Sub ExistenciaGrupoSubgrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExistenciaGrupoSubgrupo.Click
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_INGRESO, g_strConexion).PermisoSelect Then Exit Sub
        If Not f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion).PermisoSelect Then Exit Sub

        frmExistenciaGrupoImprimir.ShowDialog()
    End Sub

    Private Sub RegistroDetalladoCompras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroDetalladoCompras.Click

        With frmRegistroCompra
            .MdiParent = Me
            .Show()
            .Activate()
        End With


    End Sub

    ''' <summary>
    ''' This menu item is disabled in Load for the fixed entity name, so the dialog cannot be
    ''' reached from it then.
    ''' </summary>
    Private Sub tsmDatosUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDatosUsuario.Click

        frmUsuarioSistemaModificar.ShowDialog()

    End Sub

    ''' <summary>
    ''' The article, subgroup and group code-update dialogs are all gated by the same ARTICULO
    ''' update permission.
    ''' </summary>
    Private Sub ActualizarCodigoArticulo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarCodigoArticulo.Click
        If Not f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion).PermisoUpdate Then Exit Sub

        frmArticuloActualizarCodigo.ShowDialog()

    End Sub

    Private Sub ActualizarCodigoSubgrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarCodigoSubgrupo.Click
        If Not f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion).PermisoUpdate Then Exit Sub

        frmSubgrupoActualizarCodigo.ShowDialog()
    End Sub

    Private Sub ActualizarCodigosGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarCodigosGrupo.Click
        If Not f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion).PermisoUpdate Then Exit Sub

        frmGrupoActualizarCodigo.ShowDialog()

    End Sub

    Private Sub tsmMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMarca.Click

        With frmMarca
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmModelo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModelo.Click

        With frmModelo
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmLinea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLinea.Click

        With frmLinea
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub tsmReferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReferencia.Click

        With frmReferencia
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    ''' <summary>
    ''' Has no Handles clause. Unlike tsmReporteContratoSuministro_Click, it shows the contract
    ''' print form as an MDI child with no permission check.
    ''' </summary>
    Private Sub ImprimirContratoDeSuministroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With frmOrdenIngresoContratoImprimir
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub entidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles entidad.Click

    End Sub

    ''' <summary>
    ''' Records the running version in the version row and, on a launch without command-line
    ''' arguments, compares the local version.txt date with the one at the row's ruta_ftp. If the
    ''' remote file is newer, it offers frmActualizacion. Version 2.5.13 becomes the string
    ''' "2.5.13". The insert or update each runs in its own transaction on the shared g_Tran.
    ''' </summary>
    Private Sub Actualizar_Version()

        m_strVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        ' Any later runtime error jumps to salir, where f_blnError is asked about it and
        ' DeshacerTransaccion rolls back g_Tran. A normal run also falls through to salir.
        On Error GoTo salir
        Dim m_dtVersion As DataTable

        m_dtVersion = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='14'", g_strConexion)
        If m_dtVersion.Rows.Count = 0 Then
            g_Tran = cn.BeginTransaction
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ver_instalada) VALUES('14','Almacen','" & m_strVersion & "')", cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction
            f_intSQL("UPDATE version SET ver_instalada ='" & m_strVersion & "' WHERE ide_programa ='14'", cn, g_Tran)
            g_Tran.Commit()
        End If
        Dim m_blnHay As Boolean = False
        Dim m_strcampo As String
        Dim m_strSQL As String = ""

        ' Lets pending window messages run before the version-file work.
        System.Windows.Forms.Application.DoEvents()
        ' **** eliminar el archivo version de la aplicacion
        almacen.Version.eliminarArchivoVersion()
        almacen.Version.VerificarArchivoVersion()
        ' **** comparar las fechas y conocer si hay  una nueva version.
        Dim fecha_actual As Date = almacen.Version.f_dtmFechaArchivoVersion(My.Application.Info.DirectoryPath, "version.txt")
        Dim fecha_ftp As Date

        ' ***** preguntar si hay actualizaciones ??
        If My.Application.CommandLineArgs.Count = 0 Then
            ' Verificar si esta en el ftp o el servidor la nueva version
            m_strSQL = "SELECT * FROM version WHERE ide_programa = 14"
            Dim m_dtVersion2 As DataTable
            m_dtVersion2 = f_dtDataTable(m_strSQL, g_strConexion)
            ' With no version row, the method returns here without reaching salir.
            If m_dtVersion2.Rows.Count = 0 Then Exit Sub
            Dim m_strNombreProceso As String = Application.ExecutablePath
            ' Decides whether to look for a remote update. An empty descargando value or the value
            ' "S" skips the check. Another value with a non-empty ruta_ftp enables it; for
            ' example, "N" with a filled path sets m_blnHay to True.
            m_strcampo = f_strNulo(m_dtVersion2.Rows(0)("descargando"))
            If m_strcampo = "" Then
                m_blnHay = False
            Else
                If m_dtVersion2.Rows(0)("descargando") = "S" Then
                    m_blnHay = False
                Else
                    m_strcampo = f_strNulo(m_dtVersion2.Rows(0)("ruta_ftp"))
                    If m_strcampo = "" Then
                        If Not Directory.Exists(m_dtVersion2.Rows(0)("ruta_ftp")) Then
                            m_blnHay = False

                        Else
                            m_blnHay = True
                        End If
                    Else
                        m_blnHay = True


                    End If

                End If
            End If

            If m_blnHay Then
                ' Reads the remote version.txt date from ruta_ftp using the row's usuario_ftp and
                ' password_ftp.
                fecha_ftp = almacen.Version.f_dtmFechaArchivoVersion1(m_dtVersion2.Rows(0)("ruta_ftp"), "version.txt", m_dtVersion2.Rows(0)("usuario_ftp"), m_dtVersion2.Rows(0)("password_ftp"))

                dtCerrar(m_dtVersion2)
                ' Only a strictly later remote date prompts; equal dates do nothing. Answering Yes
                ' opens frmActualizacion inside this window.
                If fecha_ftp > fecha_actual Then
                    Dim m_intRespuesta As MsgBoxResult
                    m_intRespuesta = MsgBox("exiten nuevas actualizaciones desea actualizar ahora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)
                    If m_intRespuesta = MsgBoxResult.Yes Then
                        With frmActualizacion
                            .MdiParent = Me
                            .Show()
                            .Activate()
                        End With
                    End If
                End If

            End If
        End If
' Shared exit for both the error path and the normal end of the method.
salir:
        Dim m_strCampoError As String

        m_strCampoError = ""
        If f_blnError(m_strCampoError) Then DeshacerTransaccion(g_Tran)


    End Sub


    ''' <summary>
    ''' Takes the currency names from the first row of Moneda into the shared monedapais and
    ''' monedapais1. An empty table makes Rows(0) throw, and no error handler in this method catches
    ''' it.
    ''' </summary>
    Private Sub moneda()


        Dim m_dtmoneda As DataTable

        m_dtmoneda = f_dtDataTable("SELECT * FROM Moneda ", g_strConexion)
        monedapais = m_dtmoneda.Rows(0)("nom_moneda")
        monedapais1 = m_dtmoneda.Rows(0)("nom_moneda1")


    End Sub


    ''' <summary>
    ''' Polls the version row's descargando value. The timer is stopped while it works. An empty
    ''' value or "S" switches to a 10000 ms (10 s) interval and restarts. Any other value switches
    ''' to 500000 ms (about 8.3 minutes) and asks esNuevaVersion. If true, a restart message is
    ''' shown, blinking starts and polling stops. If false, polling continues, blinking stops and
    ''' the entity name is shown. The interval changes only between these two values.
    ''' </summary>
    Private Sub tmrVersion_Tick(sender As Object, e As EventArgs) Handles tmrVersion.Tick
        With sys1

            Dim m_strCampo As String = ""
            Me.tmrVersion.Enabled = False
            m_strCampo = f_strCampo("version", "descargando", "ide_programa=14", g_strConexion)
            If String.IsNullOrEmpty(m_strCampo) OrElse m_strCampo.ToUpper = "S" Then
                If Me.tmrVersion.Interval = 500000 Then
                    Me.tmrVersion.Interval = 10000
                End If
                Me.tmrVersion.Enabled = True
            Else
                If Me.tmrVersion.Interval = 10000 Then
                    Me.tmrVersion.Interval = 500000
                End If
                ' The status text and the start of tmrParpadeo depend on this result; polling
                ' stays off until the form is opened again.
                If almacen.Version.esNuevaVersion("") Then
                    .Text = "NUEVA VERSIÓN. REINICIE LA APLICACIÓN PARA ACTUALIZARLA!!!."
                    Me.tmrParpadeo.Enabled = True
                    Me.tmrVersion.Enabled = False
                Else
                    ' The timer was disabled at the top of the tick, so this always restarts
                    ' polling on this path.
                    If Not Me.tmrVersion.Enabled Then
                        Me.tmrVersion.Enabled = True
                    End If
                    If Me.tmrParpadeo.Enabled Then
                        Me.tmrParpadeo.Enabled = False
                        Me.nom_completo.BackColor = Color.Transparent
                        Me.nom_completo.ForeColor = SystemColors.WindowText
                    End If
                    .Text = g_strNombreEntidad


                End If
                Application.DoEvents()

            End If
        End With

    End Sub

    ''' <summary>
    ''' Alternates sys1 between normal colors and a highlight on each tick, using the timer's Tag as
    ''' the toggle. An unset Tag does not equal True, so the first tick applies the highlight.
    ''' </summary>
    Private Sub tmrParpadeo_Tick(sender As Object, e As EventArgs) Handles tmrParpadeo.Tick
        With sys1

            If Me.tmrParpadeo.Tag = True Then
                .BackColor = Color.Transparent
                .ForeColor = SystemColors.WindowText
                Me.tmrParpadeo.Tag = False
            Else
                ' The highlight color depends on the server type; an unrecognized type gets the
                ' same color as "SQL SERVER".
                Select Case g_strTipoServidor

                    Case "SQL SERVER"
                        .BackColor = Color.FromArgb(201, 98, 86)
                    Case "FIREBIRDSQL"
                        .BackColor = Color.FromArgb(84, 128, 149)


                    Case Else
                        .BackColor = Color.FromArgb(201, 98, 86)


                End Select
                .ForeColor = Color.White
                Me.tmrParpadeo.Tag = True
            End If
            ' Forces the color change to repaint before the next tick.
            Application.DoEvents()


        End With
    End Sub

    ''' <summary>
    ''' Opens the update form as an MDI child only after the user confirms; No just returns.
    ''' </summary>
    Private Sub BuscarActualizacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click

        Dim m_intRespuesta As MsgBoxResult

        m_intRespuesta = MsgBox("Desea buscar Actualizaciones?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)
        If m_intRespuesta = MsgBoxResult.Yes Then
            With frmActualizacion
                .MdiParent = Me
                .Show()
                .Activate()
            End With
        Else

            Exit Sub
        End If

    End Sub

    Private Sub nom_completo_Click(sender As Object, e As EventArgs) Handles nom_completo.Click

    End Sub

    ''' <summary>
    ''' Stores the update folder path in the version row's ruta column, inserting the row if it does
    ''' not exist. A startup path of C:\App gives C:\App\actualizacion. Single quotes are doubled so
    ''' the SQL literal stays valid, so a\b'c becomes a\b''c. Errors jump to salir, which rolls back
    ''' g_Tran when f_blnError reports one.
    ''' </summary>
    Private Sub Actualizalugarinstalacion()


        m_strVersion1 = Application.StartupPath & "\actualizacion"
        On Error GoTo salir
        Dim m_dtVersion As DataTable

        m_dtVersion = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='14'", g_strConexion)
        If m_dtVersion.Rows.Count = 0 Then
            g_Tran = cn.BeginTransaction
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ruta) VALUES('14','Almacen','" & m_strVersion1.Replace("'", "''") & "')", cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction
            f_intSQL("UPDATE version SET ruta ='" & m_strVersion1.Replace("'", "''") & "' WHERE ide_programa ='14'", cn, g_Tran)
            g_Tran.Commit()
        End If
salir:
        Dim m_strCampoError As String

        m_strCampoError = ""
        If f_blnError(m_strCampoError) Then DeshacerTransaccion(g_Tran)

    End Sub

    Private Sub AjusteVNAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjusteVNAToolStripMenuItem.Click
        With frmArticulovnrContabilidad
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub AsignarArticulosVNRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AsignarArticulosVNRToolStripMenuItem.Click
        With frmArticuloMigrarvnr
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub AplicaVNRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicaVNRToolStripMenuItem.Click
        With frmArticulovnraplicar
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub BodegaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BodegaToolStripMenuItem.Click
        With frmbodega
            .MdiParent = Me
            .Show()
            .Activate()
        End With

    End Sub

    Private Sub ListaDeMaterialesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaDeMaterialesToolStripMenuItem.Click
        With frmlistamateriales
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub OrdenesDeProduccionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdenesDeProduccionToolStripMenuItem.Click
        With frmOrdenfabricacion
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub Iva19ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim m_dtarticulo As DataTable
        Dim m_res As Integer


        m_dtarticulo = f_dtDataTable("SELECT * FROM alm_articulo ", g_strConexion)


        For m_res = 0 To m_dtarticulo.Rows.Count - 1


        Next


    End Sub

    Private Sub AjusteIvaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Only sets the shared flag oculto to "1"; nothing else happens here.
    ''' </summary>
    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        oculto = "1"
    End Sub
End Class
